' Shows the rows of the "cust" table one page at a time in a grid inside the main MDI window. Load
' sizes and centres the group box, sets the localized captions, then calls update_list, which
' counts the rows matching now_Where, works out the page count and binds one page. Paging buttons
' feed now_Page through Tmy_ChgPage back into update_list. Export raises list_PageRec so the grid
' holds every row while PelratecUtil.ExportExcel reads it, then restores page 1. Add and edit set
' mdi_mode before opening Form_cust_mdi as a modal dialog.
Imports JalneBex
Public Class Form_cust
    Public now_tab As String = "cust"
    Public now_Adapter
    Public now_Total_Rec As Integer
    Public now_Total_Page As Integer
    Public now_Page As Integer
    Public now_Where As String = ""
    Public mdi_mode As String = ""
    Public list_PageRec = 20
    Private btn_exportTip As New ToolTip

    Private Sub Form_cust_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
            Me.MdiParent = main_win
            Me.WindowState = FormWindowState.Maximized

            ' The filter begins with a space and its keyword so it can be appended straight after
            ' the table name in both queries; it matches every row whose ct_sn is positive.
            Me.now_Where = " WHERE ct_sn >0 "
            ' Fit the grid to one page of rows plus the header: 24 * (20 + 1.5) - 10 = 506, and
            ' the group box ends 9 below the grid, as in the designer (the grid starts below the paging row).
            Me.DataGridView_cust.Height = ((Me.DataGridView_cust.RowTemplate.Height * (Me.list_PageRec + 1.5)) - 10) : Me.GroupBox_cust.Height = Me.DataGridView_cust.Bottom + 9

            Me.GroupBox_cust.Anchor = (AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top)
            Me.GroupBox_cust.Width = 800
            Me.DataGridView_cust.Width = Me.GroupBox_cust.Width - 10
            ' Centres the box in the form, e.g. a 1000-wide form gives (1000 - 800) / 2 = 100 on
            ' the left; the Double results are rounded into the Point.
            Me.GroupBox_cust.Location = New Point(((Me.Size.Width - Me.GroupBox_cust.Width) / 2), ((Me.Size.Height - Me.GroupBox_cust.Height) / 2))
            ' Equal minimum and maximum sizes pin the box at 800 by its computed height, so the
            ' four-side anchor cannot stretch it.
            Me.GroupBox_cust.MaximumSize = New Size(800, Me.GroupBox_cust.Height)
            Me.GroupBox_cust.MinimumSize = New Size(800, Me.GroupBox_cust.Height)
            main_win.MinimumSize = New Size(800, 503)

            Me.Text = _LANGDATA("CUST_MENU")
            Me.GroupBox_cust.Text = _LANGDATA("CUST_MENU")
            Me.Button_up.Text = _LANGDATA("PREVPAGE")
            Me.Button_np.Text = _LANGDATA("NEXTPAGE")
            Me.Button_add.Text = _LANGDATA("ADD")
            Me.Button_mdi.Text = _LANGDATA("EDIT")
            ' Must run before the column settings below, because binding the data table is what
            ' creates the named grid columns.
            update_list(1)
            MyCloseDataGridViewSort(Me.DataGridView_cust, "")
            Me.DataGridView_cust.Columns("ct_sn").Visible = False
            Me.DataGridView_cust.Columns("ct_add_a1").Visible = False
            Me.DataGridView_cust.Columns("ct_add_a2").Visible = False
            Me.DataGridView_cust.Columns("ct_add_str").Visible = False
            Me.DataGridView_cust.Columns("ct_email").Visible = False
            Me.DataGridView_cust.Columns("ct_uid").Visible = False
            Me.DataGridView_cust.Columns("ct_ps").Visible = False
            Me.DataGridView_cust.Columns("ct_name").HeaderText = _LANGDATA("NAME0")
            Me.DataGridView_cust.Columns("ct_tel").HeaderText = _LANGDATA("TEL0")
            Me.DataGridView_cust.Columns("ct_bdate").HeaderText = _LANGDATA("BDATE")
            Me.DataGridView_cust.Columns("ct_mob").HeaderText = _LANGDATA("MOB")
            Me.DataGridView_cust.Columns("ct_name2").HeaderText = _LANGDATA("CONTACT_NAME")
            Me.DataGridView_cust.Columns("ct_tel2").HeaderText = _LANGDATA("CONTACT_TEL")
            Me.DataGridView_cust.Columns("ct_rel").HeaderText = _LANGDATA("CONTACT_REL")
            Me.DataGridView_cust.Columns("ct_name").Width = 120
            Me.DataGridView_cust.Columns("ct_tel").Width = 126
            Me.DataGridView_cust.Columns("ct_mob").Width = 90
            Me.DataGridView_cust.Columns("ct_tel2").Width = 110
        Catch ex As Exception
            PelratecUtil.myShowErr(ex)
        End Try
    End Sub

    Private Sub Fix_Location()

    End Sub

    ''' <summary>
    ''' Returns True after every load. Pages are the ceiling of rows over page size: 45 rows at 20
    ''' gives 2.25, so 3 pages; 40 rows gives 2; 0 rows is forced to 1 page.
    ''' </summary>
    Public Function update_list(page)
        Dim _PageRec As Object = Me.list_PageRec
        Dim temp_value
        Dim start_row As Integer
        Dim mySQL As Object
        Dim myds As New DataSet

        '改變下頁上頁總頁數
        mySQL = "SELECT count(*) FROM " + Me.now_tab + Me.now_Where
        Me.now_Total_Rec = objSQL.query_SQL(mySQL, "one", MsgBoxResult.No)
        temp_value = Me.now_Total_Rec / _PageRec
        If Int(temp_value) < temp_value Then
            Me.now_Total_Page = Int(temp_value) + 1
        Else
            Me.now_Total_Page = temp_value
            If Me.now_Total_Page = 0 Then Me.now_Total_Page = 1
        End If

        ' Any request below 2 or past the last page falls back to page 1, e.g. page 4 of 3 shows
        ' page 1; page 3 starts at row (3 - 1) * 20 = 40.
        If (Int(page) > 1 And page <= Me.now_Total_Page) Then
            temp_value = Int(page)
            start_row = ((temp_value - 1) * _PageRec)
        Else
            temp_value = 1
            start_row = 0
        End If
        Me.now_Page = temp_value
        Me.Label_page.Text = _LANGDATA("PAGE1") & ": " & temp_value & " / " & Me.now_Total_Page

        ' LIMIT takes the offset first, then the row count; ordering by ct_sn keeps the page
        ' boundaries stable between calls.
        mySQL = "SELECT * FROM " + Me.now_tab + Me.now_Where + " ORDER BY ct_sn " + " LIMIT " & start_row & "," & _PageRec
        Me.now_Adapter = objSQL.query_SQL(mySQL, "Adapter", MsgBoxResult.No)

        ' A fresh DataSet on each call, so the grid never keeps rows from an earlier page.
        Me.now_Adapter.Fill(myds, Me.now_tab)
        Me.DataGridView_cust.DataSource = myds.Tables(Me.now_tab)

        ' Edit is hidden whenever the filtered table has no rows.
        If Me.now_Total_Rec = 0 Then
            Me.Button_mdi.Visible = False
        Else
            Me.Button_mdi.Visible = True
        End If

        Return True
    End Function

    Private Sub Button_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_add.Click
        ' mdi_mode is already "add" while the modal dialog runs.
        Me.mdi_mode = "add"
        Dim f As New Form_cust_mdi
        f.ShowDialog()
    End Sub

    Private Sub Button_mdi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_mdi.Click
        Me.mdi_mode = "mdi"
        Form_cust_mdi.ShowDialog()
    End Sub

    Private Sub Button_up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_up.Click
        ' Whatever number comes back, update_list turns anything out of range into page 1.
        update_list(Tmy_ChgPage("-", Me.now_Page))
    End Sub

    Private Sub Button_np_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_np.Click
        update_list(Tmy_ChgPage("+", Me.now_Page))
    End Sub

    Private Sub btn_export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_export.Click
        ' With _Beta set, a message is shown instead of exporting.
        If _Beta Then
            MsgBox(_NO_PAYUSB_COMM_STR)
        Else
            ' Disabled so a second click cannot start another export while the full list loads.
            Me.btn_export.Enabled = False
            Dim orgPGREC = Me.list_PageRec
            ' A page size of 999999 puts the whole filtered table on page 1, so the grid handed to
            ' ExportExcel holds every row, not one page.
            Me.list_PageRec = 999999
            update_list(1)
            Dim inpDic As New Dictionary(Of String, Object)

            inpDic("PATH") = Application.StartupPath
            inpDic("PAGENAME") = "房客資料"
            inpDic("DVOBJ") = Me.DataGridView_cust
            ' Passed empty.
            Dim col_type As New Dictionary(Of String, Object)
            inpDic("COL_TYPE") = col_type
            PelratecUtil.ExportExcel(inpDic)
            ' Restores the page size and reloads, so after exporting the user is back on page 1,
            ' not the page shown before.
            Me.list_PageRec = orgPGREC
            update_list(1)
            Me.btn_export.Enabled = True
        End If
    End Sub

    Private Sub btn_export_MouseHover(sender As Object, e As System.EventArgs) Handles btn_export.MouseHover
        ' In beta the tooltip gives the same message the click would show.
        If _Beta Then btn_exportTip.Show(_NO_PAYUSB_COMM_STR, sender)
    End Sub

    Private Sub btn_export_MouseLeave(sender As Object, e As System.EventArgs) Handles btn_export.MouseLeave
        If _Beta Then btn_exportTip.Hide(sender)
    End Sub

End Class
