<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_sms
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
        Me.GroupBox_member = New System.Windows.Forms.GroupBox()
        Me.Label_page = New System.Windows.Forms.Label()
        Me.Button_np = New System.Windows.Forms.Button()
        Me.Button_up = New System.Windows.Forms.Button()
        Me.DataGridView_member = New System.Windows.Forms.DataGridView()
        Me.GroupBox_top = New System.Windows.Forms.GroupBox()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TextBox_cont = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox_mob = New System.Windows.Forms.TextBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.btn_export = New System.Windows.Forms.Button()
        Me.GroupBox_member.SuspendLayout()
        CType(Me.DataGridView_member, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_top.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox_member
        '
        Me.GroupBox_member.Controls.Add(Me.btn_export)
        Me.GroupBox_member.Controls.Add(Me.Label_page)
        Me.GroupBox_member.Controls.Add(Me.Button_np)
        Me.GroupBox_member.Controls.Add(Me.Button_up)
        Me.GroupBox_member.Controls.Add(Me.DataGridView_member)
        Me.GroupBox_member.Font = New System.Drawing.Font("PMingLiU", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.GroupBox_member.Location = New System.Drawing.Point(18, 257)
        Me.GroupBox_member.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox_member.Name = "GroupBox_member"
        Me.GroupBox_member.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox_member.Size = New System.Drawing.Size(958, 316)
        Me.GroupBox_member.TabIndex = 0
        Me.GroupBox_member.TabStop = False
        Me.GroupBox_member.Text = "簡訊資料"
        '
        'Label_page
        '
        Me.Label_page.AutoSize = True
        Me.Label_page.Font = New System.Drawing.Font("PMingLiU", 12.0!)
        Me.Label_page.Location = New System.Drawing.Point(99, 41)
        Me.Label_page.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_page.Name = "Label_page"
        Me.Label_page.Size = New System.Drawing.Size(28, 16)
        Me.Label_page.TabIndex = 5
        Me.Label_page.Text = "0/0"
        '
        'Button_np
        '
        Me.Button_np.Font = New System.Drawing.Font("PMingLiU", 12.0!)
        Me.Button_np.Location = New System.Drawing.Point(195, 35)
        Me.Button_np.Margin = New System.Windows.Forms.Padding(4)
        Me.Button_np.Name = "Button_np"
        Me.Button_np.Size = New System.Drawing.Size(81, 31)
        Me.Button_np.TabIndex = 4
        Me.Button_np.Text = "下一頁"
        Me.Button_np.UseVisualStyleBackColor = True
        '
        'Button_up
        '
        Me.Button_up.Font = New System.Drawing.Font("PMingLiU", 12.0!)
        Me.Button_up.Location = New System.Drawing.Point(9, 35)
        Me.Button_up.Margin = New System.Windows.Forms.Padding(4)
        Me.Button_up.Name = "Button_up"
        Me.Button_up.Size = New System.Drawing.Size(81, 31)
        Me.Button_up.TabIndex = 3
        Me.Button_up.Text = "上一頁"
        Me.Button_up.UseVisualStyleBackColor = True
        '
        'DataGridView_member
        '
        Me.DataGridView_member.AllowUserToAddRows = False
        Me.DataGridView_member.AllowUserToDeleteRows = False
        Me.DataGridView_member.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_member.Location = New System.Drawing.Point(9, 73)
        Me.DataGridView_member.Margin = New System.Windows.Forms.Padding(4)
        Me.DataGridView_member.Name = "DataGridView_member"
        Me.DataGridView_member.ReadOnly = True
        Me.DataGridView_member.RowTemplate.Height = 24
        Me.DataGridView_member.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_member.Size = New System.Drawing.Size(940, 229)
        Me.DataGridView_member.TabIndex = 2
        '
        'GroupBox_top
        '
        Me.GroupBox_top.Controls.Add(Me.DateTimePicker2)
        Me.GroupBox_top.Controls.Add(Me.DateTimePicker1)
        Me.GroupBox_top.Controls.Add(Me.RadioButton2)
        Me.GroupBox_top.Controls.Add(Me.RadioButton1)
        Me.GroupBox_top.Controls.Add(Me.Label2)
        Me.GroupBox_top.Controls.Add(Me.Button1)
        Me.GroupBox_top.Controls.Add(Me.TextBox_cont)
        Me.GroupBox_top.Controls.Add(Me.Label1)
        Me.GroupBox_top.Controls.Add(Me.TextBox_mob)
        Me.GroupBox_top.Controls.Add(Me.ComboBox1)
        Me.GroupBox_top.Font = New System.Drawing.Font("PMingLiU", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.GroupBox_top.Location = New System.Drawing.Point(18, 72)
        Me.GroupBox_top.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox_top.Name = "GroupBox_top"
        Me.GroupBox_top.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox_top.Size = New System.Drawing.Size(958, 159)
        Me.GroupBox_top.TabIndex = 1
        Me.GroupBox_top.TabStop = False
        Me.GroupBox_top.Text = "簡訊發送"
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.CalendarFont = New System.Drawing.Font("PMingLiU", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.DateTimePicker2.Enabled = False
        Me.DateTimePicker2.Location = New System.Drawing.Point(728, 112)
        Me.DateTimePicker2.Margin = New System.Windows.Forms.Padding(4)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(91, 27)
        Me.DateTimePicker2.TabIndex = 9
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CalendarFont = New System.Drawing.Font("PMingLiU", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.DateTimePicker1.Enabled = False
        Me.DateTimePicker1.Location = New System.Drawing.Point(728, 68)
        Me.DateTimePicker1.Margin = New System.Windows.Forms.Padding(4)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(146, 27)
        Me.DateTimePicker1.TabIndex = 8
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(730, 35)
        Me.RadioButton2.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(113, 20)
        Me.RadioButton2.TabIndex = 7
        Me.RadioButton2.Text = "RadioButton2"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(532, 35)
        Me.RadioButton1.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(113, 20)
        Me.RadioButton1.TabIndex = 6
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "RadioButton1"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoEllipsis = True
        Me.Label2.Font = New System.Drawing.Font("PMingLiU", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label2.Location = New System.Drawing.Point(10, 76)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(126, 28)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "內容"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("PMingLiU", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Button1.Location = New System.Drawing.Point(837, 120)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(112, 31)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "送出"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TextBox_cont
        '
        Me.TextBox_cont.Location = New System.Drawing.Point(146, 75)
        Me.TextBox_cont.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_cont.Multiline = True
        Me.TextBox_cont.Name = "TextBox_cont"
        Me.TextBox_cont.Size = New System.Drawing.Size(577, 75)
        Me.TextBox_cont.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoEllipsis = True
        Me.Label1.Font = New System.Drawing.Font("PMingLiU", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label1.Location = New System.Drawing.Point(10, 39)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(126, 28)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "行動電話"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox_mob
        '
        Me.TextBox_mob.Location = New System.Drawing.Point(336, 35)
        Me.TextBox_mob.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_mob.Name = "TextBox_mob"
        Me.TextBox_mob.Size = New System.Drawing.Size(148, 27)
        Me.TextBox_mob.TabIndex = 1
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(146, 35)
        Me.ComboBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(180, 24)
        Me.ComboBox1.TabIndex = 0
        '
        'btn_export
        '
        Me.btn_export.Location = New System.Drawing.Point(837, 35)
        Me.btn_export.Name = "btn_export"
        Me.btn_export.Size = New System.Drawing.Size(112, 31)
        Me.btn_export.TabIndex = 6
        Me.btn_export.Text = "匯出"
        Me.btn_export.UseVisualStyleBackColor = True
        '
        'Form_sms
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(994, 589)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox_top)
        Me.Controls.Add(Me.GroupBox_member)
        Me.Font = New System.Drawing.Font("PMingLiU", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Form_sms"
        Me.Text = "簡訊資料"
        Me.GroupBox_member.ResumeLayout(False)
        Me.GroupBox_member.PerformLayout()
        CType(Me.DataGridView_member, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_top.ResumeLayout(False)
        Me.GroupBox_top.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox_member As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView_member As System.Windows.Forms.DataGridView
    Friend WithEvents Button_np As System.Windows.Forms.Button
    Friend WithEvents Button_up As System.Windows.Forms.Button
    Friend WithEvents Label_page As System.Windows.Forms.Label
    Friend WithEvents GroupBox_top As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox_mob As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox_cont As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents btn_export As System.Windows.Forms.Button
End Class
