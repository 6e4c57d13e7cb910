Imports my_house
Imports my_house.My

''' <summary>The income/expense book (Form_goods, Form_goods_mdi), categories and staff lists.</summary>
<Collection("program")>
Public Class BookTests

    ''' <summary>An empty book with one house (House B) and one tenant (Ho).</summary>
    Private Sub FreshBook()
        LoggedIn()
        ' Each call empties the book but adds another Ho and another House B; the pickers below
        ' find them by exact name.
        Sql("DELETE FROM accounts")
        Sql("INSERT INTO cust (ct_name) VALUES ('Ho')")
        Sql("INSERT INTO house (he_idx, he_name) VALUES ('1', 'House B')")
        ' Closing Form_goods lets the menu open a new instance whose list shows the rows just
        ' written.
        Run(Sub() MyProject.Forms.Form_goods.Close())
        Menu("Menu_goods_list")
    End Sub

    Private Function Book() As Form_goods
        ' This is the form's default instance, the same one the menu opens.
        Return MyProject.Forms.Form_goods
    End Function

    <Fact>
    Public Sub EntriesAreAddedEditedAndDeletedAndTheTotalsFollow()
        FreshBook()
        Dim shown = WithDialog(Of Form_goods_mdi)(Sub() Book().Button_add.PerformClick(),
                                                   Sub(d)
                                                       ' The first save, made before anything is entered,
                                                       ' must show only the amount prompt; the second, with
                                                       ' house, tenant and 1500 filled in, shows nothing.
                                                       d.Button1_save.PerformClick()
                                                       d.ComboBox_he_sn.SelectedIndex = d.ComboBox_he_sn.FindStringExact("House B")
                                                       d.ComboBox_ct_sn.SelectedIndex = d.ComboBox_ct_sn.FindStringExact("Ho")
                                                       d.TextBox_as_money.Text = "1500"
                                                       d.Button1_save.PerformClick()
                                                   End Sub)
        Assert.Equal({"請輸入 金額"}, shown)
        WithDialog(Of Form_goods_mdi)(Sub() Book().Button_add.PerformClick(),
                                      Sub(d)
                                          ' An expense of 2000 with no house or tenant chosen.
                                          d.RadioButton_o.Checked = True
                                          d.TextBox_as_money.Text = "2000"
                                          d.Button1_save.PerformClick()
                                      End Sub)
        Run(Sub()
                ' Income 1500, expense 2000: the balance is held at 0.
                Assert.Equal({"1500", "2000", "0"}, {Book().Label_IMoney.Text, Book().Label_OMoney.Text, Book().Label_Smoney.Text})
                Dim g = Book().DataGridView_goods
                ' Both entries took the first category of their kind, in the order the category
                ' screen lists them, and the expense, entered second, is listed first.
                Assert.Equal("支出 / 水電費", g.Rows(0).Cells("io_str").Value)
                Assert.Equal("收入 / 租金", g.Rows(1).Cells("io_str").Value)
                Assert.Equal("House B", g.Rows(1).Cells("he_name").Value)
                Assert.Equal("Ho", g.Rows(1).Cells("ct_name").Value)
                ' Selecting the expense row makes Button_mdi open that entry for editing.
                g.CurrentCell = g.Rows(0).Cells("as_date")
            End Sub)
        WithDialog(Of Form_goods_mdi)(Sub() Book().Button_mdi.PerformClick(),
                                      Sub(d)
                                          ' The edit dialog opens on the entry's kind.
                                          Assert.True(d.RadioButton_o.Checked)
                                          d.TextBox_as_money.Text = "500"
                                          d.Button1_save.PerformClick()
                                      End Sub)
        ' The expense is now 500, so 1500 minus 500 leaves a balance of 1000.
        Run(Sub() Assert.Equal({"1500", "500", "1000"}, {Book().Label_IMoney.Text, Book().Label_OMoney.Text, Book().Label_Smoney.Text}))
        Run(Sub() Book().DataGridView_goods.CurrentCell = Book().DataGridView_goods.Rows(0).Cells("as_date"))
        ' DialogResult.Yes answers the delete confirmation.
        WithDialog(Of Form_goods_mdi)(Sub() Book().Button_mdi.PerformClick(), Sub(d) d.Button_del.PerformClick(), DialogResult.Yes)
        ' Only the income entry is left; count(*) comes back as a Long.
        Assert.Equal(1L, Sql("SELECT count(*) FROM accounts"))
        Run(Sub() Assert.Equal({"1500", "0", "1500"}, {Book().Label_IMoney.Text, Book().Label_OMoney.Text, Book().Label_Smoney.Text}))
    End Sub

    <Fact>
    Public Sub SearchFiltersByDatesHouseTenantAndIncomeOrExpense()
        FreshBook()
        ' The sn values of the house and tenant that FreshBook just added.
        Dim house = Sql("SELECT max(he_sn) FROM house"), tenant = Sql("SELECT max(ct_sn) FROM cust")
        ' Four entries: income 100 with house and tenant in January, income 200 with neither in
        ' February, expense 40 with the house in March, and expense 8 with the tenant in April, in
        ' categories 1 to 4.
        Sql("INSERT INTO accounts (he_sn, as_type, ca_sn, ct_sn, as_date, as_money) VALUES " &
            "(" & house & ", 1, 1, " & tenant & ", '2026-01-10', 100), (0, 1, 2, 0, '2026-02-10', 200), " &
            "(" & house & ", 0, 3, 0, '2026-03-10', 40), (0, 0, 4, " & tenant & ", '2026-04-10', 8)")
        ' Each search first resets to the whole of 2026, every house and tenant and both kinds,
        ' then applies setUp; it returns the listed amounts joined by commas.
        Dim found = Function(setUp As Action(Of Form_goods)) As String
                        Dim r As String = Nothing
                        Run(Sub()
                                Dim f = Book()
                                f.DateTimePicker_sdate.Value = #1/1/2026#
                                f.DateTimePicker_edate.Value = #12/31/2026#
                                f.ComboBox_he_sn.SelectedIndex = 0
                                f.ComboBox_ct_sn.SelectedIndex = 0
                                f.RadioButton_all.Checked = True
                                setUp(f)
                                f.Button_sch.PerformClick()
                                r = String.Join(",", f.DataGridView_goods.Rows.Cast(Of DataGridViewRow).Select(Function(x) x.Cells("as_money").Value.ToString()))
                            End Sub)
                        Return r
                    End Function
        ' With no narrowing, all four entries are listed, latest date first.
        Assert.Equal("8,40,200,100", found(Sub(f)
                                            End Sub))
        Assert.Equal("40,200", found(Sub(f)
                                         f.DateTimePicker_sdate.Value = #2/1/2026#
                                         ' The end date is inclusive, so the 10 March entry is
                                         ' still listed.
                                         f.DateTimePicker_edate.Value = #3/10/2026#
                                     End Sub))
        ' With House B only, the two entries carrying the house are listed.
        Assert.Equal("40,100", found(Sub(f) f.ComboBox_he_sn.SelectedIndex = f.ComboBox_he_sn.FindStringExact("House B")))
        Assert.Equal("8,100", found(Sub(f) f.ComboBox_ct_sn.SelectedIndex = f.ComboBox_ct_sn.FindStringExact("Ho")))
        Assert.Equal("8,40", found(Sub(f) f.RadioButton_o.Checked = True))
        ' Expense only: the expense total is that of the listed rows, and the balance is held at 0.
        Run(Sub() Assert.Equal({"0", "48", "0"}, {Book().Label_IMoney.Text, Book().Label_OMoney.Text, Book().Label_Smoney.Text}))
        ' Income in the 押金 category keeps only the February 200.
        Assert.Equal("200", found(Sub(f)
                                      f.RadioButton_i.Checked = True
                                      f.ComboBox_i.SelectedIndex = f.ComboBox_i.FindStringExact("押金")
                                  End Sub))
        ' Income only: the expense total is 0, and the balance is the income.
        found(Sub(f) f.RadioButton_i.Checked = True)
        ' The income is 100 + 200 = 300, with nothing subtracted.
        Run(Sub() Assert.Equal({"300", "0", "300"}, {Book().Label_IMoney.Text, Book().Label_OMoney.Text, Book().Label_Smoney.Text}))
    End Sub

    <Fact>
    Public Sub BookPagesSixteenRowsAndKeepsTheSearch()
        FreshBook()
        ' Twenty income entries of 1 to 20 on one day, plus one expense that the income filter
        ' leaves out.
        For i = 1 To 20
            Sql("INSERT INTO accounts (as_type, ca_sn, as_date, as_money) VALUES (1, 1, '2026-05-01', " & i & ")")
        Next
        Sql("INSERT INTO accounts (as_type, ca_sn, as_date, as_money) VALUES (0, 3, '2026-05-01', 99)")
        Run(Sub()
                Dim f = Book()
                f.DateTimePicker_sdate.Value = #5/1/2026#
                f.DateTimePicker_edate.Value = #5/1/2026#
                f.RadioButton_i.Checked = True
                f.Button_sch.PerformClick()
                ' 20 rows at 16 a page gives two pages, and the second page holds the other 4.
                Assert.Equal("頁數: 1 / 2", f.Label_page.Text)
                Assert.Equal(16, f.DataGridView_goods.Rows.Count)
                ' The sixteen rows fit inside the group box without overflowing its display area.
                Assert.InRange(f.DataGridView_goods.Bottom, 0, f.GroupBox_goods.DisplayRectangle.Bottom)
                f.Button_np.PerformClick()
                Assert.Equal("頁數: 2 / 2", f.Label_page.Text)
                Assert.Equal(4, f.DataGridView_goods.Rows.Count)
                ' 210 = 1 + 2 + … + 20: the total covers every matching entry, not just the page
                ' shown, and the next page keeps the income filter.
                Assert.Equal("210", f.Label_IMoney.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub PickersSelectTheGivenEntryWithOrWithoutTheBlankFirst()
        LoggedIn()
        Sql("INSERT INTO cust (ct_name) VALUES ('Picker')")
        Sql("INSERT INTO goods_cat_2 (ca_sn, c2_idx, c2_name) VALUES (1, 1, 'Jan'), (1, 2, 'Feb')")
        Sql("INSERT INTO house (he_idx, he_name) VALUES ('9', 'Picked')")
        Dim tenant = Sql("SELECT max(ct_sn) FROM cust"), feb = Sql("SELECT max(c2_sn) FROM goods_cat_2"), house = Sql("SELECT max(he_sn) FROM house")
        ' The selected item's value, or Nothing when no item is selected.
        Dim picked = Function(c As ComboBox) CType(c.SelectedItem, MyChkbItem)?.value
        Run(Sub()
                Dim c As New ComboBox
                ' Each picker is first filled with "init" and then asked for one entry; the check
                ' reads back which item ended up selected.
                SetCust(c, "", "init")
                SetCust(c, tenant, "")
                Assert.Equal(CStr(tenant), picked(c))
                Module_other.SetComboBoxHouse(c, "", "init")
                Module_other.SetComboBoxHouse(c, house, "set_spc")
                Assert.Equal(CStr(house), picked(c))
                Module_other.SetComboBoxIO(c, "2", 1, "set_spc", New RadioButton)
                Assert.Equal("2", picked(c))
                SetGcmSel(c, "", "init")
                SetGcmSel(c, 2, "set_spc")
                Assert.Equal("2", picked(c))
                ' These are category 1's entries; feb is the c2_sn of the Feb row added above.
                SetGcs(c, "1", feb, "init")
                SetGcs(c, "1", feb, "set_spc")
                Assert.Equal(CStr(feb), picked(c))
                c.Dispose()
            End Sub)
        ' Removes this test's categories and house so that later tests' pickers don't list them.
        Sql("DELETE FROM goods_cat_2")
        Sql("DELETE FROM house WHERE he_name='Picked'")
    End Sub

    <Fact>
    Public Sub CategoriesAndStaffAreListedAndTheirChangesAreTrialOnly()
        LoggedIn()
        Menu("Menu_goods_cat")
        Run(Sub()
                Dim g = MyProject.Forms.Form_goods_cat_main.DataGridView_gcm
                Dim rows = g.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("ca_io_str").Value & " " & r.Cells("ca_name").Value)
                ' The first four categories, income before expense.
                Assert.Equal({"收入 租金", "收入 押金", "支出 水電費", "支出 修繕費"}, rows.Take(4))
            End Sub)
        ' Each change button shows just the one _NO_PAYUSB_COMM_STR message, here and on the staff
        ' and book screens below.
        Assert.Equal({_NO_PAYUSB_COMM_STR}, Shown(Sub() MyProject.Forms.Form_goods_cat_main.Button_add.PerformClick()))
        Assert.Equal({_NO_PAYUSB_COMM_STR}, Shown(Sub() MyProject.Forms.Form_goods_cat_main.Button_mdi.PerformClick()))
        Menu("Menu_memb")
        ' The first staff row is admin.
        Run(Sub() Assert.Equal("admin", MyProject.Forms.Form_member.DataGridView_member.Rows(0).Cells("ur_id").Value))
        Assert.Equal({_NO_PAYUSB_COMM_STR}, Shown(Sub() MyProject.Forms.Form_member.Button_add.PerformClick()))
        Assert.Equal({_NO_PAYUSB_COMM_STR}, Shown(Sub() MyProject.Forms.Form_member.Button_mdi.PerformClick()))
        Menu("Menu_goods_list")
        ' An entry is added and searched in first, so the book lists a row when Button1 is
        ' pressed.
        Sql("INSERT INTO accounts (as_type, ca_sn, as_date, as_money) VALUES (1, 1, '2026-05-01', 1)")
        Run(Sub() Book().Button_sch.PerformClick())
        Assert.Equal({_NO_PAYUSB_COMM_STR}, Shown(Sub() Book().Button1.PerformClick()))
    End Sub
End Class
