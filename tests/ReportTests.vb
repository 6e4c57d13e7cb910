Imports my_house
Imports my_house.My

''' <summary>The book's printed report (Form_SELLREPORT_PRINT) on the CUPS PDF printer.</summary>
<Collection("program")>
Public Class ReportTests

    <Fact>
    Public Sub ReportOfTheSearchIsSetUpPreviewedAndPrintedFortyEntriesAPage()
        LoggedIn()
        ' The table is emptied so that the search finds exactly the rows inserted below.
        Sql("DELETE FROM accounts")
        For i = 1 To 45
            Sql("INSERT INTO accounts (as_type, ca_sn, as_date, as_money) VALUES (1, 1, '2026-06-01', " & i & ")")
        Next
        ' This row is a year earlier and falls outside the search date, so the search returns 45
        ' entries, not 46.
        Sql("INSERT INTO accounts (as_type, ca_sn, as_date, as_money) VALUES (1, 1, '2025-06-01', 1000)")
        ' Form_goods is closed so that the menu opens a fresh one with the new rows.
        Run(Sub() MyProject.Forms.Form_goods.Close())
        Menu("Menu_goods_list")
        Run(Sub()
                Dim f = MyProject.Forms.Form_goods
                f.DateTimePicker_sdate.Value = #6/1/2026#
                f.DateTimePicker_edate.Value = #6/1/2026#
                f.Button_sch.PerformClick()
            End Sub)
        ' $HOME/PDF is where the CUPS PDF printer writes; the files present before are kept so the
        ' new one can be found.
        Dim pdfs = IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
        Dim before = If(IO.Directory.Exists(pdfs), IO.Directory.GetFiles(pdfs, "*.pdf"), New String() {})
        Dim shown = WithDialog(Of Form_SELLREPORT_PRINT)(Sub() MyProject.Forms.Form_goods.Button2.PerformClick(),
                                                          Sub(d)
                                                              ' The search's 45 entries: 40 on the first page.
                                                              Assert.Equal(2, d.now_Total_Page)
                                                              ' 45 entries at 40 a page give 2 pages, 40 rows now
                                                              ' and 5 on the second.
                                                              Assert.Equal(40, d.DataGridView_list.Rows.Count)
                                                              d.Button_set.PerformClick()
                                                              d.Button_preview.PerformClick()
                                                              d.Button_print.PerformClick()
                                                              d.Button4.PerformClick()
                                                          End Sub)
        ' The set, preview, print and close steps yield three messages, and none may be the
        ' preview error text.
        Assert.Equal(3, shown.Count)
        Assert.DoesNotContain("有錯誤發生!無法預覽!", shown)
        ' CUPS writes the PDF a little later.
        Dim printed As String = Nothing
        ' Polls up to 100 times at 300 ms, about 30 seconds, until a new PDF with content exists.
        For i = 1 To 100
            printed = If(IO.Directory.Exists(pdfs), IO.Directory.GetFiles(pdfs, "*.pdf").Except(before).FirstOrDefault(), Nothing)
            If printed IsNot Nothing AndAlso New IO.FileInfo(printed).Length > 0 Then Exit For
            Threading.Thread.Sleep(300)
        Next
        Assert.NotNull(printed)
        ' A further second lets the file finish writing before it is read.
        Threading.Thread.Sleep(1000)
        Dim pdf = Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(printed))
        ' The first /Count in the PDF is the page tree's total, which must be 2.
        Assert.Equal("/Count 2", Text.RegularExpressions.Regex.Match(pdf, "/Count \d+").Value)
        ' Each page carries the drawn title and list, not a blank sheet.
        Assert.True(Text.RegularExpressions.Regex.Matches(pdf, "/Subtype\s*/Image").Count >= 3)
    End Sub
End Class
