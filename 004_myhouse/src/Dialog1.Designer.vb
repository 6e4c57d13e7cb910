<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label_msg As System.Windows.Forms.Label
    Friend WithEvents OK_Button As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label_msg = New System.Windows.Forms.Label()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label_msg
        '
        Me.Label_msg.Location = New System.Drawing.Point(12, 12)
        Me.Label_msg.Name = "Label_msg"
        Me.Label_msg.Size = New System.Drawing.Size(300, 50)
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(237, 70)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(75, 25)
        Me.OK_Button.Text = "OK"
        '
        'Dialog1
        '
        Me.AcceptButton = Me.OK_Button
        Me.ClientSize = New System.Drawing.Size(324, 107)
        Me.Controls.Add(Me.Label_msg)
        Me.Controls.Add(Me.OK_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialog1"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)
    End Sub
End Class
