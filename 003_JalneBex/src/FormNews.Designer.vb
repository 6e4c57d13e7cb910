<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormNews
    Inherits System.Windows.Forms.Form

    Friend WithEvents TextBox_news As System.Windows.Forms.TextBox
    Friend WithEvents Button_ok As System.Windows.Forms.Button

    Private Sub InitializeComponent()
        Me.TextBox_news = New System.Windows.Forms.TextBox()
        Me.Button_ok = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'TextBox_news
        '
        Me.TextBox_news.Location = New System.Drawing.Point(12, 12)
        Me.TextBox_news.Multiline = True
        Me.TextBox_news.Name = "TextBox_news"
        Me.TextBox_news.ReadOnly = True
        Me.TextBox_news.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox_news.Size = New System.Drawing.Size(400, 200)
        '
        'Button_ok
        '
        Me.Button_ok.Location = New System.Drawing.Point(337, 222)
        Me.Button_ok.Name = "Button_ok"
        Me.Button_ok.Size = New System.Drawing.Size(75, 25)
        Me.Button_ok.Text = "OK"
        '
        'FormNews
        '
        Me.AcceptButton = Me.Button_ok
        Me.ClientSize = New System.Drawing.Size(424, 259)
        Me.Controls.Add(Me.TextBox_news)
        Me.Controls.Add(Me.Button_ok)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormNews"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
