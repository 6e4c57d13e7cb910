''' <summary>
''' Window whose web browser control opens the Google home page as soon as it loads.
''' </summary>
Public Class Form_WebBrowser
    '網頁搜尋視窗
    Private Sub Form_WebBrowser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        WebBrowser1.Navigate("http://www.google.com/")
    End Sub
End Class
