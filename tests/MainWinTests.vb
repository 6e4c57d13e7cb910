Imports my_house
Imports my_house.My

''' <summary>Start, login, menus and the language reload (main_win, Form_login, Form_sys).</summary>
<Collection("program")>
Public Class MainWinTests

    <Fact>
    Public Sub StartBuildsTheDatabaseLoadsTheLanguageAndLogsIn()
        LoggedIn()
        ' IOdata is indexed by the io kind, 1 and 0, and holds the texts of the loaded language.
        Assert.Equal("收入", IOdata(1))
        Assert.Equal("支出", IOdata(0))
        ' post_a1 holds the 4 default rows from its script, and PostA1(1) is the city for key 1.
        Assert.Equal(4L, Sql("SELECT count(*) FROM post_a1"))
        Assert.Equal("臺北市", PostA1(1))
        ' The admin's ur_sn of 1 is the member SN kept after login.
        Assert.Equal("1", _MEMBER_INFO("SN"))
        ' Every power of the administrator opens its menu, and each menu opens its screen.
        For Each key In {"sys", "memb", "cust", "goods", "house", "sms"}
            Assert.True(Menu_info(key).Enabled, key)
        Next
        Assert.Equal(1, _Beta)
        For Each item In {"Menu_memb", "Menu_cust", "Menu_goods_list", "Menu_goods_cat", "Menu_house", "Menu_sms", "Menu_sys_set"}
            Menu(item)
            Dim shown As String = Nothing
            Run(Sub() shown = MyProject.Forms.main_win.ActiveMdiChild.Name)
            ' The form that Forms_info builds for the item must be the one now active in the main
            ' window.
            Assert.Equal(CStr(Forms_info(item).Invoke().Name), shown)
        Next
    End Sub

    <Fact>
    Public Sub EachRefusedLoginGetsItsMessageAndMenusStayClosed()
        LoggedIn()
        ' Fixed ur_sn values with INSERT OR REPLACE let the test run again on the same database;
        ' the three users have no powers, have quit, or have two powers.
        Sql("INSERT OR REPLACE INTO my_user (ur_sn, ur_id, ur_pwd, ur_power, ur_quit) VALUES (90, 'nopow', 'p', '', 0), (91, 'gone', 'p', 'cust', 1), (92, 'clerk', 'p', 'cust,house', 0)")
        ShowLogin()
        ' The box holds its buttons whole.
        Run(Sub()
                Dim f = MyProject.Forms.Form_login
                Assert.InRange(Math.Max(f.Button1.Bottom, f.Button2.Bottom), 0, f.GroupBox_login.DisplayRectangle.Bottom)
            End Sub)
        ' The refusals come in order: empty id, blank password, unknown id or wrong password (one
        ' message for both), no powers, then quit.
        Assert.Equal({"請輸入帳號"}, Login("", "x"))
        Assert.Equal({"請輸入密碼"}, Login("admin", " "))
        Assert.Equal({"此帳號不存在"}, Login("admin", "wrong"))
        Assert.Equal({"此帳號沒有權限"}, Login("nopow", "p"))
        Assert.Equal({"此帳號為離職狀態"}, Login("gone", "p"))
        ' After the refusals no menu is open.
        Assert.False(Menu_info("cust").Enabled)
        ' A clerk gets the menus of the powers it has, and no others.
        Assert.Empty(Login("clerk", "p"))
        Assert.True(Menu_info("cust").Enabled)
        Assert.True(Menu_info("house").Enabled)
        Assert.False(Menu_info("sys").Enabled)
        ' The login is shown again so that the admin can log back in for the next tests.
        ShowLogin()
        Assert.Empty(Login("admin", "admin"))
    End Sub

    ''' <summary>The login again, alone in the main window, as after a language change.</summary>
    Private Sub ShowLogin()
        Run(Sub()
                For Each child In MyProject.Forms.main_win.MdiChildren
                    child.Close()
                Next
                ' upd_menu(0) closes every menu, the state before any login.
                MyProject.Forms.main_win.upd_menu(0)
                MyProject.Forms.Form_login.Show()
            End Sub)
    End Sub

    <Fact>
    Public Sub SavingAnotherLanguageWritesMyIniAndReloadsInIt()
        LoggedIn()
        Try
            Menu("Menu_sys_set")
            Dim loads = 0
            Run(Sub()
                    Dim f = MyProject.Forms.Form_sys
                    ' The handler counts Load events of the login form that the save brings up.
                    AddHandler MyProject.Forms.Form_login.Load, Sub() loads += 1
                    f.RadioButton_en.Checked = True
                    f.Button_sys_save.PerformClick()
                End Sub)
            ' The save writes LANG=2, the number of the English file, to my.ini.
            Assert.Equal("LANG=2", IO.File.ReadAllLines("my.ini").First(Function(l) l.StartsWith("LANG")))
            ' One login form, loaded once (a second Load left a dead copy of it on screen).
            Assert.Equal(1, loads)
            Assert.Equal("Income", IOdata(1))
            Assert.Equal("Tenants", Menu_info("cust").Text)
            ' After the reload every menu stays closed until a new login.
            Assert.False(Menu_info("cust").Enabled)
            Assert.Equal(2, _MyConfig.get_config("LANG", ""))
            Assert.Empty(Login("admin", "admin"))
        Finally
            ' The Finally restores the tw language and logs in even when an assert fails, since
            ' the tests in the collection share one running program.
            Menu("Menu_sys_set")
            Run(Sub()
                    MyProject.Forms.Form_sys.RadioButton_tw.Checked = True
                    MyProject.Forms.Form_sys.Button_sys_save.PerformClick()
                End Sub)
            Login("admin", "admin")
        End Try
        Assert.Equal("收入", IOdata(1))
    End Sub
End Class
