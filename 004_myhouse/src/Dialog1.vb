''' <summary>
''' Message dialog that shows the given text; its OK button closes it with DialogResult.OK.
''' </summary>
Public Class Dialog1
    '訊息對話框 (mode 1: 只有確定鈕)
    Public Sub New(ByVal msg, ByVal mode)
        InitializeComponent()
        Label_msg.Text = msg
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
