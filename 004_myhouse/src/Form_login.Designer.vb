<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_login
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
        Me.GroupBox_login = New System.Windows.Forms.GroupBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.TextBox_lpwd = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextBox_lid = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox_login.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox_login
        '
        Me.GroupBox_login.Controls.Add(Me.Button2)
        Me.GroupBox_login.Controls.Add(Me.Button1)
        Me.GroupBox_login.Controls.Add(Me.TextBox_lpwd)
        Me.GroupBox_login.Controls.Add(Me.Label2)
        Me.GroupBox_login.Controls.Add(Me.TextBox_lid)
        Me.GroupBox_login.Controls.Add(Me.Label1)
        Me.GroupBox_login.Location = New System.Drawing.Point(15, 55)
        Me.GroupBox_login.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox_login.Name = "GroupBox_login"
        Me.GroupBox_login.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox_login.Size = New System.Drawing.Size(408, 245)
        Me.GroupBox_login.TabIndex = 7
        Me.GroupBox_login.TabStop = False
        Me.GroupBox_login.Text = "人員登入"
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("標楷體", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Button2.Location = New System.Drawing.Point(242, 192)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(158, 45)
        Me.Button2.TabIndex = 5
        Me.Button2.Text = "放棄"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("標楷體", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Button1.Location = New System.Drawing.Point(9, 192)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(224, 45)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "登入"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TextBox_lpwd
        '
        Me.TextBox_lpwd.Location = New System.Drawing.Point(160, 112)
        Me.TextBox_lpwd.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_lpwd.Name = "TextBox_lpwd"
        Me.TextBox_lpwd.Size = New System.Drawing.Size(148, 27)
        Me.TextBox_lpwd.TabIndex = 3
        Me.TextBox_lpwd.UseSystemPasswordChar = True
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("新細明體", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label2.Location = New System.Drawing.Point(15, 116)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(136, 25)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "密碼"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TextBox_lid
        '
        Me.TextBox_lid.Location = New System.Drawing.Point(160, 63)
        Me.TextBox_lid.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_lid.Name = "TextBox_lid"
        Me.TextBox_lid.Size = New System.Drawing.Size(148, 27)
        Me.TextBox_lid.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("新細明體", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 67)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(142, 25)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "帳號"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Form_login
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 704)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox_login)
        Me.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(1024, 720)
        Me.Name = "Form_login"
        Me.ShowInTaskbar = False
        Me.Text = "登入頁"
        Me.GroupBox_login.ResumeLayout(False)
        Me.GroupBox_login.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox_login As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox_lpwd As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox_lid As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
