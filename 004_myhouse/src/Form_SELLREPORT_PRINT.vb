''' <summary>
''' Shows sales records joined with customer names in a read-only grid, one page at a time, and
''' prints or previews that view page by page. The table name and filter come from Form_goods. On
''' load, two fixed columns are added, update_list(1) binds the first page, and then the columns
''' that came from the query are hidden or relabelled. update_list counts the matching rows, works
''' out the page total and fetches one LIMIT window of rows. PrintPage draws the panels, then loads
''' the next page through update_list until now_Total_Page is reached.
''' </summary>
Public Class Form_SELLREPORT_PRINT
    Public PcountInfo As New Dictionary(Of String, _
        Object)
    ''' <summary>
    ''' These initializers read Form_goods once, when this form is created, so later changes made
    ''' there are not seen here.
    ''' </summary>
    Public now_tab = Form_goods.now_tab
    Public now_Adapter As Object
    Public now_Total_Rec As Integer
    Public now_Total_Page As Integer
    Public now_Page As Integer
    Public now_Where As String = Form_goods.now_Where
    Public mdi_mode As String = ""
    ''' <summary>
    ''' Sets the rows per page, used by both the page-count arithmetic and the LIMIT clause.
    ''' </summary>
    Public list_PageRec = 40
    Public NOW_ca_name = ""
    Public CaSn, C2Sn
    Public MySubWhere = Form_goods.MySubWhere
    ''' <summary>
    ''' This one document is shared by the setup, preview and print buttons, so page settings chosen
    ''' in setup carry over to them.
    ''' </summary>
    Private WithEvents PrintText As New Printing.PrintDocument

    Private Sub Form_SELLREPORT_PRINT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Header texts are recorded in this object under each column name, alongside the grid's
        ' own HeaderText.
        Dim DGVHeaderInfo As Object = Form_goods.DGVHeaderInfo

        Location = New Point(0, 0)
        Width = 800
        Height = 700


        Panel_center.Width = 600
        Panel_center.Height = 1000
        ' Centres the panel horizontally; with widths 800 and 600 the left edge lands at 100.
        Panel_center.Location = New Point((Me.Size.Width - Panel_center.Width) / 2, Panel_center.Location.Y)
        DataGridView_list.Width = Panel_center.Width - 6
        DataGridView_list.Height = Panel_center.Height - 10

        '開始設定title
        Label_title.Text = _LANGDATA("GOODS_MENU")

        '載入欄位定義
        Dim columnTitle As Object
        '建立編號
        columnTitle = New DataGridViewTextBoxColumn
        columnTitle.CellTemplate = New DataGridViewTextBoxCell
        columnTitle.HeaderText = _LANGDATA("HOUSE")
        DGVHeaderInfo.Item("he_name") = columnTitle.HeaderText
        columnTitle.Width = 200
        columnTitle.name = "he_name"
        DataGridView_list.Columns.Add(columnTitle)

        '顯示資料內容
        columnTitle = New DataGridViewTextBoxColumn
        columnTitle.CellTemplate = New DataGridViewTextBoxCell
        columnTitle.HeaderText = _LANGDATA("GOODS") & " / " & _LANGDATA("CAT_MAIN")
        DGVHeaderInfo.Item("io_str") = columnTitle.HeaderText
        columnTitle.name = "io_str"
        columnTitle.Width = 150
        DataGridView_list.Columns.Add(columnTitle)

        ' This must run before the lines below, because as_sn, ct_name and the other columns exist
        ' only once the query result is bound.
        update_list(1) '更新列表

        '====================
        DataGridView_list.Columns("as_sn").Visible = False
        DataGridView_list.Columns("he_sn").Visible = False
        DataGridView_list.Columns("ct_sn").Visible = False
        DataGridView_list.Columns("as_ps").Visible = False
        DataGridView_list.Columns("ca_sn").Visible = False
        DataGridView_list.Columns("as_type").Visible = False
        DataGridView_list.Columns("ct_name").DisplayIndex = 1
        DataGridView_list.Columns("ct_name").HeaderText = _LANGDATA("CUST")
        DGVHeaderInfo.Item("ct_name") = _LANGDATA("CUST")

        DataGridView_list.Columns("as_money").HeaderText = _LANGDATA("AMOUNT0")
        DGVHeaderInfo.Item("as_money") = _LANGDATA("AMOUNT0")
        DataGridView_list.Columns("as_date").HeaderText = _LANGDATA("DATE")
        DGVHeaderInfo.Item("as_date") = _LANGDATA("DATE")

        '===================================
        '給定寬度
        DataGridView_list.Columns("as_money").Width = 70
        '=============================================
        DataGridView_list.EnableHeadersVisualStyles = False
        DataGridView_list.ReadOnly = True

        DataGridView_list.RowHeadersVisible = False
        DataGridView_list.ColumnHeadersDefaultCellStyle.BackColor = Color.White
        ' This local variable shadows the field of the same name, so only this dictionary reaches
        ' MyCloseDataGridViewSort.
        Dim PcountInfo As New Dictionary(Of String, _
        Object)
        PcountInfo("MyBackColor") = Nothing
        MyCloseDataGridViewSort(DataGridView_list, PcountInfo)

        Button_set.Text = _LANGDATA("PRINTSET")
        Button_preview.Text = _LANGDATA("PRINTPREVIEW")
        Button_print.Text = _LANGDATA("PRINTGO")
        Button4.Text = _LANGDATA("CLOSE")

    End Sub

    'when page loading, you run this function and pass pageN
    'in order to show record in datagridview
    Function update_list(ByVal page)
        Dim i_page As Object
        Dim PageRec As Object = list_PageRec
        Dim my_sql, Total_Page, my_where As Object
        Dim mystart As Integer
        Dim data As New DataSet
        Dim tab As Object = ""
        tab = now_tab & " as a LEFT JOIN cust as b ON a.ct_sn=b.ct_sn"


        ' The filters are pasted straight after the table text, so each non-empty part must begin
        ' with a space and its own keyword or operator.
        If (MySubWhere = "") Then
            my_where = now_Where
        Else
            my_where = now_Where & MySubWhere
        End If
        '取得記錄筆數
        my_sql = "SELECT count(*) FROM " & tab & my_where

        now_Total_Rec = CInt(objSQL.query_sql(my_sql, "one", MsgBoxResult.No))

        '記錄筆數處理
        Total_Page = now_Total_Rec / PageRec '可以分成幾頁(有條件)
        If Int(Total_Page) < Total_Page Then
            '所有資料有幾頁
            now_Total_Page = Int(Total_Page) + 1
        Else
            now_Total_Page = Total_Page
            If now_Total_Page = 0 Then now_Total_Page = 1
        End If
        '========================

        If (Int(page) > 1) And (page <= now_Total_Page) Then
            i_page = Int(page)

            mystart = (i_page - 1) * PageRec
        Else
            i_page = 1
            mystart = 0

        End If
        now_Page = i_page

        ''===================================================
        my_sql = "SELECT a.*,b.ct_name FROM " & tab & my_where & " ORDER BY as_sn " & " LIMIT " & mystart & "," & PageRec
        now_Adapter = objSQL.query_sql(my_sql, "Adapter", MsgBoxResult.No)
        ' A fresh DataSet is filled on each call, so the grid never mixes rows from two pages.
        now_Adapter.Fill(data, now_tab)
        DataGridView_list.DataSource = data.Tables.Item(now_tab)

        DataGridView_list.ClearSelection()
        ' After binding, the shared post-binding and money-total routines on Form_goods are run
        ' against this grid.
        Form_goods.my_DataBindingComplete(DataGridView_list)

        Form_goods.UpdateMoney()
        Return True
    End Function

    Private Sub PrintText_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintText.PrintPage
        ' Static keeps the page counter across PrintPage calls and across jobs; it is reset to 1
        ' on the last page so the next job starts from the beginning.
        Static pagenow = 1
        '-- 列印分頁 ---

        '取得印表機預設頁面設定
        Dim pageSettings As Printing.PageSettings = PrintText.DefaultPageSettings
        '取得列印範圍高度
        Dim rawPageHeight As Integer = _
        pageSettings.PaperSize.Height - pageSettings.Margins.Top - pageSettings.Margins.Bottom
        '取得列印範圍寬度
        Dim rawPageWidth As Integer = _
        pageSettings.PaperSize.Width - pageSettings.Margins.Left - pageSettings.Margins.Right
        '取得起始(左上角)座標
        Dim marginX As Integer = pageSettings.Margins.Left
        Dim marginY As Integer = pageSettings.Margins.Top
        pageSettings = Nothing
        '判斷是否為橫印
        If PrintText.DefaultPageSettings.Landscape Then
            Dim tmp As Integer = rawPageHeight
            rawPageHeight = rawPageWidth
            rawPageWidth = tmp
        End If

        ' The grid sits inside Panel_center, so whichever page update_list last bound is what gets
        ' drawn.
        MyDraw(Panel_top, e)
        MyDraw(Panel_center, e)

        '頁碼判斷
        If pagenow >= now_Total_Page Then
            e.HasMorePages = False
            pagenow = 1
        Else
            '印完就增加頁號
            e.HasMorePages = True
            pagenow = pagenow + 1
            update_list(pagenow)

        End If

        '-- 列印完成 ---
    End Sub


    '結束本視窗
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    '印表機設定視窗
    Private Sub Button_set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_set.Click
        Dim pset As New PageSetupDialog
        With pset
            .Document = PrintText '指定已設定好的文件
            .PageSettings = PrintText.DefaultPageSettings '顯示印表機目前頁面設定
        End With
        ' Settings are copied back only on OK; cancelling keeps the previous ones.
        If pset.ShowDialog = Windows.Forms.DialogResult.OK Then '開啟頁面設定視窗
            PrintText.DefaultPageSettings = pset.PageSettings '將使用者所選頁面設定覆蓋印表機目前頁面設定
        End If
    End Sub

    '列印預覽
    Private Sub Button_preview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_preview.Click
        Dim viewer As New PrintPreviewDialog

        Try
            viewer.Document = PrintText
            viewer.ShowDialog()
            ' Paging through the preview leaves the grid on the last page, so page 1 is reloaded
            ' for the screen.
            update_list(1)
        Catch ex As Exception
            MessageBox.Show("有錯誤發生!無法預覽!")
        End Try
    End Sub

    Private Sub Button_print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_print.Click
        Dim ptr As New PrintDialog '宣告列印對話盒
        ptr.Document = PrintText
        If ptr.ShowDialog = Windows.Forms.DialogResult.OK Then
            '若使用者按下列印，將設定好的內容送到印表機
            PrintText.PrintController = New Printing.StandardPrintController '預覽留下的控制器會再印成預覽
            PrintText.Print()
            ' Printing also leaves the grid on the last page, so it is rebound to page 1.
            update_list(1)
        End If

    End Sub

End Class
