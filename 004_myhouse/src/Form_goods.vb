' Shows rows of the table named in now_tab joined to cust in a maximized MDI child grid, 16 rows
' per page. It filters by date range, house, customer and income or expense category, and shows
' income, expense and balance totals, with export and print buttons. Load adds two unbound columns
' and binds the grid through update_list, then hides key columns and fills the filter controls.
' Set_SEARCH stores its filter in MySubWhere; paging and export pass it back to update_list, which
' appends it to now_Where. Each rebind raises DataBindingComplete, which fills the two unbound
' columns from lookup tables.
Imports System.Collections.Generic
Public Class Form_goods
    ''' <summary>
    ''' now_tab is the table in every query here, aliased "a" in the join and also used as the
    ''' DataSet table name the grid binds to.
    ''' </summary>
    Public now_tab As String = "accounts"
    Public now_Adapter
    Public now_Total_Rec As Integer 'now total rec
    ''' <summary>
    ''' update_list keeps this at 1 or more, even when no records match.
    ''' </summary>
    Public now_Total_Page As Integer 'now total page
    Public now_Page As Integer 'now page

    ''' <summary>
    ''' Holds a WHERE clause that is always present, so each filter fragment can simply start with
    ''' AND.
    ''' </summary>
    Public now_Where As String = "" 'now where

    Public mdi_mode As String = ""
    ''' <summary>
    ''' Rows per page; the export handler raises it to 999999 for a moment so every matching row
    ''' lands in the grid.
    ''' </summary>
    Public list_PageRec = 16
    Public NOW_ca_name = ""

    Public lang_cm = _LANGDATA("CAT_MAIN")

    Public CaSn
    ''' <summary>
    ''' The last search filter; the paging and export handlers pass it back so they stay on the same
    ''' result set.
    ''' </summary>
    Public MySubWhere

    ''' <summary>
    ''' _NowSmoney holds the income sum (as_type=1) and _NowOmoney the expense sum (as_type=0), both
    ''' set in update_list and shown by UpdateMoney.
    ''' </summary>
    Private _NowSmoney = 0
    Private _NowImoney = 0
    Private _NowOmoney = 0
    ''' <summary>
    ''' Maps grid column names to the localized header text set in Load.
    ''' </summary>
    Public DGVHeaderInfo As New Dictionary(Of String, Object)
    Private btn_exportTip As New ToolTip
    Sub New()

        ' 此為設計工具所需的呼叫。
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。
        RadioButton_i.Text = IOdata(1)
        ' The IOdata index matches as_type: 1 labels the _i (income) controls and 0 labels the _o
        ' controls, as the queries below use them.
        RadioButton_o.Text = IOdata(0)
        Label_I.Text = IOdata(1)
        Label_O.Text = IOdata(0)
        RadioButton_all.Text = _LANGDATA("ALL_0")
        RadioButton_all.Checked = True
        Button1.Text = _LANGDATA("EXPORT")
        Button2.Text = _LANGDATA("PRINT")

    End Sub
    Private Sub Form_goods_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        Me.MdiParent = main_win
        Me.WindowState = FormWindowState.Maximized

        SetComboBoxHouse("", "", "init")
        SetComboBoxIO("", "", 0, "init", "")
        SetCust("", "", "init")

        ' as_sn > 0 gives a base clause, so Set_SEARCH fragments that start with AND always follow
        ' a WHERE.
        now_Where = " WHERE as_sn >0 " 'init where
        MySubWhere = ""
        DataGridView_goods.MultiSelect = False
        DataGridView_goods.Height = 420
        ' The box ends 9 below the grid (the grid starts below the search rows).
        GroupBox_goods.Height = DataGridView_goods.Bottom + 9

        GroupBox_goods.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        ' Centers the box in the form; the divisions give Doubles that are converted to Integer
        ' coordinates.
        GroupBox_goods.Location = New Point((Me.Size.Width - GroupBox_goods.Width) / 2, (Me.Size.Height - GroupBox_goods.Height) / 2)

        ' Equal minimum and maximum sizes keep the box fixed at 988 wide and the height set above
        ' while it stays anchored on all sides.
        GroupBox_goods.MaximumSize = New Size(988, GroupBox_goods.Height)
        GroupBox_goods.MinimumSize = New Size(988, GroupBox_goods.Height)

        main_win.MinimumSize = New Size(988, 700)

        'regain datagridview headertext(s)
        Dim TempDVC = New DataGridViewTextBoxColumn()
        TempDVC.CellTemplate = New DataGridViewTextBoxCell()
        TempDVC.HeaderText = _LANGDATA("HOUSE")
        DGVHeaderInfo("he_name") = TempDVC.HeaderText
        TempDVC.Width = 200
        TempDVC.name = "he_name"
        DataGridView_goods.Columns.Add(TempDVC)
        '
        TempDVC = New DataGridViewTextBoxColumn()
        TempDVC.CellTemplate = New DataGridViewTextBoxCell()
        TempDVC.HeaderText = _LANGDATA("GOODS") & "or" & _LANGDATA("CAT_MAIN")
        DGVHeaderInfo("io_str") = TempDVC.HeaderText
        TempDVC.name = "io_str"
        TempDVC.Width = 150
        DataGridView_goods.Columns.Add(TempDVC)
        '
        update_list(1, "")
        MyCloseDataGridViewSort(DataGridView_goods, "")
        DataGridView_goods.Columns("as_sn").Visible = False
        DataGridView_goods.Columns("he_sn").Visible = False
        DataGridView_goods.Columns("ct_sn").Visible = False
        DataGridView_goods.Columns("as_ps").Visible = False
        DataGridView_goods.Columns("ca_sn").Visible = False
        DataGridView_goods.Columns("as_type").Visible = False


        ' DisplayIndex 1 puts the customer column second, after the house column.
        DataGridView_goods.Columns("ct_name").DisplayIndex = 1
        DataGridView_goods.Columns("ct_name").HeaderText = _LANGDATA("CUST")
        DGVHeaderInfo("ct_name") = _LANGDATA("CUST")

        DataGridView_goods.Columns("as_money").HeaderText = _LANGDATA("AMOUNT0")
        DGVHeaderInfo("as_money") = _LANGDATA("AMOUNT0")
        DataGridView_goods.Columns("as_date").HeaderText = _LANGDATA("DATE")
        DGVHeaderInfo("as_date") = _LANGDATA("DATE")

        DataGridView_goods.Columns("as_money").Width = 70

        DataGridView_goods.Columns("as_date").Width = 500
        '
        'search condition

        Dim Sch_he_sn = 0
        Dim Sch_ct_name = 0

        Dim first
        '
        Me.Text = _LANGDATA("GOODS_MENU")
        Me.GroupBox_goods.Text = _LANGDATA("GOODS_MENU")
        Me.Button_up.Text = _LANGDATA("PREVPAGE")
        Me.Button_np.Text = _LANGDATA("NEXTPAGE")
        Me.Button_add.Text = _LANGDATA("ADD")
        Me.Button_mdi.Text = _LANGDATA("EDIT")
        Me.Button_sch.Text = _LANGDATA("SEARCH")
        SetComboBoxHouse(ComboBox_he_sn, Sch_he_sn, "set_spc")
        SetCust(ComboBox_ct_sn, Sch_ct_name, "set_spc")

        Dim _DataFromat = _MyConfig.get_config("DataFromat", "")
        DateTimePicker_sdate.CustomFormat = _DataFromat
        DateTimePicker_sdate.Format = DateTimePickerFormat.Custom
        DateTimePicker_edate.CustomFormat = _DataFromat
        DateTimePicker_edate.Format = DateTimePickerFormat.Custom
        SetComboBoxIO(ComboBox_i, "", 1, "set_spc", "")
        SetComboBoxIO(ComboBox_o, "", 0, "set_spc", "")
        Panel_S.Location = New Point(6, GroupBox_goods.Height + GroupBox_goods.Location.Y)
        Label_STil.text = _LANGDATA("AMOUNT") & ":"
        Label3.text = _LANGDATA("HOUSE")
        Label4.text = _LANGDATA("CUST")
        ' Puts the earliest as_date into the start picker, so the default search range begins at
        ' the first record; if the query returns Nothing the picker keeps its value.
        Dim First_date = "SELECT as_date FROM " & now_tab & " ORDER BY as_date LIMIT 0,1"
        first = objSQL.query_SQL(First_date, "one", MsgBoxResult.No)
        If Not (first Is Nothing) Then
            DateTimePicker_sdate.Text = first
        Else
        End If

    End Sub
    ''' <summary>
    ''' Counts matching rows, sums income and expense, works out the page count, clamps the page,
    ''' then binds one page of rows ordered newest as_sn first and refreshes the totals.
    ''' </summary>
    Public Function update_list(ByVal page, ByVal subWhere) As Object
        Dim now_n = list_PageRec
        Dim total_rec_str
        Dim total_rec
        Dim n As Integer
        Dim spage
        Dim sql 'sql

        'create new dataset
        Dim now_ds As New DataSet()

        Dim S_tab_and_lj
        Dim s_where
        Dim sum_all

        spage = " "
        sql = ""

        ' LEFT JOIN keeps rows with no matching customer; their ct_name is null.
        S_tab_and_lj = now_tab & " as a LEFT JOIN cust as b ON a.ct_sn=b.ct_sn"
        If subWhere = "" Then
            s_where = now_Where
        Else
            s_where = now_Where & subWhere
        End If
        sql = "SELECT count(*) as Amt  FROM " & S_tab_and_lj & s_where
        total_rec_str = objSQL.query_SQL(sql, "one", MsgBoxResult.No)
        'get total record

        now_Total_Rec = Val(total_rec_str)

        ' With no matches the sum queries are skipped and both totals are reset.
        If now_Total_Rec = 0 Then
            _NowSmoney = 0
            _NowOmoney = 0
        Else
            sql = "SELECT count(*) as Amt,SUM(as_money) as SMoney FROM " & S_tab_and_lj & s_where & " and as_type=1"
            sum_all = objSQL.query_SQL(sql, "all", MsgBoxResult.No)
            _NowSmoney = Val(sum_all(0)("SMoney"))
            ' When the income radio is checked, the expense total is forced to 0 without a query.
            If RadioButton_i.Checked = True Then
                _NowOmoney = 0
            Else
                sql = "SELECT SUM(as_money) FROM " & S_tab_and_lj & s_where & " and as_type=0"
                _NowOmoney = Val(objSQL.query_SQL(sql, "one", MsgBoxResult.No))
            End If

        End If

        ' Page count rounds up: 33 rows / 16 = 2.0625 gives 3 pages, 32 gives exactly 2, and 0
        ' gives 0, which is raised to 1.
        total_rec = now_Total_Rec / now_n
        If Int(total_rec) < total_rec Then
            now_Total_Page = Int(total_rec) + 1
        Else
            now_Total_Page = total_rec
            If now_Total_Page = 0 Then now_Total_Page = 1
        End If

        'get now page
        If Int(page) > 1 And page <= now_Total_Page Then
            spage = Int(page)
            n = (spage - 1) * now_n
        Else
            spage = 1
            n = 0
        End If
        now_Page = spage
        Label_page.text = _LANGDATA("PAGE1") & ": " & spage & " / " & now_Total_Page

        ' The offset is (page-1)*page size, so page 3 gives LIMIT 32,16.
        sql = "SELECT a.*,b.ct_name FROM " & S_tab_and_lj & s_where & " ORDER BY as_sn DESC " & " LIMIT " & n & "," & now_n
        now_Adapter = objSQL.query_SQL(sql, "Adapter", MsgBoxResult.No)
        ' A fresh DataSet on each call replaces the grid contents entirely.
        now_Adapter.Fill(now_ds, now_tab)

        DataGridView_goods.DataSource = now_ds.Tables(now_tab)
        ' Edit and export are hidden when there is nothing to act on.
        If now_Total_Rec = 0 Then
            Button_mdi.Visible = False
            Button1.Visible = False
        Else
            Button_mdi.Visible = True
            Button1.Visible = True
        End If

        UpdateMoney()
        Return True
    End Function
    ''' <summary>
    ''' Balance is income minus expense, floored at 0. For example, income 500 and expense 800 show
    ''' a balance of 0 while the two labels still show 500 and 800.
    ''' </summary>
    Function UpdateMoney() As Object
        Dim sMoney = _NowSmoney - _NowOmoney
        If sMoney < 0 Then sMoney = 0
        Label_Smoney.Text = sMoney
        Label_IMoney.text = _NowSmoney
        Label_OMoney.text = _NowOmoney
        Return ""
    End Function
    ''' <summary>
    ''' mdi_mode is set before the dialog opens. Add opens a new instance, while edit opens the
    ''' default Form_goods_mdi instance.
    ''' </summary>
    Private Sub Button_add_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_add.Click
        mdi_mode = "add"
        Dim newMDIChild As New Form_goods_mdi()
        newMDIChild.ShowDialog()
    End Sub
    Private Sub Button_mdi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_mdi.Click

        mdi_mode = "mdi"
        Form_goods_mdi.ShowDialog()
    End Sub
    ''' <summary>
    ''' Tmy_ChgPage gives the target page; update_list sends out-of-range results to page 1.
    ''' </summary>
    Private Sub Button_up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_up.Click
        update_list(Tmy_ChgPage("-", now_Page), MySubWhere)
    End Sub
    Private Sub Button_np_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_np.Click
        update_list(Tmy_ChgPage("+", now_Page), MySubWhere)
    End Sub
    ''' <summary>
    ''' For each bound row, puts the house name from _HeData into column 0 when he_sn &gt; 0, and
    ''' "type / category" into column 1. The category comes from _CaInData for as_type 1 or from
    ''' _CaOutData otherwise, so as_type 0 with ca_sn 5 shows IOdata(0) &amp; " / " &amp;
    ''' _CaOutData(5). A failed lookup shows "No Data".
    ''' </summary>
    Public Function my_DataBindingComplete(ByVal DGVobj) As Object
        Dim i
        Dim dgvRow
        Dim rows
        Dim rowv
        Dim DGV

        Dim tmpS_C_T
        Dim S_I
        Dim S_C
        Dim S_N
        rows = DGVobj.RowCount
        DGV = DGVobj.Rows
        For i = 0 To rows - 1
            rowv = CType(DGV(i).DataBoundItem, DataRowView)
            dgvRow = DGV(i)
            If Val(rowv("he_sn")) > 0 Then
                dgvRow.Cells(0).Value = _HeData(rowv("he_sn"))
            End If
            S_I = Val(rowv("as_type"))
            S_C = Val(rowv("ca_sn"))
            S_N = IOdata(S_I)
            Try
                If S_I = 1 Then tmpS_C_T = _CaInData(S_C) Else tmpS_C_T = _CaOutData(S_C)
            Catch ex As Exception
                tmpS_C_T = "No Data"
            End Try
            dgvRow.Cells(1).Value = S_N & " / " & tmpS_C_T
        Next
        Return ""
    End Function

    Private Sub DataGridView_goods_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DataGridView_goods.DataBindingComplete
        my_DataBindingComplete(sender)
    End Sub

    ''' <summary>
    ''' Picking from the income combo selects the income radio and resets the expense combo to its
    ''' first item; the Try ignores the error when that combo is empty.
    ''' </summary>
    Private Sub ComboBox_i_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_i.Click
        RadioButton_i.Checked = True
        Try
            ComboBox_o.SelectedIndex = 0
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ComboBox_i_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_i.SelectedIndexChanged

    End Sub

    Private Sub ComboBox_o_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_o.Click
        ' Mirror of ComboBox_i_Click for the expense side.
        RadioButton_o.Checked = True
        Try
            ComboBox_i.SelectedIndex = 0
        Catch ex As Exception

        End Try

    End Sub

    Private Sub ComboBox_o_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_o.SelectedIndexChanged

    End Sub

    Private Sub RadioButton_o_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_o.CheckedChanged

    End Sub

    Private Sub Button_sch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_sch.Click
        Set_SEARCH(0)
    End Sub

    ''' <summary>
    ''' Builds MySubWhere from the date range, which is always included, then house, customer and
    ''' category filters, and reloads from page 1. A house or customer value of 0 adds no filter. A
    ''' category value of 0 narrows by as_type only, and the all radio adds no type filter.
    ''' </summary>
    Private Function Set_SEARCH(ByVal mode) As Object
        Dim str_sch = ""
        Dim S_sdate
        Dim S_edate
        S_sdate = DateTimePicker_sdate.Text
        S_edate = DateTimePicker_edate.Text
        ' Dates go into the SQL as the pickers' text, in the custom format read from config in
        ' Load.
        MySubWhere = String.Format(" AND (as_date >= '{0}' and as_date <= '{1}' ) ", S_sdate, S_edate)

        If ComboBox_he_sn.Text.Trim <> "" Then
            Dim Menu_item As MyChkbItem = TryCast(ComboBox_he_sn.Items(ComboBox_he_sn.SelectedIndex), MyChkbItem)
            Dim ItemValue = Menu_item.value
            If ItemValue <> 0 Then
                str_sch = str_sch & " AND he_sn= " & ItemValue
            End If
        End If
        If ComboBox_ct_sn.Text.Trim <> "" Then
            Dim Menu_item As MyChkbItem = TryCast(ComboBox_ct_sn.Items(ComboBox_ct_sn.SelectedIndex), MyChkbItem)
            Dim ItemValue = Menu_item.value
            If ItemValue <> 0 Then
                ' ct_name's key is qualified as a.ct_sn because both joined tables have a ct_sn
                ' column.
                str_sch = str_sch & " AND a.ct_sn= " & ItemValue
            End If
        End If

        If RadioButton_i.Checked = True Then
            Dim Menu_item As MyChkbItem = TryCast(ComboBox_i.Items(ComboBox_i.SelectedIndex), MyChkbItem)
            Dim ItemValue = Menu_item.value
            If ItemValue <> 0 Then
                str_sch = str_sch & " AND ca_sn= " & ItemValue
            Else
                str_sch = str_sch & " AND as_type= " & 1
            End If
        ElseIf RadioButton_o.Checked = True Then
            Dim Menu_item As MyChkbItem = TryCast(ComboBox_o.Items(ComboBox_o.SelectedIndex), MyChkbItem)
            Dim ItemValue = Menu_item.value
            If ItemValue <> 0 Then
                str_sch = str_sch & " AND ca_sn= " & ItemValue
            Else
                str_sch = str_sch & " AND as_type= " & 0
            End If

        End If

        If str_sch <> "" Then
            MySubWhere = MySubWhere & str_sch
        End If
        update_list(1, MySubWhere)

        Return ""
    End Function

    ''' <summary>
    ''' Runs on both check and uncheck, and resets both category combos to their first items.
    ''' </summary>
    Private Sub RadioButton_all_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_all.CheckedChanged
        Try
            ComboBox_i.SelectedIndex = 0
            ComboBox_o.SelectedIndex = 0
        Catch ex As Exception

        End Try

    End Sub

    Private Sub DateTimePicker_edate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker_edate.ValueChanged

    End Sub
#Region "匯出，列印"
    ''' <summary>
    ''' Blocked with a message when _Beta is set. Otherwise it reloads page 1 with a huge page size
    ''' so the grid holds every matching row, exports the grid, then restores the page size and
    ''' reloads page 1. The button stays disabled meanwhile.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If _Beta Then
            MsgBox(_NO_PAYUSB_COMM_STR)
            Exit Sub
        End If
        Button1.Enabled = False
        Dim PP = list_PageRec
        list_PageRec = 999999
        update_list(1, MySubWhere)
        Dim ExPorVar As New Dictionary(Of String, Object)
        ExPorVar("PATH") = Application.StartupPath
        ExPorVar("PAGENAME") = "收支表"
        ExPorVar("DVOBJ") = DataGridView_goods
        ExPorVar("COL_TYPE") = New Dictionary(Of String, Object)
        ' Marks the column labelled 金額 (amount) as float for the export.
        ExPorVar("COL_TYPE")("金額") = "float"
        PelratecUtil.ExportExcel(ExPorVar)

        list_PageRec = PP
        update_list(1, MySubWhere)
        Button1.Enabled = True
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim NFClass As New Form_SELLREPORT_PRINT()
        NFClass.ShowDialog()
    End Sub
    Private Sub btn_export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If _Beta Then
            MsgBox(_NO_PAYUSB_COMM_STR)
            Exit Sub
        End If
        MsgBox("此功能尚未完成")
    End Sub
#End Region

#Region "toolTip"
    ''' <summary>
    ''' When _Beta is set, hovering over export shows why it is blocked, and leaving the button
    ''' hides the tip.
    ''' </summary>
    Private Sub Button1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.MouseHover
        If _Beta Then
            btn_exportTip.Show(_NO_PAYUSB_COMM_STR, CType(sender, IWin32Window))
        End If
    End Sub
    Private Sub Button1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.MouseLeave
        If _Beta Then
            btn_exportTip.Hide(CType(sender, IWin32Window))
        End If
    End Sub
#End Region
End Class
