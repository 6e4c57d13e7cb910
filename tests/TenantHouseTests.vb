Imports my_house
Imports my_house.My

''' <summary>Tenants (Form_cust, Form_cust_mdi) and houses (Form_house, Form_house_mdi).</summary>
<Collection("program")>
Public Class TenantHouseTests

    <Fact>
    Public Sub TenantIsAddedEditedAndDeletedAfterTheConfirm()
        LoggedIn()
        Menu("Menu_cust")
        Dim shown = WithDialog(Of Form_cust_mdi)(Sub() MyProject.Forms.Form_cust.Button_add.PerformClick(),
                                                  Sub(d)
                                                      ' The first save has an empty name and gives the
                                                      ' only message shown.
                                                      d.Button1_save.PerformClick()
                                                      d.TextBox_ct_name.Text = "Chen"
                                                      d.TextBox_ct_mob.Text = "0911222333"
                                                      ' Setting the city refills the district list, and
                                                      ' the district saved is the one the list then shows.
                                                      d.ComboBox_a1.Text = "新北市"
                                                      d.Button1_save.PerformClick()
                                                  End Sub)
        Assert.Equal({"請輸入名稱"}, shown)
        ' max(ct_sn) picks the newest row in case earlier runs left others with the same name.
        Dim sn = Sql("SELECT max(ct_sn) FROM cust WHERE ct_name='Chen'")
        ' The district list follows the city.
        Assert.Equal("新北市/板橋區", Sql("SELECT ct_add_a1 || '/' || ct_add_a2 FROM cust WHERE ct_sn=" & sn))

        ' The new row must be current before Button_mdi opens it for editing.
        SelectRow(Function() MyProject.Forms.Form_cust.DataGridView_cust, "ct_sn", sn)
        WithDialog(Of Form_cust_mdi)(Sub() MyProject.Forms.Form_cust.Button_mdi.PerformClick(),
                                     Sub(d)
                                         ' The edit form reloads the saved district.
                                         Assert.Equal("板橋區", d.ComboBox_a2.Text)
                                         d.TextBox_ct_mob.Text = "0944555666"
                                         d.Button1_save.PerformClick()
                                     End Sub)
        Assert.Equal("0944555666", Sql("SELECT ct_mob FROM cust WHERE ct_sn=" & sn))

        SelectRow(Function() MyProject.Forms.Form_cust.DataGridView_cust, "ct_sn", sn)
        shown = WithDialog(Of Form_cust_mdi)(Sub() MyProject.Forms.Form_cust.Button_mdi.PerformClick(),
                                             Sub(d)
                                                 ' The first delete is answered No, so the row stays;
                                                 ' Answer is then set to Yes and the second delete
                                                 ' removes it.
                                                 d.Button_del.PerformClick()
                                                 Answer = DialogResult.Yes
                                                 d.Button_del.PerformClick()
                                             End Sub, DialogResult.No)
        ' Each delete shows the confirm, so there are two messages.
        Assert.Equal(2, shown.Count)
        Assert.Contains("確認刪除嗎?", shown(0))
        Assert.Equal(0L, Sql("SELECT count(*) FROM cust WHERE ct_sn=" & sn))
    End Sub

    <Fact>
    Public Sub TenantListPagesTwentyRows()
        LoggedIn()
        ' 21 more rows make at least two pages of 20.
        For i = 1 To 21
            Sql("INSERT INTO cust (ct_name) VALUES ('page" & i & "')")
        Next
        Dim total = CInt(Sql("SELECT count(*) FROM cust"))
        Menu("Menu_cust")
        Run(Sub()
                Dim f = MyProject.Forms.Form_cust
                Assert.Equal(20, f.DataGridView_cust.Rows.Count)
                ' The box holds the whole grid, so the page's 20 rows are in view.
                Assert.InRange(f.DataGridView_cust.Bottom, 0, f.GroupBox_cust.DisplayRectangle.Bottom)
                ' Pages round up: with 21 rows in all, (21 + 19) \ 20 = 2, and the last page holds
                ' 21 - 20 = 1 row.
                Dim pages = (total + 19) \ 20
                Assert.Equal("頁數: 1 / " & pages, f.Label_page.Text)
                ' Going back from page 1 stays on page 1.
                f.Button_up.PerformClick()
                Assert.Equal(1, f.now_Page)
                For p = 2 To pages
                    f.Button_np.PerformClick()
                Next
                Assert.Equal("頁數: " & pages & " / " & pages, f.Label_page.Text)
                ' The last page holds the rows left after the full pages.
                Assert.Equal(total - 20 * (pages - 1), f.DataGridView_cust.Rows.Count)
                ' Past the last page the list goes back to page 1.
                f.Button_np.PerformClick()
                Assert.Equal(1, f.now_Page)
            End Sub)
        ' The paging rows are removed so that other tests count tenants unchanged.
        Sql("DELETE FROM cust WHERE ct_name LIKE 'page%'")
    End Sub

    <Fact>
    Public Sub HouseIsAddedWithItsTenantEditedAndDeleted()
        LoggedIn()
        Sql("INSERT INTO cust (ct_name) VALUES ('Lin')")
        ' The new tenant's sn is kept to compare with the house's ct_sn after saving.
        Dim tenant = Sql("SELECT max(ct_sn) FROM cust")
        Menu("Menu_house")
        Run(Sub() Assert.InRange(MyProject.Forms.Form_house.DataGridView_house.Bottom, 0, MyProject.Forms.Form_house.GroupBox_house.DisplayRectangle.Bottom))
        Dim shown = WithDialog(Of Form_house_mdi)(Sub() MyProject.Forms.Form_house.Button_add.PerformClick(),
                                                   Sub(d)
                                                       d.TextBox_he_name.Text = "House L"
                                                       ' Saving with no order number gives the message
                                                       ' asserted below.
                                                       d.Button1_save.PerformClick()
                                                       d.TextBox_he_idx.Text = "7"
                                                       d.TextBox_he_letting.Text = "15000"
                                                       ' The tenant is picked by its exact name in the
                                                       ' list.
                                                       d.ComboBox_ct_sn.SelectedIndex = d.ComboBox_ct_sn.FindStringExact("Lin")
                                                       d.Button1_save.PerformClick()
                                                   End Sub)
        Assert.Equal({"請輸入順序"}, shown)
        Dim sn = Sql("SELECT max(he_sn) FROM house WHERE he_name='House L'")
        Assert.Equal(tenant, Sql("SELECT ct_sn FROM house WHERE he_sn=" & sn))
        ' The address was never set, so the form's default city and district are saved with the
        ' rent.
        Assert.Equal("臺北市/中正區/15000", Sql("SELECT he_add_a1 || '/' || he_add_a2 || '/' || he_letting FROM house WHERE he_sn=" & sn))

        SelectRow(Function() MyProject.Forms.Form_house.DataGridView_house, "he_sn", sn)
        WithDialog(Of Form_house_mdi)(Sub() MyProject.Forms.Form_house.Button_mdi.PerformClick(),
                                      Sub(d)
                                          Assert.Equal("Lin", d.ComboBox_ct_sn.Text)
                                          d.TextBox_he_name.Text = "House L2"
                                          d.Button1_save.PerformClick()
                                      End Sub)
        Assert.Equal("House L2", Sql("SELECT he_name FROM house WHERE he_sn=" & sn))

        SelectRow(Function() MyProject.Forms.Form_house.DataGridView_house, "he_sn", sn)
        WithDialog(Of Form_house_mdi)(Sub() MyProject.Forms.Form_house.Button_mdi.PerformClick(),
                                      Sub(d) d.Button_del.PerformClick(), DialogResult.Yes)
        Assert.Equal(0L, Sql("SELECT count(*) FROM house WHERE he_sn=" & sn))
    End Sub

    <Fact>
    Public Sub ExportsAreTrialOnly()
        LoggedIn()
        Menu("Menu_cust")
        ' Export in each list only shows the _NO_PAYUSB_COMM_STR message.
        Assert.Equal({_NO_PAYUSB_COMM_STR}, Shown(Sub() MyProject.Forms.Form_cust.btn_export.PerformClick()))
        Menu("Menu_house")
        Assert.Equal({_NO_PAYUSB_COMM_STR}, Shown(Sub() MyProject.Forms.Form_house.btn_export.PerformClick()))
    End Sub

    ''' <summary>Makes the row whose key column holds sn the grid's current row.</summary>
    Private Sub SelectRow(ByVal grid As Func(Of DataGridView), ByVal key As String, ByVal sn As Object)
        Run(Sub()
                Dim g = grid()
                ' Rows are matched on the key's text, and First throws if no row has it; the cell
                ' made current is the matching _name column (ct_sn to ct_name, he_sn to he_name),
                ' a visible cell, which a DataGridView requires of its current cell.
                g.CurrentCell = g.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(key).Value.ToString() = sn.ToString()).Cells(key.Replace("_sn", "_name"))
            End Sub)
    End Sub
End Class
