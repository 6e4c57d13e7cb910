<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_house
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
        Me.GroupBox_house = New System.Windows.Forms.GroupBox
        Me.Button_add = New System.Windows.Forms.Button
        Me.Label_page = New System.Windows.Forms.Label
        Me.Button_np = New System.Windows.Forms.Button
        Me.Button_up = New System.Windows.Forms.Button
        Me.DataGridView_house = New System.Windows.Forms.DataGridView
        Me.Button_mdi = New System.Windows.Forms.Button
        Me.btn_export = New System.Windows.Forms.Button
        Me.GroupBox_house.SuspendLayout()
        CType(Me.DataGridView_house, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox_house
        '
        Me.GroupBox_house.Controls.Add(Me.btn_export)
        Me.GroupBox_house.Controls.Add(Me.Button_add)
        Me.GroupBox_house.Controls.Add(Me.Label_page)
        Me.GroupBox_house.Controls.Add(Me.Button_np)
        Me.GroupBox_house.Controls.Add(Me.Button_up)
        Me.GroupBox_house.Controls.Add(Me.DataGridView_house)
        Me.GroupBox_house.Controls.Add(Me.Button_mdi)
        Me.GroupBox_house.Font = New System.Drawing.Font("PMingLiU", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.GroupBox_house.Location = New System.Drawing.Point(18, 16)
        Me.GroupBox_house.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox_house.Name = "GroupBox_house"
        Me.GroupBox_house.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox_house.Size = New System.Drawing.Size(800, 503)
        Me.GroupBox_house.TabIndex = 0
        Me.GroupBox_house.TabStop = False
        Me.GroupBox_house.Text = "房屋資料"
        '
        'Button_add
        '
        Me.Button_add.Font = New System.Drawing.Font("PMingLiU", 12.0!)
        Me.Button_add.Location = New System.Drawing.Point(506, 35)
        Me.Button_add.Margin = New System.Windows.Forms.Padding(4)
        Me.Button_add.Name = "Button_add"
        Me.Button_add.Size = New System.Drawing.Size(86, 31)
        Me.Button_add.TabIndex = 6
        Me.Button_add.Text = "新增"
        Me.Button_add.UseVisualStyleBackColor = True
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
        Me.Button_np.Font = New System.Drawing.Font("PMingLiU", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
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
        'DataGridView_house
        '
        Me.DataGridView_house.AllowUserToAddRows = False
        Me.DataGridView_house.AllowUserToDeleteRows = False
        Me.DataGridView_house.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_house.Location = New System.Drawing.Point(9, 73)
        Me.DataGridView_house.Margin = New System.Windows.Forms.Padding(4)
        Me.DataGridView_house.Name = "DataGridView_house"
        Me.DataGridView_house.ReadOnly = True
        Me.DataGridView_house.RowTemplate.Height = 24
        Me.DataGridView_house.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_house.Size = New System.Drawing.Size(780, 420)
        Me.DataGridView_house.TabIndex = 2
        '
        'Button_mdi
        '
        Me.Button_mdi.Font = New System.Drawing.Font("PMingLiU", 12.0!)
        Me.Button_mdi.Location = New System.Drawing.Point(600, 35)
        Me.Button_mdi.Margin = New System.Windows.Forms.Padding(4)
        Me.Button_mdi.Name = "Button_mdi"
        Me.Button_mdi.Size = New System.Drawing.Size(86, 31)
        Me.Button_mdi.TabIndex = 0
        Me.Button_mdi.Text = "編輯"
        Me.Button_mdi.UseVisualStyleBackColor = True
        '
        'btn_export
        '
        Me.btn_export.Location = New System.Drawing.Point(693, 35)
        Me.btn_export.Name = "btn_export"
        Me.btn_export.Size = New System.Drawing.Size(86, 31)
        Me.btn_export.TabIndex = 7
        Me.btn_export.Text = "匯出"
        Me.btn_export.UseVisualStyleBackColor = True
        '
        'Form_house
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(834, 532)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox_house)
        Me.Font = New System.Drawing.Font("PMingLiU", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Form_house"
        Me.Text = "房屋資料"
        Me.GroupBox_house.ResumeLayout(False)
        Me.GroupBox_house.PerformLayout()
        CType(Me.DataGridView_house, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox_house As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView_house As System.Windows.Forms.DataGridView
    Friend WithEvents Button_mdi As System.Windows.Forms.Button
    Friend WithEvents Button_np As System.Windows.Forms.Button
    Friend WithEvents Button_up As System.Windows.Forms.Button
    Friend WithEvents Label_page As System.Windows.Forms.Label
    Friend WithEvents Button_add As System.Windows.Forms.Button
    Friend WithEvents btn_export As System.Windows.Forms.Button
End Class
