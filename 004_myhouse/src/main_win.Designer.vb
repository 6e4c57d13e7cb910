<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class main_win
    Inherits System.Windows.Forms.Form

    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents Menu_sys As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_sys_set As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_sys_db As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_memb As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_cust As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_goods As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_goods_list As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_goods_cat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_house As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_sms As System.Windows.Forms.ToolStripMenuItem

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.Menu_sys = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_sys_set = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_sys_db = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_memb = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_cust = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_goods = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_goods_list = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_goods_cat = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_house = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_sms = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_sys, Me.Menu_memb, Me.Menu_cust, Me.Menu_goods, Me.Menu_house, Me.Menu_sms})
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.Menu_sys.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_sys_set, Me.Menu_sys_db})
        Me.Menu_sys.Name = "Menu_sys"
        Me.Menu_sys_set.Name = "Menu_sys_set"
        Me.Menu_sys_db.Name = "Menu_sys_db"
        Me.Menu_memb.Name = "Menu_memb"
        Me.Menu_cust.Name = "Menu_cust"
        Me.Menu_goods.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_goods_list, Me.Menu_goods_cat})
        Me.Menu_goods.Name = "Menu_goods"
        Me.Menu_goods_list.Name = "Menu_goods_list"
        Me.Menu_goods_cat.Name = "Menu_goods_cat"
        Me.Menu_house.Name = "Menu_house"
        Me.Menu_sms.Name = "Menu_sms"
        '
        'main_win
        '
        Me.ClientSize = New System.Drawing.Size(1024, 740)
        Me.Controls.Add(Me.MenuStrip1)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "main_win"
        Me.Text = "my_house"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
