''' <summary>
''' Shows the house table as a paged grid in a borderless, maximized MDI child form, with buttons to
''' page, add, edit and export. update_list is the hub: it counts rows under now_Where, derives the
''' page count, clamps the requested page and binds one LIMIT-ed page to the grid, keeping the page,
''' totals and adapter in public fields. The load handler must call it before setting up columns,
''' because the columns only exist once data is bound. Export briefly enlarges list_PageRec so a
''' single page holds every row, then restores it.
''' </summary>
Public Class Form_house
    '這是子視窗
    Public now_tab As String = "house" '記憶使用的 資料表名稱
    Public now_Adapter '記憶使用的Sql資料
    Public now_Total_Rec As Integer '記憶使用的總筆數
    Public now_Total_Page As Integer '記憶使用的總頁數
    Public now_Page As Integer '記憶目前顯示的頁
    Public now_Where As String = "" '記憶目前所使用的條件式
    Public mdi_mode As String = ""
    ''' <summary>
    ''' Rows per page; it also sizes the grid height at load, and export swaps it temporarily.
    ''' </summary>
    Public list_PageRec = 20
    Private btn_exportTip As New ToolTip '加提示

    Private Sub Form_house_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '設定不加邊框
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MdiParent = main_win
        Me.WindowState = FormWindowState.Maximized

        ' The condition starts with a space because it is appended straight after the table name.
        now_Where = " WHERE he_sn >0 "

        ' Leaves room for a header plus list_PageRec rows, e.g. row height 22 gives 22 * 21.5 - 10
        ' = 463.
        DataGridView_house.Height = (DataGridView_house.RowTemplate.Height * (list_PageRec + 1.5)) - 10

        ' The box ends 10 below the grid, as in the designer (the grid starts below the paging row).
        GroupBox_house.Height = DataGridView_house.Bottom + 10
        GroupBox_house.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        GroupBox_house.Width = 800
        DataGridView_house.Width = GroupBox_house.Width - 10

        ' Centers the box in the form.
        GroupBox_house.Location = New System.Drawing.Point((Me.Size.Width - GroupBox_house.Width) / 2, (Me.Size.Height - GroupBox_house.Height) / 2)

        '設定最大最小尺寸
        GroupBox_house.MaximumSize = New System.Drawing.Size(800, GroupBox_house.Height)
        GroupBox_house.MinimumSize = New System.Drawing.Size(800, GroupBox_house.Height)
        main_win.MinimumSize = New System.Drawing.Size(800, 503)


        Me.Text = _LANGDATA("HOUSE_MENU")
        GroupBox_house.Text = _LANGDATA("HOUSE_MENU")
        Button_up.Text = _LANGDATA("PREVPAGE")
        Button_np.Text = _LANGDATA("NEXTPAGE")
        Button_add.Text = _LANGDATA("ADD")
        Button_mdi.Text = _LANGDATA("EDIT")

        '讀取資料庫
        update_list(1)
        MyCloseDataGridViewSort(Me.DataGridView_house, "")
        ' These column settings must follow update_list, which binds the table that creates the
        ' columns.
        DataGridView_house.Columns("he_sn").Visible = False
        DataGridView_house.Columns("he_add_str").Visible = False
        DataGridView_house.Columns("he_add_str").HeaderText = _LANGDATA("ADDRESS")
        DataGridView_house.Columns("he_add_str").Width = 250
        DataGridView_house.Columns("he_appliance").Visible = False
        DataGridView_house.Columns("he_note").Visible = False
        DataGridView_house.Columns("ct_sn").Visible = False
        DataGridView_house.Columns("he_name").HeaderText = _LANGDATA("NAME0")
        DataGridView_house.Columns("he_add_a1").HeaderText = _LANGDATA("CITY")
        DataGridView_house.Columns("he_add_a2").HeaderText = _LANGDATA("AREA")
        DataGridView_house.Columns("he_foregift").HeaderText = _LANGDATA("FOREGIFT")
        DataGridView_house.Columns("he_pattern").HeaderText = _LANGDATA("HOUSE_PATTERN")
        DataGridView_house.Columns("he_letting").HeaderText = _LANGDATA("LETTING")
        DataGridView_house.Columns("he_idx").HeaderText = _LANGDATA("INDEX_RANK")

        DataGridView_house.Columns("he_name").Width = 120
        DataGridView_house.Columns("he_pattern").Width = 126

        Call SetCust("", "", "init")
    End Sub

    Public Function update_list(ByVal page)
        Dim pg, strtmp, tgNum '設定總共幾筆,總共幾頁,目前在第幾頁
        Dim dsTmp As New System.Data.DataSet
        Dim pageRec = list_PageRec, LimitS As Integer
        '總頁數
        ' now_Where is appended directly and must begin with a space; the count and the page query
        ' share it so totals match the rows shown.
        strtmp = "SELECT count(*) FROM " + now_tab + now_Where
        now_Total_Rec = objSQL.query_SQL(strtmp, "one", MsgBoxResult.No)

        ' Rounds up: 45 rows / 20 = 2.25 gives 3 pages, 40 gives 2, and 0 rows still gives 1 page.
        tgNum = now_Total_Rec / pageRec
        If Int(tgNum) < tgNum Then
            now_Total_Page = Int(tgNum) + 1
        Else
            now_Total_Page = tgNum : If now_Total_Page = 0 Then now_Total_Page = 1
        End If

        ' Page 0 or a page past the last falls back to 1; page 3 of 3 gives offset (3 - 1) * 20 =
        ' 40.
        If Int(page) > 1 And page <= now_Total_Page Then
            pg = Int(page)
            LimitS = (pg - 1) * pageRec
        Else
            pg = 1
            LimitS = 0
        End If
        now_Page = pg
        Label_page.Text = _LANGDATA("PAGE1") & ": " & pg & " / " & now_Total_Page

        ' Ordering by he_sn keeps the LIMIT offset,count slices stable between pages.
        strtmp = "SELECT * FROM " & now_tab & now_Where & " ORDER BY he_sn " & " LIMIT " & LimitS & "," & pageRec
        now_Adapter = objSQL.query_SQL(strtmp, "Adapter", MsgBoxResult.No)
        now_Adapter.Fill(dsTmp, now_tab)
        DataGridView_house.DataSource = dsTmp.Tables(now_tab)

        ' Editing is hidden when no rows match.
        If now_Total_Rec = 0 Then
            Button_mdi.Visible = False
        Else
            Button_mdi.Visible = True
        End If
        Return True
    End Function

    Private Sub Button_add_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_add.Click
        ' mdi_mode is set before the dialog opens.
        mdi_mode = "add"
        Dim tmp As New Form_house_mdi
        tmp.ShowDialog()

    End Sub

    Private Sub Button_mdi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_mdi.Click
        mdi_mode = "mdi"
        Form_house_mdi.ShowDialog()
    End Sub

    Private Sub Button_up_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_up.Click
        update_list(Tmy_ChgPage("-", now_Page))

    End Sub
    Private Sub Button_np_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_np.Click
        update_list(Tmy_ChgPage("+", now_Page))
    End Sub

    Private Sub btn_export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_export.Click
        If _Beta Then
            MsgBox(_NO_PAYUSB_COMM_STR)
        Else
            btn_export.Enabled = False

            ' Keeps the real page size and raises it so page 1 holds every row for the export.
            Dim pageRec = list_PageRec
            list_PageRec = 999999
            update_list(1)

            ' The address column is shown only while exporting, then hidden again.
            DataGridView_house.Columns("he_add_str").Visible = True
            Dim param As New Dictionary(Of String, Object)
            param("PATH") = Application.StartupPath
            param("PAGENAME") = "房屋資料"
            param("DVOBJ") = Me.DataGridView_house
            param("COL_TYPE") = New Dictionary(Of String, Object)
            param("COL_TYPE")("金額") = "float"
            PelratecUtil.ExportExcel(param)

            ' Restores the page size and returns to page 1, not to the page shown before export.
            list_PageRec = pageRec
            DataGridView_house.Columns("he_add_str").Visible = False
            update_list(1)

            btn_export.Enabled = True
        End If
    End Sub
    Private Sub btn_export_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_export.MouseHover
        ' The tooltip is shown only in the _Beta case, when export is replaced by a message.
        If _Beta Then
            btn_exportTip.Show(_NO_PAYUSB_COMM_STR, sender)
        End If
    End Sub
    Private Sub btn_export_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_export.MouseLeave
        If _Beta Then
            btn_exportTip.Hide(sender)
        End If
    End Sub

End Class
