''' <summary>
''' Shows the rows of the table named in now_tab as a paged list in a grid, inside a fixed-size
''' group box, in a form maximized within main_win. Load sets the layout and captions, binds page 1
''' through update_list, then hides and sizes columns. update_list counts the rows, works out the
''' page count, clamps the requested page, fetches one page with LIMIT and rebinds the grid. The
''' previous and next buttons pass now_Page through Tmy_ChgPage back into update_list. The add and
''' edit buttons set mdi_mode and open Form_member_mdi as a dialog, unless _Beta is set.
''' </summary>
Public Class Form_member
    Public now_tab As String = "my_user"
    Public now_Adapter
    Public now_Total_Rec, now_Total_Page, now_Page As Integer
    ''' <summary>
    ''' Both queries put this text straight after the table name, so it must be either empty or
    ''' start with a space.
    ''' </summary>
    Public now_Where As String = ""
    Public mdi_mode As String = ""
    ''' <summary>
    ''' Rows per page; it sets both the grid height and the LIMIT row count.
    ''' </summary>
    Public list_PageRec = 10
    Private Sub Form_member_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.FormBorderStyle = FormBorderStyle.None
        Me.MdiParent = main_win
        Me.WindowState = FormWindowState.Maximized

        'set size
        DataGridView_member.Height = (DataGridView_member.RowTemplate.Height * (list_PageRec + 1.5)) - 10
        GroupBox_member.Height = DataGridView_member.Height + 60
        GroupBox_member.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        ' This centring uses the form size at load time; after that, only the anchors move the
        ' box.
        GroupBox_member.Location = New Point((Me.Size.Width - GroupBox_member.Width) / 2, (Me.Size.Height - GroupBox_member.Height) / 2)
        ' With equal minimum and maximum sizes, the anchors cannot resize the group box.
        GroupBox_member.MaximumSize = New Size(738, 443)
        GroupBox_member.MinimumSize = New Size(738, 443)
        main_win.MinimumSize = New Size(738, 443)

        Me.Text = _LANGDATA("MEMB_MENU")
        GroupBox_member.Text = _LANGDATA("MEMB_MENU")
        Button_up.Text = _LANGDATA("PREVPAGE")
        Button_np.Text = _LANGDATA("NEXTPAGE")
        Button_add.Text = _LANGDATA("ADD")
        Button_mdi.Text = _LANGDATA("EDIT")

        ' The columns exist only once the list is bound, so this call must come before the column
        ' setup below.
        Call update_list(1)

        MyCloseDataGridViewSort(DataGridView_member, "")

        ' These columns stay in the bound table and are only kept out of view.
        DataGridView_member.Columns("ur_sn").Visible = False
        DataGridView_member.Columns("ur_pwd").Visible = False
        DataGridView_member.Columns("ur_power").Visible = False
        DataGridView_member.Columns("ur_quit").Visible = False

        DataGridView_member.Columns("ur_id").HeaderText = _LANGDATA("ACCOUNTID")
        DataGridView_member.Columns("ur_name").HeaderText = _LANGDATA("NAME0")

        DataGridView_member.Columns("ur_id").Width = 100
        ' The name column takes the grid width less 144 pixels, 100 of which go to the id column.
        DataGridView_member.Columns("ur_name").Width = DataGridView_member.Width - 144

    End Sub

    Function update_list(ByVal page)

        Dim list_PageRec_ As Object = list_PageRec, TPage_Sql As Object = ""
        Dim List_DS As New DataSet, PMS_Res
        Dim Page_Now
        Dim Limit_Start As Integer

        TPage_Sql = "SELECT count(*) FROM " & now_tab & now_Where
        ' The count is kept in now_Total_Rec for the page count and for the edit-button check
        ' below.
        now_Total_Rec = objSQL.query_SQL(TPage_Sql, "one", MsgBoxResult.No)
        PMS_Res = now_Total_Rec / list_PageRec_
        ' The page count rounds up: 23 rows give 2.3, so 3 pages, and 20 rows give exactly 2. With
        ' no rows it is set to 1, so the label reads 1 / 1.
        If Int(PMS_Res) < PMS_Res Then
            now_Total_Page = Int(PMS_Res) + 1
        Else
            now_Total_Page = PMS_Res
            If now_Total_Page = 0 Then now_Total_Page = 1
        End If

        'get page
        If Int(page) > 1 And page <= now_Total_Page Then
            Page_Now = Int(page)
            Limit_Start = (Page_Now - 1) * list_PageRec_
        Else
            Page_Now = 1
            Limit_Start = 0
        End If
        now_Page = Page_Now
        Label_page.Text = _LANGDATA("PAGE1") & ": " & Page_Now & " / " & now_Total_Page


        ' Ordering by ur_sn keeps each LIMIT offset landing on the same rows between page changes.
        TPage_Sql = "SELECT * FROM " & now_tab & now_Where & " ORDER BY ur_sn " & " LIMIT " & Limit_Start & "," & list_PageRec_

        now_Adapter = objSQL.query_SQL(TPage_Sql, "Adapter", MsgBoxResult.No)

        ' The DataSet is new on every call, so each page replaces the grid's source rather than
        ' adding rows to it.
        Call now_Adapter.Fill(List_DS, now_tab)
        Me.DataGridView_member.DataSource = List_DS.Tables(now_tab)


        ' With no accounts there is nothing to edit, so the edit button is hidden.
        If now_Total_Rec = 0 Then
            Button_mdi.Visible = False
        Else
            Button_mdi.Visible = True
        End If

        Return True
    End Function

    Private Sub Button_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_add.Click
        mdi_mode = "add"
        If _Beta Then
            MsgBox(_NO_PAYUSB_COMM_STR)
            Exit Sub
        End If
        ' Each add opens a new instance, which is disposed when the dialog closes.
        Dim Form_member_mdi_ As New Form_member_mdi
        Form_member_mdi_.ShowDialog()
        Form_member_mdi_.Dispose()
    End Sub

    Private Sub Button_mdi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_mdi.Click
        If _Beta Then
            MsgBox(_NO_PAYUSB_COMM_STR)
            Exit Sub
        End If
        mdi_mode = "mdi"
        ' Editing reuses the default form instance rather than creating a new one.
        Form_member_mdi.ShowDialog()
    End Sub

    Private Sub Button_up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_up.Click
        ' A page number out of range is reset to page 1 inside update_list.
        Call update_list(Tmy_ChgPage("-", now_Page))
    End Sub

    Private Sub Button_np_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_np.Click
        Call update_list(Tmy_ChgPage("+", now_Page))
    End Sub

End Class
