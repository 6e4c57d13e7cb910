<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_cust_mdi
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
        Me.ComboBox_a1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_a2 = New System.Windows.Forms.ComboBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TextBox_ps = New System.Windows.Forms.TextBox()
        Me.Label_ps = New System.Windows.Forms.Label()
        Me.TextBox_tel2 = New System.Windows.Forms.TextBox()
        Me.Label_tel2 = New System.Windows.Forms.Label()
        Me.TextBox_rel = New System.Windows.Forms.TextBox()
        Me.Label_rel = New System.Windows.Forms.Label()
        Me.TextBox_uid = New System.Windows.Forms.TextBox()
        Me.Label_uid = New System.Windows.Forms.Label()
        Me.TextBox_name2 = New System.Windows.Forms.TextBox()
        Me.Label_name2 = New System.Windows.Forms.Label()
        Me.TextBox_email = New System.Windows.Forms.TextBox()
        Me.Label_email = New System.Windows.Forms.Label()
        Me.DateTimePicker_bdate = New System.Windows.Forms.DateTimePicker()
        Me.TextBox_ct_add_str = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBox_ct_tel = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button_del = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox_ct_name = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox_ct_mob = New System.Windows.Forms.TextBox()
        Me.Button1_save = New System.Windows.Forms.Button()
        Me.Label_mob = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ComboBox_a1
        '
        Me.ComboBox_a1.FormattingEnabled = True
        Me.ComboBox_a1.Location = New System.Drawing.Point(92, 88)
        Me.ComboBox_a1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ComboBox_a1.Name = "ComboBox_a1"
        Me.ComboBox_a1.Size = New System.Drawing.Size(100, 24)
        Me.ComboBox_a1.TabIndex = 0
        '
        'ComboBox_a2
        '
        Me.ComboBox_a2.FormattingEnabled = True
        Me.ComboBox_a2.Location = New System.Drawing.Point(92, 135)
        Me.ComboBox_a2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ComboBox_a2.Name = "ComboBox_a2"
        Me.ComboBox_a2.Size = New System.Drawing.Size(98, 24)
        Me.ComboBox_a2.TabIndex = 1
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(298, 253)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(78, 31)
        Me.Button2.TabIndex = 8
        Me.Button2.Text = "取消"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TextBox_ps)
        Me.GroupBox1.Controls.Add(Me.Label_ps)
        Me.GroupBox1.Controls.Add(Me.TextBox_tel2)
        Me.GroupBox1.Controls.Add(Me.Label_tel2)
        Me.GroupBox1.Controls.Add(Me.TextBox_rel)
        Me.GroupBox1.Controls.Add(Me.Label_rel)
        Me.GroupBox1.Controls.Add(Me.TextBox_uid)
        Me.GroupBox1.Controls.Add(Me.Label_uid)
        Me.GroupBox1.Controls.Add(Me.TextBox_name2)
        Me.GroupBox1.Controls.Add(Me.Label_name2)
        Me.GroupBox1.Controls.Add(Me.TextBox_email)
        Me.GroupBox1.Controls.Add(Me.Label_email)
        Me.GroupBox1.Controls.Add(Me.DateTimePicker_bdate)
        Me.GroupBox1.Controls.Add(Me.TextBox_ct_add_str)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.TextBox_ct_tel)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.ComboBox_a2)
        Me.GroupBox1.Controls.Add(Me.ComboBox_a1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Button_del)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.TextBox_ct_name)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.TextBox_ct_mob)
        Me.GroupBox1.Controls.Add(Me.Button1_save)
        Me.GroupBox1.Controls.Add(Me.Label_mob)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Location = New System.Drawing.Point(18, 16)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(440, 440)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "編輯視窗"
        '
        'TextBox_ps
        '
        Me.TextBox_ps.Location = New System.Drawing.Point(93, 336)
        Me.TextBox_ps.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextBox_ps.Name = "TextBox_ps"
        Me.TextBox_ps.Size = New System.Drawing.Size(312, 27)
        Me.TextBox_ps.TabIndex = 27
        '
        'Label_ps
        '
        Me.Label_ps.AutoEllipsis = True
        Me.Label_ps.Location = New System.Drawing.Point(4, 340)
        Me.Label_ps.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_ps.Name = "Label_ps"
        Me.Label_ps.Size = New System.Drawing.Size(80, 25)
        Me.Label_ps.TabIndex = 26
        Me.Label_ps.Text = "備註"
        Me.Label_ps.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox_tel2
        '
        Me.TextBox_tel2.Location = New System.Drawing.Point(93, 293)
        Me.TextBox_tel2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextBox_tel2.Name = "TextBox_tel2"
        Me.TextBox_tel2.Size = New System.Drawing.Size(98, 27)
        Me.TextBox_tel2.TabIndex = 25
        '
        'Label_tel2
        '
        Me.Label_tel2.AutoEllipsis = True
        Me.Label_tel2.Location = New System.Drawing.Point(2, 293)
        Me.Label_tel2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_tel2.Name = "Label_tel2"
        Me.Label_tel2.Size = New System.Drawing.Size(82, 29)
        Me.Label_tel2.TabIndex = 23
        Me.Label_tel2.Text = "連絡人電話"
        Me.Label_tel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox_rel
        '
        Me.TextBox_rel.Location = New System.Drawing.Point(308, 293)
        Me.TextBox_rel.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextBox_rel.Name = "TextBox_rel"
        Me.TextBox_rel.Size = New System.Drawing.Size(100, 27)
        Me.TextBox_rel.TabIndex = 24
        '
        'Label_rel
        '
        Me.Label_rel.AutoEllipsis = True
        Me.Label_rel.Location = New System.Drawing.Point(206, 297)
        Me.Label_rel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_rel.Name = "Label_rel"
        Me.Label_rel.Size = New System.Drawing.Size(93, 25)
        Me.Label_rel.TabIndex = 22
        Me.Label_rel.Text = "連絡人關係"
        Me.Label_rel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox_uid
        '
        Me.TextBox_uid.Location = New System.Drawing.Point(93, 256)
        Me.TextBox_uid.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextBox_uid.Name = "TextBox_uid"
        Me.TextBox_uid.Size = New System.Drawing.Size(98, 27)
        Me.TextBox_uid.TabIndex = 21
        '
        'Label_uid
        '
        Me.Label_uid.AutoEllipsis = True
        Me.Label_uid.Location = New System.Drawing.Point(2, 256)
        Me.Label_uid.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_uid.Name = "Label_uid"
        Me.Label_uid.Size = New System.Drawing.Size(82, 29)
        Me.Label_uid.TabIndex = 19
        Me.Label_uid.Text = "身分證號"
        Me.Label_uid.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox_name2
        '
        Me.TextBox_name2.Location = New System.Drawing.Point(308, 256)
        Me.TextBox_name2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextBox_name2.Name = "TextBox_name2"
        Me.TextBox_name2.Size = New System.Drawing.Size(100, 27)
        Me.TextBox_name2.TabIndex = 20
        '
        'Label_name2
        '
        Me.Label_name2.AutoEllipsis = True
        Me.Label_name2.Location = New System.Drawing.Point(206, 260)
        Me.Label_name2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_name2.Name = "Label_name2"
        Me.Label_name2.Size = New System.Drawing.Size(93, 25)
        Me.Label_name2.TabIndex = 18
        Me.Label_name2.Text = "緊急聯絡人"
        Me.Label_name2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox_email
        '
        Me.TextBox_email.Location = New System.Drawing.Point(92, 219)
        Me.TextBox_email.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextBox_email.Name = "TextBox_email"
        Me.TextBox_email.Size = New System.Drawing.Size(320, 27)
        Me.TextBox_email.TabIndex = 17
        '
        'Label_email
        '
        Me.Label_email.AutoEllipsis = True
        Me.Label_email.Location = New System.Drawing.Point(6, 223)
        Me.Label_email.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_email.Name = "Label_email"
        Me.Label_email.Size = New System.Drawing.Size(76, 25)
        Me.Label_email.TabIndex = 16
        Me.Label_email.Text = "EMAIL"
        Me.Label_email.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DateTimePicker_bdate
        '
        Me.DateTimePicker_bdate.Location = New System.Drawing.Point(280, 132)
        Me.DateTimePicker_bdate.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.DateTimePicker_bdate.Name = "DateTimePicker_bdate"
        Me.DateTimePicker_bdate.Size = New System.Drawing.Size(124, 27)
        Me.DateTimePicker_bdate.TabIndex = 15
        '
        'TextBox_ct_add_str
        '
        Me.TextBox_ct_add_str.Location = New System.Drawing.Point(92, 179)
        Me.TextBox_ct_add_str.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextBox_ct_add_str.Name = "TextBox_ct_add_str"
        Me.TextBox_ct_add_str.Size = New System.Drawing.Size(312, 27)
        Me.TextBox_ct_add_str.TabIndex = 14
        '
        'Label7
        '
        Me.Label7.AutoEllipsis = True
        Me.Label7.Location = New System.Drawing.Point(15, 139)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(68, 16)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "區域"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoEllipsis = True
        Me.Label6.Location = New System.Drawing.Point(15, 88)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(68, 27)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "縣市"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox_ct_tel
        '
        Me.TextBox_ct_tel.Location = New System.Drawing.Point(306, 84)
        Me.TextBox_ct_tel.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextBox_ct_tel.Name = "TextBox_ct_tel"
        Me.TextBox_ct_tel.Size = New System.Drawing.Size(97, 27)
        Me.TextBox_ct_tel.TabIndex = 11
        '
        'Label5
        '
        Me.Label5.AutoEllipsis = True
        Me.Label5.Location = New System.Drawing.Point(202, 84)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(94, 31)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "連絡電話"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoEllipsis = True
        Me.Label4.Location = New System.Drawing.Point(4, 183)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(78, 25)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "地址"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button_del
        '
        Me.Button_del.Location = New System.Drawing.Point(172, 387)
        Me.Button_del.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button_del.Name = "Button_del"
        Me.Button_del.Size = New System.Drawing.Size(78, 31)
        Me.Button_del.TabIndex = 8
        Me.Button_del.Text = "刪除"
        Me.Button_del.UseVisualStyleBackColor = True
        Me.Button_del.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoEllipsis = True
        Me.Label3.Location = New System.Drawing.Point(202, 139)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 23)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "生日"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox_ct_name
        '
        Me.TextBox_ct_name.Location = New System.Drawing.Point(92, 36)
        Me.TextBox_ct_name.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextBox_ct_name.Name = "TextBox_ct_name"
        Me.TextBox_ct_name.Size = New System.Drawing.Size(98, 27)
        Me.TextBox_ct_name.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoEllipsis = True
        Me.Label2.Location = New System.Drawing.Point(4, 36)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 29)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "姓名"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox_ct_mob
        '
        Me.TextBox_ct_mob.Location = New System.Drawing.Point(306, 36)
        Me.TextBox_ct_mob.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextBox_ct_mob.Name = "TextBox_ct_mob"
        Me.TextBox_ct_mob.Size = New System.Drawing.Size(100, 27)
        Me.TextBox_ct_mob.TabIndex = 3
        '
        'Button1_save
        '
        Me.Button1_save.Location = New System.Drawing.Point(24, 387)
        Me.Button1_save.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button1_save.Name = "Button1_save"
        Me.Button1_save.Size = New System.Drawing.Size(78, 31)
        Me.Button1_save.TabIndex = 6
        Me.Button1_save.Text = "儲存"
        Me.Button1_save.UseVisualStyleBackColor = True
        '
        'Label_mob
        '
        Me.Label_mob.AutoEllipsis = True
        Me.Label_mob.Location = New System.Drawing.Point(204, 40)
        Me.Label_mob.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_mob.Name = "Label_mob"
        Me.Label_mob.Size = New System.Drawing.Size(93, 25)
        Me.Label_mob.TabIndex = 0
        Me.Label_mob.Text = "行動電話"
        Me.Label_mob.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(333, 387)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(78, 31)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "取消"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Form_cust_mdi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(476, 472)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button2)
        Me.Font = New System.Drawing.Font("PMingLiU", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "Form_cust_mdi"
        Me.ShowInTaskbar = False
        Me.Text = "客戶資料"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ComboBox_a1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_a2 As System.Windows.Forms.ComboBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button_del As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox_ct_name As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox_ct_mob As System.Windows.Forms.TextBox
    Friend WithEvents Button1_save As System.Windows.Forms.Button
    Friend WithEvents Label_mob As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBox_ct_tel As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox_ct_add_str As System.Windows.Forms.TextBox
    Friend WithEvents DateTimePicker_bdate As System.Windows.Forms.DateTimePicker
    Friend WithEvents TextBox_ps As System.Windows.Forms.TextBox
    Friend WithEvents Label_ps As System.Windows.Forms.Label
    Friend WithEvents TextBox_tel2 As System.Windows.Forms.TextBox
    Friend WithEvents Label_tel2 As System.Windows.Forms.Label
    Friend WithEvents TextBox_rel As System.Windows.Forms.TextBox
    Friend WithEvents Label_rel As System.Windows.Forms.Label
    Friend WithEvents TextBox_uid As System.Windows.Forms.TextBox
    Friend WithEvents Label_uid As System.Windows.Forms.Label
    Friend WithEvents TextBox_name2 As System.Windows.Forms.TextBox
    Friend WithEvents Label_name2 As System.Windows.Forms.Label
    Friend WithEvents TextBox_email As System.Windows.Forms.TextBox
    Friend WithEvents Label_email As System.Windows.Forms.Label

End Class
