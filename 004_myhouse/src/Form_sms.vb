' Runs a borderless, maximized MDI child window that sends text messages to mobile numbers and
' shows a paged log of sent messages. On load it lays out and translates the controls, fills the
' log grid through update_list, and fills the contact drop-down from customer rows. The send
' button checks the number, the content and an optional scheduled time. It then checks the point
' balance through _SMS_CPU, sends, inserts a log row and reloads page 1. The now_* fields hold
' paging state: update_list rewrites them on each call, and the previous and next buttons read
' them.
Imports System.Environment
Imports System.Data
Imports System.Math
Imports System.Drawing
Imports System.Text

Public Class Form_sms
    '設定本頁資料表
    Public now_tab As String = "notice_log"
    ''' <summary>
    ''' Holds the adapter from the most recent page query; update_list replaces it on every call.
    ''' </summary>
    Public now_Adapter      '目前資料集
    Public now_Total_Rec As Integer    '總筆數
    Public now_Total_Page As Integer   '總頁數
    ''' <summary>
    ''' Set by update_list to the page actually shown, which can differ from the page requested; the
    ''' paging buttons step from this value.
    ''' </summary>
    Public now_Page As Integer         '目前頁次
    ''' <summary>
    ''' Concatenated straight after the table name in both the count and page queries, so a
    ''' non-empty value must supply its own leading space and WHERE keyword.
    ''' </summary>
    Public now_Where As String = ""   '查詢條件子句
    Public mdi_mode As String = ""    '20100814 for mdi
    ''' <summary>
    ''' Sets both the LIMIT size in update_list and the grid height on load, so changing it also
    ''' resizes the grid.
    ''' </summary>
    Public list_PageRec = 15  '每頁筆數
    ''' <summary>
    ''' 頁面載入時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form_sms_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        Me.MdiParent = main_win
        Me.WindowState = FormWindowState.Maximized
        '*設定日曆格式
        Me.DateTimePicker1.CustomFormat = _MyConfig.get_config("DataFromat", "")
        Me.DateTimePicker1.Format = DateTimePickerFormat.Custom
        Me.DateTimePicker2.CustomFormat = "HH:mm"
        Me.DateTimePicker2.Format = DateTimePickerFormat.Custom
        Me.DateTimePicker2.ShowUpDown = True
        RadioButton1.Text = _LANGDATA("SMS_STAT_NOW")
        RadioButton2.Text = _LANGDATA("SMS_STAT_UB")

        ' Left offset that centres the member box, also used for the top box; e.g. a 1200-wide
        ' form and a 958-wide box give (1200-958)/2 = 121.
        Dim hw = (Me.Size.Width - Me.GroupBox_member.Width) / 2
        Me.GroupBox_top.Location = New Point(hw, Me.GroupBox_top.Location.Y)
        ' Leaves room for list_PageRec rows plus the header: with a 22-pixel row template, 22 ×
        ' 16.5 − 10 = 353 pixels.
        Me.DataGridView_member.Height = Me.DataGridView_member.RowTemplate.Height * (list_PageRec + 1.5) - 10
        ' The box ends 14 below the grid, as in the designer (the grid starts below the paging row).
        Me.GroupBox_member.Height = Me.DataGridView_member.Bottom + 14
        Me.GroupBox_member.Location = New Point(hw, Me.GroupBox_top.Location.Y + Me.GroupBox_top.Height + 20)
        ' The min and max sizes pin the box at 958 wide and the height set above.
        Me.GroupBox_member.MaximumSize = New Size(958, Me.GroupBox_member.Height)
        Me.GroupBox_member.MinimumSize = New Size(958, Me.GroupBox_member.Height)
        ' Keeps the parent window tall enough for both boxes plus 100 pixels.
        main_win.MinimumSize = New Size(958, Me.GroupBox_member.Size.Height + Me.GroupBox_top.Size.Height + 100)
        '-翻譯===========
        Me.Text = _LANGDATA("SMS_MENU")
        Me.GroupBox_top.Text = _LANGDATA("SMS_SEND")
        Me.GroupBox_member.Text = _LANGDATA("SMS_REC")

        Me.Button_up.Text = _LANGDATA("PREVPAGE")
        Me.Button_np.Text = _LANGDATA("NEXTPAGE")

        ' The grid must be bound before the column setup below, because the named columns only
        ' exist once the DataSource has produced them.
        Me.update_list(1)

        MyCloseDataGridViewSort(Me.DataGridView_member, "")
        Me.DataGridView_member.Columns.Item("nl_sn").Visible = False
        Me.DataGridView_member.Columns.Item("nl_mode").Visible = False
        ' Time gets 128 and target 90, so cw totals 218 and the content column takes the rest; a
        ' 940-wide grid leaves 940 − 218 − 43 = 679.
        Dim ct : ct = 128
        Dim cw : cw = ct
        Me.DataGridView_member.Columns.Item("nl_time").Width = ct
        ct = 90
        cw += ct
        Me.DataGridView_member.Columns.Item("nl_target").Width = ct
        Me.DataGridView_member.Columns.Item("nl_cont").Width = Me.DataGridView_member.Width - cw - 43
        '--顯示文字
        Label1.Text = _LANGDATA("MOB")
        Label2.Text = _LANGDATA("CONT")
        Button1.Text = _LANGDATA("SEND")
        Dim sql, i, rs
        ' Only customers with a non-empty mobile number are offered, sorted by name.
        sql = "SELECT * FROM cust WHERE ct_mob != '' ORDER BY ct_name  "
        rs = objSQL.query_SQL(sql, "all", MsgBoxResult.No) : '取得資料
        For Each i In rs
            Dim it = i.value
            ComboBox1.Items.Add(New MyChkbItem(it("ct_mob"), it("ct_name")))
        Next
        ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    End Sub
    'page 
    '--------------------------------------------------------------------
    ''' <summary>
    ''' 更新List內容
    ''' </summary>
    ''' <param name="page"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function update_list(ByVal page) As Object
        Dim view_page As Object = list_PageRec  '每頁顯示筆數
        Dim Start_RecNum As Integer, view_sql : Dim ds As New DataSet
        view_sql = ""
        Dim rs : Dim tmp_PageRec As Object
        ' Counts matching rows first so the page total is known before the page query.
        view_sql = "SELECT count(*) FROM " & now_tab & now_Where
        now_Total_Rec = objSQL.query_SQL(view_sql, "one", MsgBoxResult.No)
        tmp_PageRec = now_Total_Rec / view_page

        ' Rounds up when there is a remainder: 31 rows / 15 = 2.07 gives 3 pages, and 30 rows
        ' gives exactly 2. With 0 rows the total is raised to 1, so the label never shows 0.
        If Int(tmp_PageRec) < tmp_PageRec Then : now_Total_Page = Int(tmp_PageRec) + 1
        Else : now_Total_Page = tmp_PageRec
            If now_Total_Page = 0 Then : now_Total_Page = 1 : End If
        End If

        ' Requests out of range fall back to page 1, whether page 0 or a page past the last. Page
        ' 3 of 3 gives offset (3−1) × 15 = 30.
        If Int(page) > 1 And page <= now_Total_Page Then
            rs = Int(page)
            Start_RecNum = (rs - 1) * view_page
        Else : rs = 1 : Start_RecNum = 0
        End If
        now_Page = rs

        Me.Label_page.Text = _LANGDATA("PAGE1") & ": " & rs & " / " & now_Total_Page

        ' Newest first; LIMIT offset,count selects the rows of the chosen page.
        view_sql = "SELECT * FROM " & now_tab & now_Where & " ORDER BY nl_time DESC " _
                & " LIMIT " & Start_RecNum & "," & view_page
        now_Adapter = objSQL.query_SQL(view_sql, "Adapter", MsgBoxResult.No)
        ' Fills a new DataSet on each call, so the grid is rebound to a fresh table rather than
        ' appended to.
        now_Adapter.Fill(ds, now_tab)
        Me.DataGridView_member.DataSource = ds.Tables(now_tab)
        Return True
    End Function
    Private Sub Button_up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_up.Click
        ' Steps back from the current page; update_list sends any result outside 1 to the page
        ' total back to page 1.
        Me.update_list(Tmy_ChgPage("-", now_Page))
    End Sub

    Private Sub Button_np_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_np.Click
        Me.update_list(Tmy_ChgPage("+", now_Page))
    End Sub
    '--------------------------------------------------------------------
    ''' <summary>
    ''' 送出SMS
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Stays 0 for immediate sending and becomes 1 once a scheduled time is accepted; it is
        ' stored as nl_mode.
        Dim n_type As Object = 0
        Dim SMS_ID = Trim(_MyConfig.get_config("SMS_ID", "cont1"))
        ' The stored password goes through the decode step before use; if either credential is
        ' blank, the join screen is shown and nothing is sent.
        Dim SMS_PWD = Trim(PelratecUtil.my_cod64V3(_MyConfig.get_config("SMS_PWD", "cont1"), "decode"))
        If SMS_ID.trim = "" OrElse SMS_PWD.trim = "" Then main_win.show_join() : Exit Sub
        Dim MYUB As String = "" : Dim nowtime
        If Me.RadioButton2.Checked Then
            '--檢查預定時間
            nowtime = String.Format("{0:yyyyMMdd HH:mm}", Date.Now)
            ' The date text follows the configured custom format, which DateTime.Parse must be
            ' able to read with the appended time.
            Dim gettime = Me.DateTimePicker1.Text & " " & Me.DateTimePicker2.Text & ":00"
            Dim dt As Date = DateTime.Parse(gettime)
            MYUB = String.Format("{0:yyyyMMdd HH:mm}", dt)
            Tdebug_show(nowtime, MYUB, nowtime >= MYUB)
            If nowtime >= MYUB Then
                MsgBox(_LANGDATA("SMS_DATE_CHK")) : Exit Sub
            End If
            n_type = 1
        End If
        ' Hyphens are stripped first, so 0932-123-456 becomes 0932123456 and passes the checks
        ' below.
        Dim ss As Object = Replace(Me.TextBox_mob.Text.Trim, "-", "") : '檢查裡面是否有-, 有則取消
        If ss = "" Then : MsgBox(_LANGDATA("PLEASEINPUT") & " [" & _LANGDATA("MOB") & "] ex:0932123456")
            Me.TextBox_mob.Focus() : Exit Sub
        End If
        Dim nLen = Len(ss)
        Dim isno = IsNumeric(ss)
        Dim sff = Microsoft.VisualBasic.Left(ss, 2)
        ' The number must be exactly 10 numeric characters starting with 09.
        If nLen <> 10 OrElse isno = False OrElse sff <> "09" Then
            MsgBox(_LANGDATA("PLEASEINPUT") & " [" & _LANGDATA("MOB") & "] ex:0932123456")
            Me.TextBox_mob.Focus() : Exit Sub
        End If
        Dim SMS_CONT = Me.TextBox_cont.Text.Trim
        If SMS_CONT = "" Then : MsgBox(_LANGDATA("PLEASEINPUT") & " [" & _LANGDATA("CONT") & "] ")
            Me.TextBox_cont.Focus() : Exit Sub
        End If
        Dim big5 = System.Text.Encoding.GetEncoding("big5")
        ' Big5 uses two bytes per Chinese character, so the 70-byte limit allows 70 ASCII
        ' characters or 35 Chinese ones.
        Dim SMS_CONT_LEN = big5.GetBytes(SMS_CONT).Length() : '修正中文字檢查問題
        If SMS_CONT_LEN > 70 Then
            MsgBox(_LANGDATA("SMS_CONT_TLONG")) : Me.TextBox_cont.Focus() : Exit Sub
        End If

        Dim Op As New _SMS_CPU(SMS_ID, SMS_PWD) : '取得SMS寄送物件
        Dim rs = Op.RS
        If rs = False Then
            Dim psms = String.Format("{0} [{1} and {2}]", _LANGDATA("PLEASE_SET") _
                   , _LANGDATA("ACCOUNTID"), _LANGDATA("PWD")) : MsgBox(psms) : Exit Sub
        End If

        '==================================================================        
        rs = Op.Send("CheckPot")
        ' The balance check yields Err on a host failure, or a non-numeric message that is shown
        ' as is. Otherwise it yields a number, and 0 stops the send.
        If rs = "Err" Then MsgBox(_LANGDATA("SMS_HOST_ERR")) : Exit Sub
        If Not IsNumeric(rs) Then MsgBox(rs) : Exit Sub
        If rs = 0 Then MsgBox(_LANGDATA("SMS_NO_POINT")) : Exit Sub
        Op.MOB = ss : Op.MSG = SMS_CONT
        ' The scheduled value is only set when a time was chosen, so immediate sends leave it
        ' unset.
        If Not MYUB = "" Then Op.UB = MYUB
        rs = Op.Send("SendSms")
        '==========
        If rs = "Err" Then MsgBox(_LANGDATA("SMS_HOST_ERR")) : Exit Sub
        ' Any reply other than Err is shown verbatim, and then the message is logged.
        MsgBox(rs)
        Dim n_mode = n_type
        Dim n_target = objSQL.check_text(ss)
        Dim n_cont = objSQL.check_text(SMS_CONT)
        ' nl_time records the moment of sending in yyyy-MM-dd-HH:mm form, not the scheduled time.
        Dim nt = objSQL.check_text(String.Format("{0:yyyy-MM-dd-HH:mm}", Date.Now))
        Dim sql As String = "INSERT INTO " & now_tab & " ( `nl_mode`, `nl_target`, `nl_cont`, `nl_time`) " & _
                                "VALUES (" & String.Format(" {0},{1},{2},{3}", n_mode, n_target, n_cont, nt)
        sql &= ")"
        Tdebug_show(sql)
        objSQL.query_SQL(sql, "", MsgBoxResult.No)
        ' Reloads page 1, where the new row appears because the list is sorted newest first.
        Me.update_list(1)
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Takes the item at the selected index from the sender's list; an item that is not a
        ' MyChkbItem leaves the mobile box unchanged.
        Dim p = sender.Items().Item(sender.SelectedIndex)
        Dim ip = TryCast(p, MyChkbItem)
        If ip IsNot Nothing Then
            TextBox_mob.Text = ip.value
        End If

    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        ' Each radio handler sets the pickers' state without checking the radio itself; the
        ' pickers are enabled only for scheduled sending.
        DateTimePicker1.Enabled = False
        DateTimePicker2.Enabled = False
    End Sub
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        DateTimePicker1.Enabled = True
        DateTimePicker2.Enabled = True
    End Sub

    Private Sub btn_export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_export.Click
        MsgBox("功能尚未完成")
    End Sub
End Class
