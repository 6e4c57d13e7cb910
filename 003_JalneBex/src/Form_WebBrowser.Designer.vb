<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_WebBrowser
    Inherits System.Windows.Forms.Form

    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser

    Private Sub InitializeComponent()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.SuspendLayout()
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Name = "WebBrowser1"
        '
        'Form_WebBrowser
        '
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Name = "Form_WebBrowser"
        Me.Text = "Google"
        Me.ResumeLayout(False)
    End Sub
End Class
