''' <summary>
''' Shows a text in a window titled with the given mode followed by " News", closed by its OK
''' button.
''' </summary>
Public Class FormNews
    '顯示更新伺服器的最新消息
    Public Sub New(ByVal sMode, ByVal msgContent)
        InitializeComponent()
        Me.Text = sMode & " News"
        TextBox_news.Text = msgContent
    End Sub

    Private Sub Button_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ok.Click
        Me.Close()
    End Sub
End Class
