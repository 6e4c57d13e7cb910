' Shows one table's category rows in fixed-size pages in a grid, with previous/next paging and
' buttons that open Form_gcm_mdi to add or edit. update_list counts the rows, works out the page
' count, fetches one page ordered by ca_idx and binds it. Binding then fires DataBindingComplete,
' which rewrites each row's first cell from ca_io through IOdata. now_Page, now_Total_Page,
' NOW_ca_sn and mdi_mode are public fields shared across the handlers. mdi_mode is set before each
' dialog opens.
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.SQLite


Public Class Form_goods_cat_main
    Private Sub Form_goods_cat_main_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.FormBorderStyle = FormBorderStyle.None
        Me.MdiParent = main_win
        Me.WindowState = FormWindowState.Maximized

        ' Sizes the grid for list_PageRec rows plus header room, e.g. row height 22 and 24 rows
        ' give 22 * 25.5 - 10 = 551.
        DataGridView_gcm.Height = (DataGridView_gcm.RowTemplate.Height * (list_PageRec + 1.5)) - 10
        GroupBox_gcm.Height = DataGridView_gcm.Height + 60
        GroupBox_gcm.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        GroupBox_gcm.Location = New System.Drawing.Point((Me.Size.Width - GroupBox_gcm.Width) / 2, (Me.Size.Height - GroupBox_gcm.Height) / 2)

        ' Data is bound before the columns are set up, because the grid's columns only exist once
        ' a DataTable is bound.
        update_list(1)
        DataGridView_gcm.Columns("ca_sn").Visible = False
        DataGridView_gcm.Columns("ca_io").Visible = False
        DataGridView_gcm.Columns("ca_idx").HeaderText = _LANGDATA("RANK0")
        DataGridView_gcm.Columns("ca_io_str").HeaderText = _LANGDATA("GOODS")

        DataGridView_gcm.Columns("ca_idx").DisplayIndex = 1
        DataGridView_gcm.Columns("ca_io_str").Width = 50
        DataGridView_gcm.Columns("ca_idx").Width = 50
        DataGridView_gcm.Columns("ca_name").HeaderText = name_str
        ' The name column takes the width left after grid columns 0 and 1, plus 6.
        DataGridView_gcm.Columns("ca_name").Width = DataGridView_gcm.Width - DataGridView_gcm.Columns(0).Width - DataGridView_gcm.Columns(1).Width + 6

        Me.Text = _LANGDATA("GOODS_CAT_MENU")

        MyCloseDataGridViewSort(Me.DataGridView_gcm, "")

         GroupBox_gcm.Text = _LANGDATA("GOODS") & _LANGDATA("CAT_MAIN")
         Button_up.Text = _LANGDATA("PREVPAGE")
         Button_np.Text = _LANGDATA("NEXTPAGE")
         Button_add.Text = _LANGDATA("ADD")
         Button_mdi.Text = _LANGDATA("EDIT")
    End Sub
    Public now_tab As String = "goods_cat_main"
    Public now_tab2 As String = "goods_cat_2"
    Public now_Adapter
    Public now_Adapter2
    Public now_Total_Rec As Integer
    Public now_Total_Rec2 As Integer
    Public now_Total_Page As Integer
    Public now_Total_Page2 As Integer
    Public now_Page As Integer
    Public now_Page2 As Integer
    Public now_Where As String = ""
    Public mdi_mode As String = ""
    Public mdi_mode2 As String = ""
    Public list_PageRec = 24
    Public NOW_ca_sn = 0
    Public NOW_ca_name = ""
    Public name_str = _LANGDATA("NAME0")
    ''' <summary>
    ''' Any page outside 2..total pages falls back to page 1. The first row of the page becomes the
    ''' default selection.
    ''' </summary>
    Public Function update_list(ByVal page)
        Dim PageRec = list_PageRec
        Dim temp_ds As New DataSet
        Dim temp_sql As Object = ""
        ' now_Where is appended directly after the table name, so any filter must carry its own
        ' leading space and WHERE.
        temp_sql = "SELECT count(*) FROM " & now_tab & now_Where
        now_Total_Rec = objSQL.query_SQL(temp_sql, "one", MsgBoxResult.No)
        ' Rounds the page count up, e.g. 50 rows / 24 = 2.08 gives 3 pages. 48 gives 2, and 0 rows
        ' still gives 1 page.
        Dim temp_NumPage = now_Total_Rec / PageRec
        If Int(temp_NumPage) < temp_NumPage Then
            now_Total_Page = Int(temp_NumPage) + 1
        Else
            now_Total_Page = temp_NumPage
            If now_Total_Page = 0 Then
                now_Total_Page = 1
            End If
        End If
        Dim record1
        Dim record_start As Integer
        If Int(page) > 1 And page <= now_Total_Page Then
            record1 = Int(page)
            record_start = (record1 - 1) * PageRec
        Else
            record1 = 1
            record_start = 0
        End If
        now_Page = record1
        Me.Label_page.Text = _LANGDATA("PAGE1") & ": " & record1 & " / " & now_Total_Page

        ' SQLite LIMIT offset,count, e.g. page 2 gives LIMIT 24,24. Ordering by ca_idx keeps page
        ' contents stable between calls.
        temp_sql = "SELECT * FROM " & now_tab & now_Where & " ORDER BY ca_idx " & " LIMIT " & record_start & "," & PageRec
        now_Adapter = objSQL.query_SQL(temp_sql, "Adapter", MsgBoxResult.No)
        now_Adapter.Fill(temp_ds, now_tab)
        DataGridView_gcm.DataSource = temp_ds.Tables(now_tab)
        ' With no rows there is nothing to edit, so the edit button is hidden and the selection is
        ' cleared to 0.
        If now_Total_Rec = 0 Then
            Button_mdi.Visible = False
            NOW_ca_sn = 0
        Else
            Button_mdi.Visible = True
            NOW_ca_sn = DataGridView_gcm.DataSource.Rows(0)("ca_sn")
            NOW_ca_name = DataGridView_gcm.DataSource.Rows(0)("ca_name")
        End If
        Return True
    End Function
    ''' <summary>
    ''' Runs after every bind and replaces the first cell of each displayed row with IOdata applied
    ''' to that row's hidden ca_io value.
    ''' </summary>
    Public Function my_DataBindingComplete(ByVal DGVobj)
        Dim list_count = DGVobj.RowCount
        Dim list_rows = DGVobj.Rows
        Dim dr As DataRowView
        For i = 0 To list_count - 1
            dr = list_rows(i).DataBoundItem
            Dim tr As DataGridViewRow = list_rows(i)
            tr.Cells(0).Value = IOdata(dr.Item("ca_io"))
        Next
        Return ""
    End Function
    Private Sub Button_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_add.Click
        ' When _Beta is set, a message is shown and no dialog opens.
        If _Beta Then
            MsgBox(_NO_PAYUSB_COMM_STR)
            Exit Sub
        End If


        mdi_mode = "add"

        Dim Form_gcm_mdi As New Form_gcm_mdi
        Form_gcm_mdi.ShowDialog()
        Form_gcm_mdi.Dispose()
    End Sub


    Private Sub Button_mdi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_mdi.Click
        If _Beta Then
            MsgBox(_NO_PAYUSB_COMM_STR)
            Exit Sub
        End If
        mdi_mode = "mdi"

        Form_gcm_mdi.ShowDialog()
    End Sub

    Private Sub Button_up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_up.Click
        ' Whatever page Tmy_ChgPage returns, update_list resets any value outside 2..total pages
        ' to 1.
        update_list(Tmy_ChgPage("-", now_Page))
    End Sub

    Private Sub Button_np_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_np.Click
        update_list(Tmy_ChgPage("+", now_Page))
    End Sub

    Private Sub DataGridView_gcm_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView_gcm.CellClick
        If DataGridView_gcm.CurrentRow Is Nothing Then Exit Sub '空表時沒有目前列
        Dim row_idx As Object = DataGridView_gcm.CurrentRow.Index
        ' The grid's row index is used directly as an index into the DataTable rows. This relies
        ' on the displayed order matching the table order.
        Dim now_row As Object = DataGridView_gcm.DataSource.Rows(row_idx)
        NOW_ca_sn = CInt(now_row("ca_sn"))
    End Sub

    Private Sub DataGridView_gcm_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DataGridView_gcm.DataBindingComplete
        my_DataBindingComplete(sender)
    End Sub

End Class
