''' <summary>
''' Handles user login against the my_user table and then sets up the session that the rest of the
''' program reads. On load, it optionally embeds itself in main_win, applies language labels and
''' centers the login box. On a successful login, it fills Power_info from the user's
''' comma-separated ur_power list, stores the serial number and name in _MEMBER_INFO and refreshes
''' main_win's menu. Tag is 0 until a login succeeds and 1 only just before that successful Close.
''' </summary>
Public Class Form_login
    Public LogMode
    Private Sub Form_login_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Tag = 0
        Me.LogMode = _MyConfig.get_config("LogMode", "")
        ' A LogMode of 0 makes this a borderless, maximized MDI child of main_win; any other value
        ' leaves it a separate window.
        If LogMode = 0 Then
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            Me.MdiParent = main_win
            Me.WindowState = Windows.Forms.FormWindowState.Maximized
        End If
        Label1.Text = _LANGDATA.Item("ACCOUNTID")  '帳號
        Label2.Text = _LANGDATA.Item("PWD")  '密碼
        GroupBox_login.Text = _LANGDATA.Item("LOGIN")   '登入
        Button1.Text = _LANGDATA.Item("LOGIN")   '登入
        Button2.Text = _LANGDATA.Item("GIVE_UP")  '放棄
        GroupBox_login.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top
        ' Centers the box, so a 800-wide form with a 300-wide box gives x = 250.
        GroupBox_login.Location = New Drawing.Point((Me.Size.Width - GroupBox_login.Width) / 2, (Me.Size.Height - GroupBox_login.Height) / 2)
        ' Minimum and maximum are both set to the current size, so the all-sides anchor cannot
        ' resize the box.
        GroupBox_login.MaximumSize = GroupBox_login.Size
        GroupBox_login.MinimumSize = GroupBox_login.Size

        main_win.MinimumSize = New Size(408, 300)
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click


        '檢查輸入
        If Trim(TextBox_lid.Text) = "" Then
            MsgBox(_LANGDATA.Item("PLEASEINPUT") & _LANGDATA.Item("ACCOUNTID"))    '請輸入   #帳號
            TextBox_lid.Focus()
            Exit Sub
        ElseIf Trim(TextBox_lpwd.Text) = "" Then
            MsgBox(_LANGDATA.Item("PLEASEINPUT") & _LANGDATA.Item("PWD"))    '請輸入   #密碼
            TextBox_lpwd.Focus()
            Exit Sub
        End If

        Dim m_sql = ""
        Dim all_sql = ""
        Dim tbname As String = "my_user"
        Dim DB_data
        Dim DB_powerlist = ""
        Dim ur_name = ""
        Dim ur_sn = ""

        '檢查帳號
        Dim id As Object = objSQL.check_text(TextBox_lid.Text)
        Dim pwd As Object = objSQL.check_text(TextBox_lpwd.Text)
        '設定sql語法
        m_sql = " WHERE ur_id=" & id & " and ur_pwd =" & pwd

        all_sql = "SELECT * FROM " & tbname & m_sql

        '送出語法
        DB_data = objSQL.query_sql(all_sql, "all", MsgBoxResult.No)

        ' Zero rows means the id and password matched nothing; after this, only the first row is
        ' read.
        If DB_data.count < 1 Then
            MsgBox(_LANGDATA.Item("FORM_LOGIN_MSG_1"))  '此帳號不存在
            Exit Sub
        End If

        '取得使用者姓名、權限、狀態
        DB_powerlist = Trim(DB_data(0)("ur_power"))    '權限
        ur_name = Trim(DB_data(0)("ur_name"))    '姓名
        ur_sn = Trim(DB_data(0)("ur_sn"))    '流水號

        ' Both rejections exit before Power_info or _MEMBER_INFO are touched.
        If DB_powerlist = "" Then
            MsgBox(_LANGDATA.Item("FORM_LOGIN_MSG_2"))  '此帳號沒有權限
            Exit Sub
        ElseIf DB_data(0)("ur_quit") = 1 Then
            MsgBox(_LANGDATA.Item("FORM_LOGIN_MSG_3"))  '此帳號為離職狀態
            Exit Sub
        End If

        '設定權限
        Dim Uplist() As String = Split(DB_powerlist, ",")
        Dim a
        Dim filter_result
        ' Every Menu_info key is set true only if it appears in the untrimmed list, compared
        ' case-insensitively, so "Sales,ADMIN" turns on "admin" but " admin" with a leading space
        ' would not match.
        For Each a In Menu_info
            filter_result = Array.FindAll(Uplist, Function(p) StrComp(p, a.key, CompareMethod.Text) = 0)
            If filter_result.Length > 0 Then
                Power_info.Item(a.key) = True
            Else
                Power_info.Item(a.key) = False
            End If
        Next

        '存入常用資料 姓名、流水號
        _MEMBER_INFO.Clear()
        _MEMBER_INFO.Add("SN", ur_sn)
        _MEMBER_INFO.Add("NAME", ur_name)

        ' This runs only after the permissions and member data are filled in.
        main_win.upd_menu(1) '更新用戶權限、選單
        If LogMode = 0 Then
            Me.Hide()
        End If
        TextBox_lid.Text = ""
        TextBox_lpwd.Text = ""
        Me.Tag = 1
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Giving up leaves Tag at 0 and also closes the main window.
        Me.Close()
        main_win.Close()
    End Sub
End Class
