<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_goods_mdi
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
        Me.Button1_save = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox_gcs_mdi = New System.Windows.Forms.GroupBox()
        Me.DateTimePicker_as_date = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ComboBox_ct_sn = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBox_he_sn = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RadioButton_o = New System.Windows.Forms.RadioButton()
        Me.ComboBox_o = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.RadioButton_i = New System.Windows.Forms.RadioButton()
        Me.ComboBox_i = New System.Windows.Forms.ComboBox()
        Me.TextBox_as_ps = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBox_as_money = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button_del = New System.Windows.Forms.Button()
        Me.GroupBox_gcs_mdi.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1_save
        '
        Me.Button1_save.Location = New System.Drawing.Point(54, 277)
        Me.Button1_save.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1_save.Name = "Button1_save"
        Me.Button1_save.Size = New System.Drawing.Size(123, 31)
        Me.Button1_save.TabIndex = 6
        Me.Button1_save.Text = "儲存"
        Me.Button1_save.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(494, 277)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(141, 31)
        Me.Button2.TabIndex = 7
        Me.Button2.Text = "取消"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'GroupBox_gcs_mdi
        '
        Me.GroupBox_gcs_mdi.Controls.Add(Me.DateTimePicker_as_date)
        Me.GroupBox_gcs_mdi.Controls.Add(Me.Label5)
        Me.GroupBox_gcs_mdi.Controls.Add(Me.ComboBox_ct_sn)
        Me.GroupBox_gcs_mdi.Controls.Add(Me.Label3)
        Me.GroupBox_gcs_mdi.Controls.Add(Me.ComboBox_he_sn)
        Me.GroupBox_gcs_mdi.Controls.Add(Me.Label1)
        Me.GroupBox_gcs_mdi.Controls.Add(Me.RadioButton_o)
        Me.GroupBox_gcs_mdi.Controls.Add(Me.ComboBox_o)
        Me.GroupBox_gcs_mdi.Controls.Add(Me.Label4)
        Me.GroupBox_gcs_mdi.Controls.Add(Me.RadioButton_i)
        Me.GroupBox_gcs_mdi.Controls.Add(Me.ComboBox_i)
        Me.GroupBox_gcs_mdi.Controls.Add(Me.TextBox_as_ps)
        Me.GroupBox_gcs_mdi.Controls.Add(Me.Label10)
        Me.GroupBox_gcs_mdi.Controls.Add(Me.TextBox_as_money)
        Me.GroupBox_gcs_mdi.Controls.Add(Me.Label7)
        Me.GroupBox_gcs_mdi.Controls.Add(Me.Label2)
        Me.GroupBox_gcs_mdi.Controls.Add(Me.Button_del)
        Me.GroupBox_gcs_mdi.Controls.Add(Me.Button1_save)
        Me.GroupBox_gcs_mdi.Controls.Add(Me.Button2)
        Me.GroupBox_gcs_mdi.Location = New System.Drawing.Point(18, 16)
        Me.GroupBox_gcs_mdi.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox_gcs_mdi.Name = "GroupBox_gcs_mdi"
        Me.GroupBox_gcs_mdi.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox_gcs_mdi.Size = New System.Drawing.Size(669, 316)
        Me.GroupBox_gcs_mdi.TabIndex = 8
        Me.GroupBox_gcs_mdi.TabStop = False
        Me.GroupBox_gcs_mdi.Text = "編輯視窗"
        '
        'DateTimePicker_as_date
        '
        Me.DateTimePicker_as_date.Location = New System.Drawing.Point(108, 153)
        Me.DateTimePicker_as_date.Margin = New System.Windows.Forms.Padding(4)
        Me.DateTimePicker_as_date.Name = "DateTimePicker_as_date"
        Me.DateTimePicker_as_date.Size = New System.Drawing.Size(126, 27)
        Me.DateTimePicker_as_date.TabIndex = 36
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(14, 153)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(86, 25)
        Me.Label5.TabIndex = 35
        Me.Label5.Text = "日期"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox_ct_sn
        '
        Me.ComboBox_ct_sn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_ct_sn.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.ComboBox_ct_sn.FormattingEnabled = True
        Me.ComboBox_ct_sn.Location = New System.Drawing.Point(106, 111)
        Me.ComboBox_ct_sn.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox_ct_sn.Name = "ComboBox_ct_sn"
        Me.ComboBox_ct_sn.Size = New System.Drawing.Size(126, 20)
        Me.ComboBox_ct_sn.TabIndex = 34
        '
        'Label3
        '
        Me.Label3.AutoEllipsis = True
        Me.Label3.Location = New System.Drawing.Point(9, 111)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 27)
        Me.Label3.TabIndex = 33
        Me.Label3.Text = "房客"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox_he_sn
        '
        Me.ComboBox_he_sn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_he_sn.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.ComboBox_he_sn.FormattingEnabled = True
        Me.ComboBox_he_sn.Location = New System.Drawing.Point(106, 23)
        Me.ComboBox_he_sn.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox_he_sn.Name = "ComboBox_he_sn"
        Me.ComboBox_he_sn.Size = New System.Drawing.Size(126, 20)
        Me.ComboBox_he_sn.TabIndex = 32
        '
        'Label1
        '
        Me.Label1.AutoEllipsis = True
        Me.Label1.Location = New System.Drawing.Point(9, 23)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 27)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "房屋"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RadioButton_o
        '
        Me.RadioButton_o.AutoEllipsis = True
        Me.RadioButton_o.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.RadioButton_o.Location = New System.Drawing.Point(502, 67)
        Me.RadioButton_o.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton_o.Name = "RadioButton_o"
        Me.RadioButton_o.Size = New System.Drawing.Size(102, 21)
        Me.RadioButton_o.TabIndex = 30
        Me.RadioButton_o.TabStop = True
        Me.RadioButton_o.Tag = "0"
        Me.RadioButton_o.Text = "支出"
        Me.RadioButton_o.UseVisualStyleBackColor = True
        '
        'ComboBox_o
        '
        Me.ComboBox_o.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_o.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.ComboBox_o.FormattingEnabled = True
        Me.ComboBox_o.Location = New System.Drawing.Point(366, 65)
        Me.ComboBox_o.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox_o.Name = "ComboBox_o"
        Me.ComboBox_o.Size = New System.Drawing.Size(126, 20)
        Me.ComboBox_o.TabIndex = 29
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(339, 69)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(12, 16)
        Me.Label4.TabIndex = 28
        Me.Label4.Text = "/"
        '
        'RadioButton_i
        '
        Me.RadioButton_i.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.RadioButton_i.Location = New System.Drawing.Point(244, 69)
        Me.RadioButton_i.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton_i.Name = "RadioButton_i"
        Me.RadioButton_i.Size = New System.Drawing.Size(92, 21)
        Me.RadioButton_i.TabIndex = 27
        Me.RadioButton_i.TabStop = True
        Me.RadioButton_i.Tag = "1"
        Me.RadioButton_i.Text = "收入"
        Me.RadioButton_i.UseVisualStyleBackColor = True
        '
        'ComboBox_i
        '
        Me.ComboBox_i.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_i.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.ComboBox_i.FormattingEnabled = True
        Me.ComboBox_i.Location = New System.Drawing.Point(108, 65)
        Me.ComboBox_i.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox_i.Name = "ComboBox_i"
        Me.ComboBox_i.Size = New System.Drawing.Size(126, 20)
        Me.ComboBox_i.TabIndex = 26
        '
        'TextBox_as_ps
        '
        Me.TextBox_as_ps.Location = New System.Drawing.Point(106, 232)
        Me.TextBox_as_ps.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_as_ps.Name = "TextBox_as_ps"
        Me.TextBox_as_ps.Size = New System.Drawing.Size(526, 27)
        Me.TextBox_as_ps.TabIndex = 23
        '
        'Label10
        '
        Me.Label10.AutoEllipsis = True
        Me.Label10.Location = New System.Drawing.Point(9, 232)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(88, 24)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "備註"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox_as_money
        '
        Me.TextBox_as_money.Location = New System.Drawing.Point(106, 191)
        Me.TextBox_as_money.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_as_money.Name = "TextBox_as_money"
        Me.TextBox_as_money.Size = New System.Drawing.Size(68, 27)
        Me.TextBox_as_money.TabIndex = 18
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(12, 191)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(86, 29)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "金額"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoEllipsis = True
        Me.Label2.Location = New System.Drawing.Point(9, 67)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 27)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "收支科目"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button_del
        '
        Me.Button_del.Location = New System.Drawing.Point(274, 277)
        Me.Button_del.Margin = New System.Windows.Forms.Padding(4)
        Me.Button_del.Name = "Button_del"
        Me.Button_del.Size = New System.Drawing.Size(141, 31)
        Me.Button_del.TabIndex = 8
        Me.Button_del.Text = "刪除"
        Me.Button_del.UseVisualStyleBackColor = True
        '
        'Form_goods_mdi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(705, 348)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox_gcs_mdi)
        Me.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Form_goods_mdi"
        Me.ShowInTaskbar = False
        Me.Text = "人員權限[編輯]"
        Me.GroupBox_gcs_mdi.ResumeLayout(False)
        Me.GroupBox_gcs_mdi.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button1_save As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox_gcs_mdi As System.Windows.Forms.GroupBox
    Friend WithEvents Button_del As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox_as_money As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox_as_ps As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_ct_sn As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_he_sn As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RadioButton_o As System.Windows.Forms.RadioButton
    Friend WithEvents ComboBox_o As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents RadioButton_i As System.Windows.Forms.RadioButton
    Friend WithEvents ComboBox_i As System.Windows.Forms.ComboBox
    Friend WithEvents DateTimePicker_as_date As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
