<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_house_mdi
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
        Me.ComboBox_ct_sn = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBox_he_foregift = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox_he_appliance = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox_he_pattern = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox_he_note = New System.Windows.Forms.TextBox()
        Me.Label_ps = New System.Windows.Forms.Label()
        Me.TextBox_he_letting = New System.Windows.Forms.TextBox()
        Me.Label_LETTING = New System.Windows.Forms.Label()
        Me.TextBox_he_name = New System.Windows.Forms.TextBox()
        Me.Label_2 = New System.Windows.Forms.Label()
        Me.TextBox_he_add_str = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button_del = New System.Windows.Forms.Button()
        Me.TextBox_he_idx = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button1_save = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ComboBox_a1
        '
        Me.ComboBox_a1.FormattingEnabled = True
        Me.ComboBox_a1.Location = New System.Drawing.Point(114, 92)
        Me.ComboBox_a1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ComboBox_a1.Name = "ComboBox_a1"
        Me.ComboBox_a1.Size = New System.Drawing.Size(100, 24)
        Me.ComboBox_a1.TabIndex = 0
        '
        'ComboBox_a2
        '
        Me.ComboBox_a2.FormattingEnabled = True
        Me.ComboBox_a2.Location = New System.Drawing.Point(310, 92)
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
        Me.GroupBox1.Controls.Add(Me.ComboBox_ct_sn)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.TextBox_he_foregift)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.TextBox_he_appliance)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.TextBox_he_pattern)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.TextBox_he_note)
        Me.GroupBox1.Controls.Add(Me.Label_ps)
        Me.GroupBox1.Controls.Add(Me.TextBox_he_letting)
        Me.GroupBox1.Controls.Add(Me.Label_LETTING)
        Me.GroupBox1.Controls.Add(Me.TextBox_he_name)
        Me.GroupBox1.Controls.Add(Me.Label_2)
        Me.GroupBox1.Controls.Add(Me.TextBox_he_add_str)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.ComboBox_a2)
        Me.GroupBox1.Controls.Add(Me.ComboBox_a1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Button_del)
        Me.GroupBox1.Controls.Add(Me.TextBox_he_idx)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Button1_save)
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
        'ComboBox_ct_sn
        '
        Me.ComboBox_ct_sn.FormattingEnabled = True
        Me.ComboBox_ct_sn.Location = New System.Drawing.Point(116, 313)
        Me.ComboBox_ct_sn.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ComboBox_ct_sn.Name = "ComboBox_ct_sn"
        Me.ComboBox_ct_sn.Size = New System.Drawing.Size(100, 24)
        Me.ComboBox_ct_sn.TabIndex = 35
        '
        'Label8
        '
        Me.Label8.AutoEllipsis = True
        Me.Label8.Location = New System.Drawing.Point(9, 319)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(98, 21)
        Me.Label8.TabIndex = 34
        Me.Label8.Text = "當前房客"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox_he_foregift
        '
        Me.TextBox_he_foregift.Location = New System.Drawing.Point(114, 277)
        Me.TextBox_he_foregift.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextBox_he_foregift.Name = "TextBox_he_foregift"
        Me.TextBox_he_foregift.Size = New System.Drawing.Size(98, 27)
        Me.TextBox_he_foregift.TabIndex = 33
        '
        'Label5
        '
        Me.Label5.AutoEllipsis = True
        Me.Label5.Location = New System.Drawing.Point(9, 277)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 29)
        Me.Label5.TabIndex = 32
        Me.Label5.Text = "押金"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox_he_appliance
        '
        Me.TextBox_he_appliance.Location = New System.Drawing.Point(114, 203)
        Me.TextBox_he_appliance.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextBox_he_appliance.Name = "TextBox_he_appliance"
        Me.TextBox_he_appliance.Size = New System.Drawing.Size(312, 27)
        Me.TextBox_he_appliance.TabIndex = 31
        '
        'Label3
        '
        Me.Label3.AutoEllipsis = True
        Me.Label3.Location = New System.Drawing.Point(9, 203)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(93, 25)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "設備"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox_he_pattern
        '
        Me.TextBox_he_pattern.Location = New System.Drawing.Point(114, 164)
        Me.TextBox_he_pattern.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextBox_he_pattern.Name = "TextBox_he_pattern"
        Me.TextBox_he_pattern.Size = New System.Drawing.Size(312, 27)
        Me.TextBox_he_pattern.TabIndex = 29
        '
        'Label1
        '
        Me.Label1.AutoEllipsis = True
        Me.Label1.Location = New System.Drawing.Point(12, 164)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 25)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "格局"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox_he_note
        '
        Me.TextBox_he_note.Location = New System.Drawing.Point(114, 349)
        Me.TextBox_he_note.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextBox_he_note.Name = "TextBox_he_note"
        Me.TextBox_he_note.Size = New System.Drawing.Size(312, 27)
        Me.TextBox_he_note.TabIndex = 27
        '
        'Label_ps
        '
        Me.Label_ps.AutoEllipsis = True
        Me.Label_ps.Location = New System.Drawing.Point(15, 353)
        Me.Label_ps.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_ps.Name = "Label_ps"
        Me.Label_ps.Size = New System.Drawing.Size(90, 25)
        Me.Label_ps.TabIndex = 26
        Me.Label_ps.Text = "備註"
        Me.Label_ps.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox_he_letting
        '
        Me.TextBox_he_letting.Location = New System.Drawing.Point(114, 240)
        Me.TextBox_he_letting.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextBox_he_letting.Name = "TextBox_he_letting"
        Me.TextBox_he_letting.Size = New System.Drawing.Size(98, 27)
        Me.TextBox_he_letting.TabIndex = 21
        '
        'Label_LETTING
        '
        Me.Label_LETTING.AutoEllipsis = True
        Me.Label_LETTING.Location = New System.Drawing.Point(9, 240)
        Me.Label_LETTING.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_LETTING.Name = "Label_LETTING"
        Me.Label_LETTING.Size = New System.Drawing.Size(96, 29)
        Me.Label_LETTING.TabIndex = 19
        Me.Label_LETTING.Text = "租金"
        Me.Label_LETTING.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox_he_name
        '
        Me.TextBox_he_name.Location = New System.Drawing.Point(114, 57)
        Me.TextBox_he_name.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextBox_he_name.Name = "TextBox_he_name"
        Me.TextBox_he_name.Size = New System.Drawing.Size(312, 27)
        Me.TextBox_he_name.TabIndex = 17
        '
        'Label_2
        '
        Me.Label_2.AutoEllipsis = True
        Me.Label_2.Location = New System.Drawing.Point(9, 57)
        Me.Label_2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_2.Name = "Label_2"
        Me.Label_2.Size = New System.Drawing.Size(93, 25)
        Me.Label_2.TabIndex = 16
        Me.Label_2.Text = "房屋名稱"
        Me.Label_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox_he_add_str
        '
        Me.TextBox_he_add_str.Location = New System.Drawing.Point(114, 127)
        Me.TextBox_he_add_str.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextBox_he_add_str.Name = "TextBox_he_add_str"
        Me.TextBox_he_add_str.Size = New System.Drawing.Size(312, 27)
        Me.TextBox_he_add_str.TabIndex = 14
        '
        'Label7
        '
        Me.Label7.AutoEllipsis = True
        Me.Label7.Location = New System.Drawing.Point(231, 92)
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
        Me.Label6.Location = New System.Drawing.Point(28, 88)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(74, 27)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "縣市"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoEllipsis = True
        Me.Label4.Location = New System.Drawing.Point(34, 127)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(68, 25)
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
        'TextBox_he_idx
        '
        Me.TextBox_he_idx.Location = New System.Drawing.Point(116, 20)
        Me.TextBox_he_idx.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextBox_he_idx.Name = "TextBox_he_idx"
        Me.TextBox_he_idx.Size = New System.Drawing.Size(98, 27)
        Me.TextBox_he_idx.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoEllipsis = True
        Me.Label2.Location = New System.Drawing.Point(9, 24)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(93, 25)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "順序"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        'Form_house_mdi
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
        Me.Name = "Form_house_mdi"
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
    Friend WithEvents TextBox_he_idx As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button1_save As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBox_he_add_str As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_he_note As System.Windows.Forms.TextBox
    Friend WithEvents Label_ps As System.Windows.Forms.Label
    Friend WithEvents TextBox_he_letting As System.Windows.Forms.TextBox
    Friend WithEvents Label_LETTING As System.Windows.Forms.Label
    Friend WithEvents TextBox_he_name As System.Windows.Forms.TextBox
    Friend WithEvents Label_2 As System.Windows.Forms.Label
    Friend WithEvents TextBox_he_appliance As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox_he_pattern As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_ct_sn As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextBox_he_foregift As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
