<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_member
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
    '請勿使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox_member = New System.Windows.Forms.GroupBox
        Me.Button_add = New System.Windows.Forms.Button
        Me.Label_page = New System.Windows.Forms.Label
        Me.Button_np = New System.Windows.Forms.Button
        Me.Button_up = New System.Windows.Forms.Button
        Me.DataGridView_member = New System.Windows.Forms.DataGridView
        Me.Button_mdi = New System.Windows.Forms.Button
        Me.GroupBox_member.SuspendLayout()
        CType(Me.DataGridView_member, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox_member
        '
        Me.GroupBox_member.Controls.Add(Me.Button_add)
        Me.GroupBox_member.Controls.Add(Me.Label_page)
        Me.GroupBox_member.Controls.Add(Me.Button_np)
        Me.GroupBox_member.Controls.Add(Me.Button_up)
        Me.GroupBox_member.Controls.Add(Me.DataGridView_member)
        Me.GroupBox_member.Controls.Add(Me.Button_mdi)
        Me.GroupBox_member.Font = New System.Drawing.Font("PMingLiU", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.GroupBox_member.Location = New System.Drawing.Point(18, 16)
        Me.GroupBox_member.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox_member.Name = "GroupBox_member"
        Me.GroupBox_member.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox_member.Size = New System.Drawing.Size(738, 443)
        Me.GroupBox_member.TabIndex = 0
        Me.GroupBox_member.TabStop = False
        Me.GroupBox_member.Text = "人員權限"
        '
        'Button_add
        '
        Me.Button_add.Font = New System.Drawing.Font("PMingLiU", 12.0!)
        Me.Button_add.Location = New System.Drawing.Point(477, 35)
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
        Me.DataGridView_member.Size = New System.Drawing.Size(720, 361)
        Me.DataGridView_member.TabIndex = 2
        '
        'Button_mdi
        '
        Me.Button_mdi.Font = New System.Drawing.Font("PMingLiU", 12.0!)
        Me.Button_mdi.Location = New System.Drawing.Point(567, 35)
        Me.Button_mdi.Margin = New System.Windows.Forms.Padding(4)
        Me.Button_mdi.Name = "Button_mdi"
        Me.Button_mdi.Size = New System.Drawing.Size(81, 31)
        Me.Button_mdi.TabIndex = 0
        Me.Button_mdi.Text = "編輯"
        Me.Button_mdi.UseVisualStyleBackColor = True
        '
        'Form_member
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(842, 475)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox_member)
        Me.Font = New System.Drawing.Font("PMingLiU", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Form_member"
        Me.Text = "人員權限"
        Me.GroupBox_member.ResumeLayout(False)
        Me.GroupBox_member.PerformLayout()
        CType(Me.DataGridView_member, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox_member As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView_member As System.Windows.Forms.DataGridView
    Friend WithEvents Button_mdi As System.Windows.Forms.Button
    Friend WithEvents Button_np As System.Windows.Forms.Button
    Friend WithEvents Button_up As System.Windows.Forms.Button
    Friend WithEvents Label_page As System.Windows.Forms.Label
    Friend WithEvents Button_add As System.Windows.Forms.Button
End Class
