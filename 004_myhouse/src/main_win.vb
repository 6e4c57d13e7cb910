''' <summary>
''' Main MDI window: opens the database, loads the language and the settings, builds the menus
''' and asks for the login. Form_sys calls main_Load again after a language change.
''' </summary>
Public Class main_win

    Public Sub main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        objSQL.conn_SQL(False, "./Data/myhouse.db")

        '載入語系
        Dim data As New Dictionary(Of String, String)
        data("LANG") = ""
        Select Case Val(PelratecUtil.SetLang("get", data)("LANG"))
            Case 2
                GetLangInfo(".\lang\en.lng")
            Case 1
                GetLangInfo(".\lang\cn.lng")
            Case Else
                GetLangInfo(".\lang\tw.lng")
        End Select

        _MyConfig = New sqLiteCpu._PelratecConfig(PelratecUtil, objSQL)
        _MyConfig.setLANGDATA(_LANGDATA)
        _MyConfig.setMEMBER_INFO(_MEMBER_INFO)
        _MyConfig.TmpTo_config("DataFromat", "yyyy-MM-dd")

        IOdata(0) = _LANGDATA("OUTCOME")
        IOdata(1) = _LANGDATA("INCOME")
        SetPostArea()

        '選單:權限代號 -> 選單項目
        Menu_info("sys") = Menu_sys
        Menu_info("memb") = Menu_memb
        Menu_info("cust") = Menu_cust
        Menu_info("goods") = Menu_goods
        Menu_info("house") = Menu_house
        Menu_info("sms") = Menu_sms
        Menu_sys.Text = _LANGDATA("SYS_MENU")
        Menu_memb.Text = _LANGDATA("MEMB_MENU")
        Menu_cust.Text = _LANGDATA("CUST_MENU")
        Menu_goods.Text = _LANGDATA("GOODS_MENU")
        Menu_house.Text = _LANGDATA("HOUSE_MENU")
        Menu_sms.Text = _LANGDATA("SMS_MENU")
        Menu_sys_set.Text = _LANGDATA("SYS_MENU")
        Menu_sys_db.Text = _LANGDATA("DB_MENU")
        Menu_goods_list.Text = _LANGDATA("GOODS_MENU")
        Menu_goods_cat.Text = _LANGDATA("GOODS_CAT_MENU")

        '選單項目 -> 開啟的視窗
        Forms_info(Menu_sys_set.Name) = Function() Form_sys
        Forms_info(Menu_memb.Name) = Function() Form_member
        Forms_info(Menu_cust.Name) = Function() Form_cust
        Forms_info(Menu_goods_list.Name) = Function() Form_goods
        Forms_info(Menu_goods_cat.Name) = Function() Form_goods_cat_main
        Forms_info(Menu_house.Name) = Function() Form_house
        Forms_info(Menu_sms.Name) = Function() Form_sms
        upd_menu(0)

        chkUsbKey()
        If _USB_KEY_FLAG = 1 Then _Beta = 0

        For Each child In MdiChildren
            child.Close()
        Next
        ' As in Menu_Click: the login's parent and size before Show (LogMode 0), not in its Load.
        Form_login.MdiParent = Me
        Form_login.WindowState = FormWindowState.Maximized
        Form_login.Show()
    End Sub

    ''' <summary>
    ''' mode 1 opens the menus whose power is True in Power_info; any other mode closes them all.
    ''' </summary>
    Public Function upd_menu(ByVal mode)
        For Each item In Menu_info
            item.Value.Enabled = (mode = 1 AndAlso Power_info(item.Key))
        Next
        Return ""
    End Function

    Public Function show_join()
        MsgBox(_LANGDATA("SMS_JOIN"))
        Return ""
    End Function

    Private Sub Menu_sys_db_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_sys_db.Click
        Form_config.ShowDialog()
    End Sub

    '畫面都是最大化無邊框的子視窗, 一次只開一個
    Private Sub Menu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_sys_set.Click, Menu_memb.Click, Menu_cust.Click, Menu_goods_list.Click, Menu_goods_cat.Click, Menu_house.Click, Menu_sms.Click
        Dim f As Form = Forms_info(sender.Name).Invoke()
        For Each child In MdiChildren
            If child IsNot f Then child.Close()
        Next
        ' Parent and size set before Show: under Mono, setting the parent in the form's Load makes
        ' Load run twice, and Load lays its screen out on the maximised size.
        f.MdiParent = Me
        f.WindowState = FormWindowState.Maximized
        f.Show()
        f.Activate()
    End Sub
End Class
