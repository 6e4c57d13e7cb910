<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_gcm_mdi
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.TextBox_ca_idx = New System.Windows.Forms.TextBox
        Me.TextBox_ca_name = New System.Windows.Forms.TextBox
        Me.Button1_save = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.GroupBox_gcm_mdi = New System.Windows.Forms.GroupBox
        Me.ComboBox_ca_io = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Button_del = New System.Windows.Forms.Button
        Me.GroupBox_gcm_mdi.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(80, 24)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 29)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "順序"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(75, 119)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(105, 29)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "名稱"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox_ca_idx
        '
        Me.TextBox_ca_idx.Location = New System.Drawing.Point(189, 24)
        Me.TextBox_ca_idx.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextBox_ca_idx.Name = "TextBox_ca_idx"
        Me.TextBox_ca_idx.Size = New System.Drawing.Size(100, 27)
        Me.TextBox_ca_idx.TabIndex = 3
        '
        'TextBox_ca_name
        '
        Me.TextBox_ca_name.Location = New System.Drawing.Point(190, 119)
        Me.TextBox_ca_name.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextBox_ca_name.Name = "TextBox_ca_name"
        Me.TextBox_ca_name.Size = New System.Drawing.Size(98, 27)
        Me.TextBox_ca_name.TabIndex = 5
        '
        'Button1_save
        '
        Me.Button1_save.Location = New System.Drawing.Point(10, 171)
        Me.Button1_save.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button1_save.Name = "Button1_save"
        Me.Button1_save.Size = New System.Drawing.Size(100, 31)
        Me.Button1_save.TabIndex = 6
        Me.Button1_save.Text = "儲存"
        Me.Button1_save.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(272, 171)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(100, 31)
        Me.Button2.TabIndex = 7
        Me.Button2.Text = "取消"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'GroupBox_gcm_mdi
        '
        Me.GroupBox_gcm_mdi.Controls.Add(Me.ComboBox_ca_io)
        Me.GroupBox_gcm_mdi.Controls.Add(Me.Label2)
        Me.GroupBox_gcm_mdi.Controls.Add(Me.Button_del)
        Me.GroupBox_gcm_mdi.Controls.Add(Me.Label3)
        Me.GroupBox_gcm_mdi.Controls.Add(Me.TextBox_ca_name)
        Me.GroupBox_gcm_mdi.Controls.Add(Me.TextBox_ca_idx)
        Me.GroupBox_gcm_mdi.Controls.Add(Me.Button1_save)
        Me.GroupBox_gcm_mdi.Controls.Add(Me.Label1)
        Me.GroupBox_gcm_mdi.Controls.Add(Me.Button2)
        Me.GroupBox_gcm_mdi.Location = New System.Drawing.Point(4, 8)
        Me.GroupBox_gcm_mdi.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox_gcm_mdi.Name = "GroupBox_gcm_mdi"
        Me.GroupBox_gcm_mdi.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox_gcm_mdi.Size = New System.Drawing.Size(380, 227)
        Me.GroupBox_gcm_mdi.TabIndex = 8
        Me.GroupBox_gcm_mdi.TabStop = False
        Me.GroupBox_gcm_mdi.Text = "編輯視窗"
        '
        'ComboBox_ca_io
        '
        Me.ComboBox_ca_io.FormattingEnabled = True
        Me.ComboBox_ca_io.Location = New System.Drawing.Point(190, 71)
        Me.ComboBox_ca_io.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ComboBox_ca_io.Name = "ComboBox_ca_io"
        Me.ComboBox_ca_io.Size = New System.Drawing.Size(98, 24)
        Me.ComboBox_ca_io.TabIndex = 10
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(75, 69)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 29)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "收支"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button_del
        '
        Me.Button_del.Location = New System.Drawing.Point(141, 171)
        Me.Button_del.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button_del.Name = "Button_del"
        Me.Button_del.Size = New System.Drawing.Size(100, 31)
        Me.Button_del.TabIndex = 8
        Me.Button_del.Text = "刪除"
        Me.Button_del.UseVisualStyleBackColor = True
        Me.Button_del.Visible = False
        '
        'Form_gcm_mdi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(390, 251)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox_gcm_mdi)
        Me.Font = New System.Drawing.Font("PMingLiU", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "Form_gcm_mdi"
        Me.ShowInTaskbar = False
        Me.Text = "人員權限[編輯]"
        Me.GroupBox_gcm_mdi.ResumeLayout(False)
        Me.GroupBox_gcm_mdi.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox_ca_idx As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_ca_name As System.Windows.Forms.TextBox
    Friend WithEvents Button1_save As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox_gcm_mdi As System.Windows.Forms.GroupBox
    Friend WithEvents Button_del As System.Windows.Forms.Button
    Friend WithEvents ComboBox_ca_io As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
