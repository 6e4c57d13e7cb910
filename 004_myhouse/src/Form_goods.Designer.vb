<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_goods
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
        Me.GroupBox_goods = New System.Windows.Forms.GroupBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.DateTimePicker_edate = New System.Windows.Forms.DateTimePicker
        Me.DateTimePicker_sdate = New System.Windows.Forms.DateTimePicker
        Me.ComboBox_ct_sn = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.ComboBox_he_sn = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Panel_S = New System.Windows.Forms.Panel
        Me.Label_OMoney = New System.Windows.Forms.Label
        Me.Label_IMoney = New System.Windows.Forms.Label
        Me.Label_O = New System.Windows.Forms.Label
        Me.Label_Smoney = New System.Windows.Forms.Label
        Me.Label_I = New System.Windows.Forms.Label
        Me.Label_STil = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.RadioButton_all = New System.Windows.Forms.RadioButton
        Me.Button_sch = New System.Windows.Forms.Button
        Me.RadioButton_o = New System.Windows.Forms.RadioButton
        Me.ComboBox_o = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.RadioButton_i = New System.Windows.Forms.RadioButton
        Me.ComboBox_i = New System.Windows.Forms.ComboBox
        Me.Button_add = New System.Windows.Forms.Button
        Me.Label_page = New System.Windows.Forms.Label
        Me.Button_np = New System.Windows.Forms.Button
        Me.Button_up = New System.Windows.Forms.Button
        Me.DataGridView_goods = New System.Windows.Forms.DataGridView
        Me.Button_mdi = New System.Windows.Forms.Button
        Me.GroupBox_goods.SuspendLayout()
        Me.Panel_S.SuspendLayout()
        CType(Me.DataGridView_goods, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox_goods
        '
        Me.GroupBox_goods.Controls.Add(Me.Button2)
        Me.GroupBox_goods.Controls.Add(Me.Button1)
        Me.GroupBox_goods.Controls.Add(Me.Label5)
        Me.GroupBox_goods.Controls.Add(Me.DateTimePicker_edate)
        Me.GroupBox_goods.Controls.Add(Me.DateTimePicker_sdate)
        Me.GroupBox_goods.Controls.Add(Me.ComboBox_ct_sn)
        Me.GroupBox_goods.Controls.Add(Me.Label4)
        Me.GroupBox_goods.Controls.Add(Me.ComboBox_he_sn)
        Me.GroupBox_goods.Controls.Add(Me.Label3)
        Me.GroupBox_goods.Controls.Add(Me.Label2)
        Me.GroupBox_goods.Controls.Add(Me.RadioButton_all)
        Me.GroupBox_goods.Controls.Add(Me.Button_sch)
        Me.GroupBox_goods.Controls.Add(Me.RadioButton_o)
        Me.GroupBox_goods.Controls.Add(Me.ComboBox_o)
        Me.GroupBox_goods.Controls.Add(Me.Label1)
        Me.GroupBox_goods.Controls.Add(Me.RadioButton_i)
        Me.GroupBox_goods.Controls.Add(Me.ComboBox_i)
        Me.GroupBox_goods.Controls.Add(Me.Button_add)
        Me.GroupBox_goods.Controls.Add(Me.Label_page)
        Me.GroupBox_goods.Controls.Add(Me.Button_np)
        Me.GroupBox_goods.Controls.Add(Me.Button_up)
        Me.GroupBox_goods.Controls.Add(Me.DataGridView_goods)
        Me.GroupBox_goods.Controls.Add(Me.Button_mdi)
        Me.GroupBox_goods.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.GroupBox_goods.Location = New System.Drawing.Point(18, 16)
        Me.GroupBox_goods.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox_goods.Name = "GroupBox_goods"
        Me.GroupBox_goods.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox_goods.Size = New System.Drawing.Size(988, 547)
        Me.GroupBox_goods.TabIndex = 0
        Me.GroupBox_goods.TabStop = False
        Me.GroupBox_goods.Text = "收支資料"
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("新細明體", 12.0!)
        Me.Button2.Location = New System.Drawing.Point(389, 35)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(81, 31)
        Me.Button2.TabIndex = 42
        Me.Button2.Text = "列印"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("新細明體", 12.0!)
        Me.Button1.Location = New System.Drawing.Point(300, 35)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(81, 31)
        Me.Button1.TabIndex = 41
        Me.Button1.Text = "匯出"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(612, 85)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(16, 16)
        Me.Label5.TabIndex = 40
        Me.Label5.Text = "~"
        '
        'DateTimePicker_edate
        '
        Me.DateTimePicker_edate.Font = New System.Drawing.Font("新細明體", 12.0!)
        Me.DateTimePicker_edate.Location = New System.Drawing.Point(645, 83)
        Me.DateTimePicker_edate.Margin = New System.Windows.Forms.Padding(4)
        Me.DateTimePicker_edate.Name = "DateTimePicker_edate"
        Me.DateTimePicker_edate.Size = New System.Drawing.Size(118, 27)
        Me.DateTimePicker_edate.TabIndex = 39
        '
        'DateTimePicker_sdate
        '
        Me.DateTimePicker_sdate.Font = New System.Drawing.Font("新細明體", 12.0!)
        Me.DateTimePicker_sdate.Location = New System.Drawing.Point(477, 83)
        Me.DateTimePicker_sdate.Margin = New System.Windows.Forms.Padding(4)
        Me.DateTimePicker_sdate.Name = "DateTimePicker_sdate"
        Me.DateTimePicker_sdate.Size = New System.Drawing.Size(118, 27)
        Me.DateTimePicker_sdate.TabIndex = 38
        '
        'ComboBox_ct_sn
        '
        Me.ComboBox_ct_sn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_ct_sn.Font = New System.Drawing.Font("新細明體", 12.0!)
        Me.ComboBox_ct_sn.FormattingEnabled = True
        Me.ComboBox_ct_sn.Location = New System.Drawing.Point(339, 83)
        Me.ComboBox_ct_sn.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox_ct_sn.Name = "ComboBox_ct_sn"
        Me.ComboBox_ct_sn.Size = New System.Drawing.Size(126, 24)
        Me.ComboBox_ct_sn.TabIndex = 36
        '
        'Label4
        '
        Me.Label4.AutoEllipsis = True
        Me.Label4.Font = New System.Drawing.Font("新細明體", 12.0!)
        Me.Label4.Location = New System.Drawing.Point(242, 83)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 27)
        Me.Label4.TabIndex = 35
        Me.Label4.Text = "房客"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox_he_sn
        '
        Me.ComboBox_he_sn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_he_sn.Font = New System.Drawing.Font("新細明體", 12.0!)
        Me.ComboBox_he_sn.FormattingEnabled = True
        Me.ComboBox_he_sn.Location = New System.Drawing.Point(82, 81)
        Me.ComboBox_he_sn.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox_he_sn.Name = "ComboBox_he_sn"
        Me.ComboBox_he_sn.Size = New System.Drawing.Size(126, 24)
        Me.ComboBox_he_sn.TabIndex = 34
        '
        'Label3
        '
        Me.Label3.AutoEllipsis = True
        Me.Label3.Font = New System.Drawing.Font("新細明體", 12.0!)
        Me.Label3.Location = New System.Drawing.Point(9, 84)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 27)
        Me.Label3.TabIndex = 33
        Me.Label3.Text = "房屋"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel_S
        '
        Me.Panel_S.Controls.Add(Me.Label_OMoney)
        Me.Panel_S.Controls.Add(Me.Label_IMoney)
        Me.Panel_S.Controls.Add(Me.Label_O)
        Me.Panel_S.Controls.Add(Me.Label_Smoney)
        Me.Panel_S.Controls.Add(Me.Label_I)
        Me.Panel_S.Controls.Add(Me.Label_STil)
        Me.Panel_S.Location = New System.Drawing.Point(18, 571)
        Me.Panel_S.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel_S.Name = "Panel_S"
        Me.Panel_S.Size = New System.Drawing.Size(969, 37)
        Me.Panel_S.TabIndex = 18
        '
        'Label_OMoney
        '
        Me.Label_OMoney.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Label_OMoney.AutoEllipsis = True
        Me.Label_OMoney.Font = New System.Drawing.Font("新細明體", 12.0!)
        Me.Label_OMoney.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label_OMoney.Location = New System.Drawing.Point(674, 8)
        Me.Label_OMoney.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_OMoney.Name = "Label_OMoney"
        Me.Label_OMoney.Size = New System.Drawing.Size(88, 24)
        Me.Label_OMoney.TabIndex = 21
        Me.Label_OMoney.Text = "--"
        Me.Label_OMoney.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_IMoney
        '
        Me.Label_IMoney.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Label_IMoney.AutoEllipsis = True
        Me.Label_IMoney.Font = New System.Drawing.Font("新細明體", 12.0!)
        Me.Label_IMoney.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label_IMoney.Location = New System.Drawing.Point(428, 8)
        Me.Label_IMoney.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_IMoney.Name = "Label_IMoney"
        Me.Label_IMoney.Size = New System.Drawing.Size(88, 24)
        Me.Label_IMoney.TabIndex = 21
        Me.Label_IMoney.Text = "--"
        Me.Label_IMoney.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_O
        '
        Me.Label_O.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Label_O.AutoEllipsis = True
        Me.Label_O.Font = New System.Drawing.Font("新細明體", 12.0!)
        Me.Label_O.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label_O.Location = New System.Drawing.Point(562, 8)
        Me.Label_O.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_O.Name = "Label_O"
        Me.Label_O.Size = New System.Drawing.Size(102, 24)
        Me.Label_O.TabIndex = 20
        Me.Label_O.Text = "支出"
        Me.Label_O.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_Smoney
        '
        Me.Label_Smoney.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Label_Smoney.AutoEllipsis = True
        Me.Label_Smoney.Font = New System.Drawing.Font("新細明體", 12.0!)
        Me.Label_Smoney.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label_Smoney.Location = New System.Drawing.Point(876, 8)
        Me.Label_Smoney.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_Smoney.Name = "Label_Smoney"
        Me.Label_Smoney.Size = New System.Drawing.Size(88, 24)
        Me.Label_Smoney.TabIndex = 19
        Me.Label_Smoney.Text = "--"
        Me.Label_Smoney.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_I
        '
        Me.Label_I.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Label_I.AutoEllipsis = True
        Me.Label_I.Font = New System.Drawing.Font("新細明體", 12.0!)
        Me.Label_I.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label_I.Location = New System.Drawing.Point(316, 8)
        Me.Label_I.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_I.Name = "Label_I"
        Me.Label_I.Size = New System.Drawing.Size(102, 24)
        Me.Label_I.TabIndex = 20
        Me.Label_I.Text = "收入"
        Me.Label_I.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_STil
        '
        Me.Label_STil.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Label_STil.AutoEllipsis = True
        Me.Label_STil.Font = New System.Drawing.Font("新細明體", 12.0!)
        Me.Label_STil.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label_STil.Location = New System.Drawing.Point(765, 8)
        Me.Label_STil.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_STil.Name = "Label_STil"
        Me.Label_STil.Size = New System.Drawing.Size(102, 24)
        Me.Label_STil.TabIndex = 0
        Me.Label_STil.Text = "總計"
        Me.Label_STil.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(591, 117)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(12, 16)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "/"
        '
        'RadioButton_all
        '
        Me.RadioButton_all.Font = New System.Drawing.Font("新細明體", 12.0!)
        Me.RadioButton_all.Location = New System.Drawing.Point(618, 115)
        Me.RadioButton_all.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton_all.Name = "RadioButton_all"
        Me.RadioButton_all.Size = New System.Drawing.Size(92, 21)
        Me.RadioButton_all.TabIndex = 16
        Me.RadioButton_all.Tag = "1"
        Me.RadioButton_all.Text = "所有的"
        Me.RadioButton_all.UseVisualStyleBackColor = True
        '
        'Button_sch
        '
        Me.Button_sch.Font = New System.Drawing.Font("新細明體", 12.0!)
        Me.Button_sch.Location = New System.Drawing.Point(808, 84)
        Me.Button_sch.Margin = New System.Windows.Forms.Padding(4)
        Me.Button_sch.Name = "Button_sch"
        Me.Button_sch.Size = New System.Drawing.Size(81, 51)
        Me.Button_sch.TabIndex = 15
        Me.Button_sch.Text = "查詢"
        Me.Button_sch.UseVisualStyleBackColor = True
        '
        'RadioButton_o
        '
        Me.RadioButton_o.AutoEllipsis = True
        Me.RadioButton_o.Font = New System.Drawing.Font("新細明體", 12.0!)
        Me.RadioButton_o.Location = New System.Drawing.Point(476, 115)
        Me.RadioButton_o.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton_o.Name = "RadioButton_o"
        Me.RadioButton_o.Size = New System.Drawing.Size(106, 21)
        Me.RadioButton_o.TabIndex = 13
        Me.RadioButton_o.Tag = "0"
        Me.RadioButton_o.Text = "支出"
        Me.RadioButton_o.UseVisualStyleBackColor = True
        '
        'ComboBox_o
        '
        Me.ComboBox_o.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_o.Font = New System.Drawing.Font("新細明體", 12.0!)
        Me.ComboBox_o.FormattingEnabled = True
        Me.ComboBox_o.Location = New System.Drawing.Point(339, 113)
        Me.ComboBox_o.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox_o.Name = "ComboBox_o"
        Me.ComboBox_o.Size = New System.Drawing.Size(126, 24)
        Me.ComboBox_o.TabIndex = 12
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(312, 117)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(12, 16)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "/"
        '
        'RadioButton_i
        '
        Me.RadioButton_i.Font = New System.Drawing.Font("新細明體", 12.0!)
        Me.RadioButton_i.Location = New System.Drawing.Point(218, 117)
        Me.RadioButton_i.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton_i.Name = "RadioButton_i"
        Me.RadioButton_i.Size = New System.Drawing.Size(92, 21)
        Me.RadioButton_i.TabIndex = 10
        Me.RadioButton_i.Tag = "1"
        Me.RadioButton_i.Text = "收入"
        Me.RadioButton_i.UseVisualStyleBackColor = True
        '
        'ComboBox_i
        '
        Me.ComboBox_i.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_i.Font = New System.Drawing.Font("新細明體", 12.0!)
        Me.ComboBox_i.FormattingEnabled = True
        Me.ComboBox_i.Location = New System.Drawing.Point(81, 113)
        Me.ComboBox_i.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox_i.Name = "ComboBox_i"
        Me.ComboBox_i.Size = New System.Drawing.Size(126, 24)
        Me.ComboBox_i.TabIndex = 9
        '
        'Button_add
        '
        Me.Button_add.Font = New System.Drawing.Font("新細明體", 12.0!)
        Me.Button_add.Location = New System.Drawing.Point(808, 35)
        Me.Button_add.Margin = New System.Windows.Forms.Padding(4)
        Me.Button_add.Name = "Button_add"
        Me.Button_add.Size = New System.Drawing.Size(81, 31)
        Me.Button_add.TabIndex = 6
        Me.Button_add.Text = "新增"
        Me.Button_add.UseVisualStyleBackColor = True
        '
        'Label_page
        '
        Me.Label_page.AutoSize = True
        Me.Label_page.Font = New System.Drawing.Font("新細明體", 12.0!)
        Me.Label_page.Location = New System.Drawing.Point(99, 41)
        Me.Label_page.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_page.Name = "Label_page"
        Me.Label_page.Size = New System.Drawing.Size(28, 16)
        Me.Label_page.TabIndex = 5
        Me.Label_page.Text = "0/0"
        '
        'Button_np
        '
        Me.Button_np.Font = New System.Drawing.Font("新細明體", 12.0!)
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
        Me.Button_up.Font = New System.Drawing.Font("新細明體", 12.0!)
        Me.Button_up.Location = New System.Drawing.Point(9, 35)
        Me.Button_up.Margin = New System.Windows.Forms.Padding(4)
        Me.Button_up.Name = "Button_up"
        Me.Button_up.Size = New System.Drawing.Size(81, 31)
        Me.Button_up.TabIndex = 3
        Me.Button_up.Text = "上一頁"
        Me.Button_up.UseVisualStyleBackColor = True
        '
        'DataGridView_goods
        '
        Me.DataGridView_goods.AllowUserToAddRows = False
        Me.DataGridView_goods.AllowUserToDeleteRows = False
        Me.DataGridView_goods.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_goods.Location = New System.Drawing.Point(9, 144)
        Me.DataGridView_goods.Margin = New System.Windows.Forms.Padding(4)
        Me.DataGridView_goods.Name = "DataGridView_goods"
        Me.DataGridView_goods.ReadOnly = True
        Me.DataGridView_goods.RowTemplate.Height = 24
        Me.DataGridView_goods.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView_goods.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_goods.Size = New System.Drawing.Size(970, 331)
        Me.DataGridView_goods.TabIndex = 2
        '
        'Button_mdi
        '
        Me.Button_mdi.Font = New System.Drawing.Font("新細明體", 12.0!)
        Me.Button_mdi.Location = New System.Drawing.Point(897, 35)
        Me.Button_mdi.Margin = New System.Windows.Forms.Padding(4)
        Me.Button_mdi.Name = "Button_mdi"
        Me.Button_mdi.Size = New System.Drawing.Size(81, 31)
        Me.Button_mdi.TabIndex = 0
        Me.Button_mdi.Text = "編輯"
        Me.Button_mdi.UseVisualStyleBackColor = True
        '
        'Form_goods
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1016, 614)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox_goods)
        Me.Controls.Add(Me.Panel_S)
        Me.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Form_goods"
        Me.Text = "收支資料"
        Me.GroupBox_goods.ResumeLayout(False)
        Me.GroupBox_goods.PerformLayout()
        Me.Panel_S.ResumeLayout(False)
        CType(Me.DataGridView_goods, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox_goods As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView_goods As System.Windows.Forms.DataGridView
    Friend WithEvents Button_mdi As System.Windows.Forms.Button
    Friend WithEvents Button_np As System.Windows.Forms.Button
    Friend WithEvents Button_up As System.Windows.Forms.Button
    Friend WithEvents Label_page As System.Windows.Forms.Label
    Friend WithEvents Button_add As System.Windows.Forms.Button
    Friend WithEvents ComboBox_i As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RadioButton_i As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_o As System.Windows.Forms.RadioButton
    Friend WithEvents ComboBox_o As System.Windows.Forms.ComboBox
    Friend WithEvents Button_sch As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents RadioButton_all As System.Windows.Forms.RadioButton
    Friend WithEvents Panel_S As System.Windows.Forms.Panel
    Friend WithEvents Label_STil As System.Windows.Forms.Label
    Friend WithEvents Label_Smoney As System.Windows.Forms.Label
    Friend WithEvents Label_OMoney As System.Windows.Forms.Label
    Friend WithEvents Label_IMoney As System.Windows.Forms.Label
    Friend WithEvents Label_O As System.Windows.Forms.Label
    Friend WithEvents Label_I As System.Windows.Forms.Label
    Friend WithEvents ComboBox_he_sn As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_ct_sn As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker_sdate As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker_edate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
