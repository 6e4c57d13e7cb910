<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_sys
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
        Me.Button_sys_save = New System.Windows.Forms.Button
        Me.GroupBox_sys = New System.Windows.Forms.GroupBox
        Me.Label_pwd = New System.Windows.Forms.Label
        Me.TextBox_pwd = New System.Windows.Forms.TextBox
        Me.Label_id = New System.Windows.Forms.Label
        Me.TextBox_id = New System.Windows.Forms.TextBox
        Me.Label_SMSSET = New System.Windows.Forms.Label
        Me.RadioButton_en = New System.Windows.Forms.RadioButton
        Me.RadioButton_cn = New System.Windows.Forms.RadioButton
        Me.RadioButton_tw = New System.Windows.Forms.RadioButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox_sys.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button_sys_save
        '
        Me.Button_sys_save.Location = New System.Drawing.Point(180, 156)
        Me.Button_sys_save.Margin = New System.Windows.Forms.Padding(4)
        Me.Button_sys_save.Name = "Button_sys_save"
        Me.Button_sys_save.Size = New System.Drawing.Size(297, 43)
        Me.Button_sys_save.TabIndex = 6
        Me.Button_sys_save.Text = "儲存"
        Me.Button_sys_save.UseVisualStyleBackColor = True
        '
        'GroupBox_sys
        '
        Me.GroupBox_sys.Controls.Add(Me.GroupBox1)
        Me.GroupBox_sys.Controls.Add(Me.RadioButton_en)
        Me.GroupBox_sys.Controls.Add(Me.RadioButton_cn)
        Me.GroupBox_sys.Controls.Add(Me.RadioButton_tw)
        Me.GroupBox_sys.Controls.Add(Me.Label3)
        Me.GroupBox_sys.Controls.Add(Me.Button_sys_save)
        Me.GroupBox_sys.Location = New System.Drawing.Point(18, 16)
        Me.GroupBox_sys.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox_sys.Name = "GroupBox_sys"
        Me.GroupBox_sys.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox_sys.Size = New System.Drawing.Size(638, 225)
        Me.GroupBox_sys.TabIndex = 7
        Me.GroupBox_sys.TabStop = False
        Me.GroupBox_sys.Text = "系統設定"
        '
        'Label_pwd
        '
        Me.Label_pwd.Location = New System.Drawing.Point(394, 23)
        Me.Label_pwd.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_pwd.Name = "Label_pwd"
        Me.Label_pwd.Size = New System.Drawing.Size(105, 21)
        Me.Label_pwd.TabIndex = 17
        Me.Label_pwd.Text = "密碼"
        Me.Label_pwd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox_pwd
        '
        Me.TextBox_pwd.Location = New System.Drawing.Point(508, 22)
        Me.TextBox_pwd.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_pwd.Name = "TextBox_pwd"
        Me.TextBox_pwd.Size = New System.Drawing.Size(103, 27)
        Me.TextBox_pwd.TabIndex = 16
        Me.TextBox_pwd.UseSystemPasswordChar = True
        '
        'Label_id
        '
        Me.Label_id.Location = New System.Drawing.Point(139, 23)
        Me.Label_id.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_id.Name = "Label_id"
        Me.Label_id.Size = New System.Drawing.Size(105, 21)
        Me.Label_id.TabIndex = 15
        Me.Label_id.Text = "帳號"
        Me.Label_id.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox_id
        '
        Me.TextBox_id.Location = New System.Drawing.Point(253, 22)
        Me.TextBox_id.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_id.Name = "TextBox_id"
        Me.TextBox_id.Size = New System.Drawing.Size(103, 27)
        Me.TextBox_id.TabIndex = 14
        '
        'Label_SMSSET
        '
        Me.Label_SMSSET.Location = New System.Drawing.Point(1, 23)
        Me.Label_SMSSET.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_SMSSET.Name = "Label_SMSSET"
        Me.Label_SMSSET.Size = New System.Drawing.Size(132, 21)
        Me.Label_SMSSET.TabIndex = 13
        Me.Label_SMSSET.Text = "簡訊設定"
        Me.Label_SMSSET.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RadioButton_en
        '
        Me.RadioButton_en.AutoSize = True
        Me.RadioButton_en.Location = New System.Drawing.Point(372, 27)
        Me.RadioButton_en.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton_en.Name = "RadioButton_en"
        Me.RadioButton_en.Size = New System.Drawing.Size(73, 20)
        Me.RadioButton_en.TabIndex = 12
        Me.RadioButton_en.TabStop = True
        Me.RadioButton_en.Text = "English"
        Me.RadioButton_en.UseVisualStyleBackColor = True
        '
        'RadioButton_cn
        '
        Me.RadioButton_cn.AutoSize = True
        Me.RadioButton_cn.Location = New System.Drawing.Point(266, 25)
        Me.RadioButton_cn.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton_cn.Name = "RadioButton_cn"
        Me.RadioButton_cn.Size = New System.Drawing.Size(63, 20)
        Me.RadioButton_cn.TabIndex = 11
        Me.RadioButton_cn.TabStop = True
        Me.RadioButton_cn.Text = "China"
        Me.RadioButton_cn.UseVisualStyleBackColor = True
        '
        'RadioButton_tw
        '
        Me.RadioButton_tw.AutoSize = True
        Me.RadioButton_tw.Location = New System.Drawing.Point(150, 27)
        Me.RadioButton_tw.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton_tw.Name = "RadioButton_tw"
        Me.RadioButton_tw.Size = New System.Drawing.Size(72, 20)
        Me.RadioButton_tw.TabIndex = 10
        Me.RadioButton_tw.TabStop = True
        Me.RadioButton_tw.Text = "Taiwan"
        Me.RadioButton_tw.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(9, 24)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(132, 21)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "選擇語言"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label_id)
        Me.GroupBox1.Controls.Add(Me.Label_pwd)
        Me.GroupBox1.Controls.Add(Me.Label_SMSSET)
        Me.GroupBox1.Controls.Add(Me.TextBox_pwd)
        Me.GroupBox1.Controls.Add(Me.TextBox_id)
        Me.GroupBox1.Location = New System.Drawing.Point(50, 72)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(581, 66)
        Me.GroupBox1.TabIndex = 18
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "GroupBox1"
        '
        'Form_sys
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(672, 257)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox_sys)
        Me.Font = New System.Drawing.Font("新細明體", 12.0!)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Form_sys"
        Me.Text = "系統設定"
        Me.GroupBox_sys.ResumeLayout(False)
        Me.GroupBox_sys.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button_sys_save As System.Windows.Forms.Button
    Friend WithEvents GroupBox_sys As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton_en As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_cn As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_tw As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label_id As System.Windows.Forms.Label
    Friend WithEvents TextBox_id As System.Windows.Forms.TextBox
    Friend WithEvents Label_SMSSET As System.Windows.Forms.Label
    Friend WithEvents Label_pwd As System.Windows.Forms.Label
    Friend WithEvents TextBox_pwd As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
End Class
