''' <summary>
''' Exports the goods list currently shown on the goods form. On load it asks for a save path,
''' builds a two-dimensional string table, hands both to CreateExcel and then closes itself. The
''' fields copy the goods form's record total, where clause, sub-filter and table name when the
''' instance is created, so later changes on that form are not seen here. update_list fetches all
''' matching rows in one query and puts the grid header texts at second index zero.
''' </summary>
Public Class ToExcel
    Public now_Total_Rec = Form_goods.now_Total_Rec
    Public now_Where As String = Form_goods.now_Where
    Public MySubWhere = Form_goods.MySubWhere
    ''' <summary>
    ''' Set to the full record total so the LIMIT clause returns every matching row, not a single
    ''' page.
    ''' </summary>
    Public list_PageRec = now_Total_Rec
    Public now_tab = Form_goods.now_tab
    Private Sub ToExcel_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Dim infoObj As New SaveFileDialog
        ' The default name appends today's date as eight digits.
        infoObj.FileName = "my_house" & Format(Now(), "yyyyMMdd")
        infoObj.Filter = "Excel 活頁簿 |*.xls"
        If (infoObj.ShowDialog() = DialogResult.OK) Then
            Dim arr = update_list(1)
            CreateExcel(infoObj, arr)
            GC.Collect()
        End If
        ' Runs whether the dialog was confirmed or cancelled, so the form never stays open.
        Me.Close()
    End Sub
    Public Function CreateExcel(ByVal infoObj As SaveFileDialog, ByVal DataArray As Array)
        Return ""
    End Function
    Public Function update_list(ByVal page)
        Dim DgvHead = Form_goods.DGVHeaderInfo
        Dim SQL
        Dim row
        Dim rows

        Dim arrListSTR As String(,)
        SQL = now_tab & " as a LEFT JOIN cust as b ON a.ct_sn=b.ct_sn"
        Dim Where
        If MySubWhere = "" Then
            Where = now_Where
        Else
            Where = now_Where & MySubWhere
        End If

        Dim StartPage = 0
        SQL = "SELECT a.*,b.ct_name FROM " & SQL & Where & " ORDER BY as_sn " & " LIMIT " & StartPage & "," & list_PageRec

        Dim QRow = objSQL.query_sql(SQL, "all", MsgBoxResult.No)

        rows = QRow

        ' VB upper bounds are inclusive, so 3 headers and 5 rows give a 4 by 7 array: headers at
        ' 0, data rows at 1 to 5.
        ReDim arrListSTR(DgvHead.count, rows.count + 1)

        Dim idx, idx2

        '導入報表
        idx = 0
        For Each row In DgvHead
            arrListSTR(idx, 0) = row.value
            idx += 1
        Next


        idx = 1

        Dim tmpData
        Dim as_type
        Dim ca_sn
        Dim ca_name
        For Each row In rows
            tmpData = row.value
            as_type = tmpData("as_type")
            ca_sn = tmpData("ca_sn")
            ' Derived fields are added to the row so that header keys can name them like database
            ' columns.
            tmpData("he_name") = _HeData(tmpData("he_sn"))
            tmpData("io_str") = IOdata(as_type) & " / "
            ' An as_type of 1 is looked up in _CaInData and any other value in _CaOutData; a
            ' failed lookup yields "No Data".
            Try
                If as_type = 1 Then
                    ca_name = _CaInData(ca_sn)
                Else
                    ca_name = _CaOutData(ca_sn)
                End If
            Catch ex As Exception
                ca_name = "No Data"
            End Try
            tmpData("io_str") = tmpData("io_str") & ca_name
            idx2 = 0

            For Each row2 In DgvHead

                ' The header key picks the field, so columns follow the header order used for row
                ' zero.
                arrListSTR(idx2, idx) = tmpData(row2.key)
                idx2 += 1
            Next

            idx += 1
        Next
        Return arrListSTR
    End Function
End Class
