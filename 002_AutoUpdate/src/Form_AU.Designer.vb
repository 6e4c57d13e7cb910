<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_AU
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_AU))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel_total = New System.Windows.Forms.Panel()
        Me.Panel_sub = New System.Windows.Forms.Panel()
        Me.Label_update = New System.Windows.Forms.Label()
        Me.Label_now = New System.Windows.Forms.Label()
        Me.Button_exit = New System.Windows.Forms.Button()
        Me.Label_runing = New System.Windows.Forms.Label()
        Me.ProgressBar_run = New System.Windows.Forms.ProgressBar()
        Me.Label_ProgressBar_run = New System.Windows.Forms.Label()
        Me.ProgressBar_total = New System.Windows.Forms.ProgressBar()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.Panel_total.SuspendLayout()
        Me.Panel_sub.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(350, 0)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(89, 31)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Panel_total
        '
        Me.Panel_total.Controls.Add(Me.Label1)
        Me.Panel_total.Controls.Add(Me.ProgressBar_total)
        Me.Panel_total.Location = New System.Drawing.Point(11, 294)
        Me.Panel_total.Name = "Panel_total"
        Me.Panel_total.Size = New System.Drawing.Size(427, 33)
        Me.Panel_total.TabIndex = 3
        '
        'Panel_sub
        '
        Me.Panel_sub.Controls.Add(Me.Label_ProgressBar_run)
        Me.Panel_sub.Controls.Add(Me.ProgressBar_run)
        Me.Panel_sub.Controls.Add(Me.Label_runing)
        Me.Panel_sub.Controls.Add(Me.Label_now)
        Me.Panel_sub.Location = New System.Drawing.Point(11, 222)
        Me.Panel_sub.Name = "Panel_sub"
        Me.Panel_sub.Size = New System.Drawing.Size(427, 57)
        Me.Panel_sub.TabIndex = 4
        '
        'Label_update
        '
        Me.Label_update.AutoSize = True
        Me.Label_update.Location = New System.Drawing.Point(12, 15)
        Me.Label_update.Name = "Label_update"
        Me.Label_update.Size = New System.Drawing.Size(76, 16)
        Me.Label_update.TabIndex = 5
        Me.Label_update.Text = "本次更新:"
        '
        'Label_now
        '
        Me.Label_now.AutoSize = True
        Me.Label_now.Location = New System.Drawing.Point(3, 9)
        Me.Label_now.Name = "Label_now"
        Me.Label_now.Size = New System.Drawing.Size(76, 16)
        Me.Label_now.TabIndex = 6
        Me.Label_now.Text = "目前動作:"
        '
        'Button_exit
        '
        Me.Button_exit.AutoSize = True
        Me.Button_exit.Enabled = False
        Me.Button_exit.Location = New System.Drawing.Point(186, 333)
        Me.Button_exit.Name = "Button_exit"
        Me.Button_exit.Size = New System.Drawing.Size(82, 32)
        Me.Button_exit.TabIndex = 6
        Me.Button_exit.Text = "關閉程式"
        Me.Button_exit.UseVisualStyleBackColor = True
        '
        'Label_runing
        '
        Me.Label_runing.AutoSize = True
        Me.Label_runing.Location = New System.Drawing.Point(85, 9)
        Me.Label_runing.Name = "Label_runing"
        Me.Label_runing.Size = New System.Drawing.Size(72, 16)
        Me.Label_runing.TabIndex = 7
        Me.Label_runing.Text = "檢查更新"
        '
        'ProgressBar_run
        '
        Me.ProgressBar_run.Location = New System.Drawing.Point(6, 29)
        Me.ProgressBar_run.Name = "ProgressBar_run"
        Me.ProgressBar_run.Size = New System.Drawing.Size(415, 23)
        Me.ProgressBar_run.TabIndex = 8
        '
        'Label_ProgressBar_run
        '
        Me.Label_ProgressBar_run.AutoSize = True
        Me.Label_ProgressBar_run.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label_ProgressBar_run.Location = New System.Drawing.Point(185, 36)
        Me.Label_ProgressBar_run.Name = "Label_ProgressBar_run"
        Me.Label_ProgressBar_run.Size = New System.Drawing.Size(23, 12)
        Me.Label_ProgressBar_run.TabIndex = 9
        Me.Label_ProgressBar_run.Text = "0 %"
        '
        'ProgressBar_total
        '
        Me.ProgressBar_total.Location = New System.Drawing.Point(6, 7)
        Me.ProgressBar_total.Name = "ProgressBar_total"
        Me.ProgressBar_total.Size = New System.Drawing.Size(415, 23)
        Me.ProgressBar_total.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label1.Location = New System.Drawing.Point(185, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "整體進度"
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(11, 34)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(428, 182)
        Me.WebBrowser1.TabIndex = 7
        '
        'Form_AU
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(451, 377)
        Me.ControlBox = False
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me.Button_exit)
        Me.Controls.Add(Me.Label_update)
        Me.Controls.Add(Me.Panel_sub)
        Me.Controls.Add(Me.Panel_total)
        Me.Controls.Add(Me.Button1)
        Me.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "Form_AU"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "自動更新程式"
        Me.TopMost = True
        Me.Panel_total.ResumeLayout(False)
        Me.Panel_total.PerformLayout()
        Me.Panel_sub.ResumeLayout(False)
        Me.Panel_sub.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Panel_total As System.Windows.Forms.Panel
    Friend WithEvents Panel_sub As System.Windows.Forms.Panel
    Friend WithEvents Label_now As System.Windows.Forms.Label
    Friend WithEvents Label_update As System.Windows.Forms.Label
    Friend WithEvents Button_exit As System.Windows.Forms.Button
    Friend WithEvents Label_runing As System.Windows.Forms.Label
    Friend WithEvents ProgressBar_run As System.Windows.Forms.ProgressBar
    Friend WithEvents Label_ProgressBar_run As System.Windows.Forms.Label
    Friend WithEvents ProgressBar_total As System.Windows.Forms.ProgressBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser

End Class
