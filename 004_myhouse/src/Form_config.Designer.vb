<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_config
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Button_save = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label_db_host = New System.Windows.Forms.Label()
        Me.TextBox_db_host = New System.Windows.Forms.TextBox()
        Me.Label_db_port = New System.Windows.Forms.Label()
        Me.Label_db_name = New System.Windows.Forms.Label()
        Me.Label_db_id = New System.Windows.Forms.Label()
        Me.TextBox_db_port = New System.Windows.Forms.TextBox()
        Me.TextBox_db_name = New System.Windows.Forms.TextBox()
        Me.TextBox_db_id = New System.Windows.Forms.TextBox()
        Me.Label_db_pwd = New System.Windows.Forms.Label()
        Me.TextBox_db_pwd = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Button_save
        '
        Me.Button_save.Location = New System.Drawing.Point(75, 291)
        Me.Button_save.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button_save.Name = "Button_save"
        Me.Button_save.Size = New System.Drawing.Size(112, 31)
        Me.Button_save.TabIndex = 0
        Me.Button_save.Text = "Save"
        Me.Button_save.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(232, 291)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(112, 31)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Close"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label_db_host
        '
        Me.Label_db_host.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label_db_host.AutoEllipsis = True
        Me.Label_db_host.Location = New System.Drawing.Point(48, 38)
        Me.Label_db_host.Name = "Label_db_host"
        Me.Label_db_host.Size = New System.Drawing.Size(130, 27)
        Me.Label_db_host.TabIndex = 2
        Me.Label_db_host.Text = "資料庫主機"
        Me.Label_db_host.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox_db_host
        '
        Me.TextBox_db_host.Location = New System.Drawing.Point(184, 38)
        Me.TextBox_db_host.Name = "TextBox_db_host"
        Me.TextBox_db_host.Size = New System.Drawing.Size(145, 27)
        Me.TextBox_db_host.TabIndex = 3
        '
        'Label_db_port
        '
        Me.Label_db_port.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label_db_port.AutoEllipsis = True
        Me.Label_db_port.Location = New System.Drawing.Point(48, 81)
        Me.Label_db_port.Name = "Label_db_port"
        Me.Label_db_port.Size = New System.Drawing.Size(130, 27)
        Me.Label_db_port.TabIndex = 4
        Me.Label_db_port.Text = "資料庫埠號"
        Me.Label_db_port.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_db_name
        '
        Me.Label_db_name.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label_db_name.AutoEllipsis = True
        Me.Label_db_name.Location = New System.Drawing.Point(48, 123)
        Me.Label_db_name.Name = "Label_db_name"
        Me.Label_db_name.Size = New System.Drawing.Size(130, 27)
        Me.Label_db_name.TabIndex = 5
        Me.Label_db_name.Text = "資料庫名稱"
        Me.Label_db_name.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_db_id
        '
        Me.Label_db_id.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label_db_id.AutoEllipsis = True
        Me.Label_db_id.Location = New System.Drawing.Point(48, 164)
        Me.Label_db_id.Name = "Label_db_id"
        Me.Label_db_id.Size = New System.Drawing.Size(130, 27)
        Me.Label_db_id.TabIndex = 6
        Me.Label_db_id.Text = "資料庫帳號"
        Me.Label_db_id.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox_db_port
        '
        Me.TextBox_db_port.Location = New System.Drawing.Point(184, 83)
        Me.TextBox_db_port.Name = "TextBox_db_port"
        Me.TextBox_db_port.Size = New System.Drawing.Size(145, 27)
        Me.TextBox_db_port.TabIndex = 7
        '
        'TextBox_db_name
        '
        Me.TextBox_db_name.Location = New System.Drawing.Point(184, 125)
        Me.TextBox_db_name.Name = "TextBox_db_name"
        Me.TextBox_db_name.Size = New System.Drawing.Size(145, 27)
        Me.TextBox_db_name.TabIndex = 8
        '
        'TextBox_db_id
        '
        Me.TextBox_db_id.Location = New System.Drawing.Point(184, 166)
        Me.TextBox_db_id.Name = "TextBox_db_id"
        Me.TextBox_db_id.Size = New System.Drawing.Size(145, 27)
        Me.TextBox_db_id.TabIndex = 9
        '
        'Label_db_pwd
        '
        Me.Label_db_pwd.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label_db_pwd.AutoEllipsis = True
        Me.Label_db_pwd.Location = New System.Drawing.Point(48, 211)
        Me.Label_db_pwd.Name = "Label_db_pwd"
        Me.Label_db_pwd.Size = New System.Drawing.Size(130, 27)
        Me.Label_db_pwd.TabIndex = 10
        Me.Label_db_pwd.Text = "資料庫密碼"
        Me.Label_db_pwd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox_db_pwd
        '
        Me.TextBox_db_pwd.Location = New System.Drawing.Point(184, 211)
        Me.TextBox_db_pwd.Name = "TextBox_db_pwd"
        Me.TextBox_db_pwd.Size = New System.Drawing.Size(145, 27)
        Me.TextBox_db_pwd.TabIndex = 11
        '
        'Form_config
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(438, 355)
        Me.Controls.Add(Me.TextBox_db_pwd)
        Me.Controls.Add(Me.Label_db_pwd)
        Me.Controls.Add(Me.TextBox_db_id)
        Me.Controls.Add(Me.TextBox_db_name)
        Me.Controls.Add(Me.TextBox_db_port)
        Me.Controls.Add(Me.Label_db_id)
        Me.Controls.Add(Me.Label_db_name)
        Me.Controls.Add(Me.Label_db_port)
        Me.Controls.Add(Me.TextBox_db_host)
        Me.Controls.Add(Me.Label_db_host)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button_save)
        Me.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "Form_config"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form_config"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button_save As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label_db_host As System.Windows.Forms.Label
    Friend WithEvents TextBox_db_host As System.Windows.Forms.TextBox
    Friend WithEvents Label_db_port As System.Windows.Forms.Label
    Friend WithEvents Label_db_name As System.Windows.Forms.Label
    Friend WithEvents Label_db_id As System.Windows.Forms.Label
    Friend WithEvents TextBox_db_port As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_db_name As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_db_id As System.Windows.Forms.TextBox
    Friend WithEvents Label_db_pwd As System.Windows.Forms.Label
    Friend WithEvents TextBox_db_pwd As System.Windows.Forms.TextBox
End Class
