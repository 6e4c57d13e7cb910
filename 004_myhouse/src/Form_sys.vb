' A system-settings child form that edits the interface language and the SMS account. On load it
' selects a language radio button from the stored setting, applies translated captions and fills
' the account fields from the stored configuration. On save it checks any entered credentials
' through _SMS_CPU, stores the account ID and encoded password with replace_config, and writes the
' language code. It then clears the shared caches and reruns main_win.main_Load so the whole
' program reloads under the new settings.
Imports System.Windows.Forms
Public Class Form_sys
    Dim Config_tmp As New Dictionary(Of String, Object)

    ''' <summary>
    ''' Reads the stored language code through SetLang("get") and checks the matching radio button.
    ''' The empty string return carries no meaning.
    ''' </summary>
    Private Function setIniFields()

        Dim lang As Object
        Dim data As New Dictionary(Of String, String)

        data("LANG") = ""
        lang = PelratecUtil.SetLang("get", data)
        ' Code 2 selects English and 1 selects Simplified Chinese. Any other value, including 0,
        ' selects Traditional Chinese.
        Select Case lang("LANG")
            Case 2
                RadioButton_en.Checked = True
            Case 1
                RadioButton_cn.Checked = True
            Case Else
                RadioButton_tw.Checked = True
        End Select

        Return ""
    End Function

    Private Sub Form_sys_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None 'FixedToolWindow
        Me.MdiParent = main_win
        Me.WindowState = FormWindowState.Maximized

        GroupBox_sys.Anchor = System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right Or System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom
        ' Centres the group box in the form. For a form 1000 wide, (1000 - 638) / 2 puts the box
        ' at x = 181.
        GroupBox_sys.Location = New Point((Me.Size.Width - GroupBox_sys.Width) / 2, (Me.Size.Height - GroupBox_sys.Height) / 2)

        ' Equal minimum and maximum sizes keep the group box at exactly 638 by 225 while its
        ' anchors follow the form.
        GroupBox_sys.MaximumSize = New Size(638, 225)
        GroupBox_sys.MinimumSize = New Size(638, 225)

        main_win.MinimumSize = New Size(638, 300) '要設定此視窗 最小大小 要不視窗會調整成設定的最小尺寸

        setIniFields()


        Me.Text = _LANGDATA("SYS_MENU")
        GroupBox_sys.Text = _LANGDATA("SYS_MENU")
        Label3.Text = _LANGDATA("CHOICELANGUAGE")
        Button_sys_save.Text = _LANGDATA("SAVE")

        Label_SMSSET.Text = _LANGDATA("SMS_SET")
        Label_id.Text = _LANGDATA("ACCOUNTID")
        Label_pwd.Text = _LANGDATA("PWD")

        TextBox_id.Text = _MyConfig.get_config("SMS_ID", "cont1")
        ' The stored password is passed through my_cod64V3 with "decode", the reverse of the
        ' encoding applied on save.
        TextBox_pwd.Text = PelratecUtil.my_cod64V3(_MyConfig.get_config("SMS_PWD", "cont1"), "decode")

    End Sub

    Private Sub Button_sys_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_sys_save.Click
        Dim pp As Object
        Dim set_LANG As New Dictionary(Of String, String)
        Dim lang As Object
        Dim ckip As Boolean = True
        ' If either field is blank, no account check runs and the blank values are still saved.
        If TextBox_id.Text.Trim = "" OrElse TextBox_pwd.Text.Trim = "" Then
            ckip = False
        End If
        '###########################################################
        If ckip Then
            Dim sms_acc As New _SMS_CPU(TextBox_id.Text, TextBox_pwd.Text) '帳密改變
            ' When RS is False, the user is asked for both fields, the fields are cleared and
            ' nothing is saved.
            Select Case sms_acc.RS
                Case False
                    pp = String.Format("{0} [{1} and [{2}]]", _LANGDATA("PLEASE_SET"), _LANGDATA("ACCOUNTID"), _LANGDATA("PWD"))
                    MsgBox(pp)
                    reset_SMS()
                    Exit Sub
            End Select
            pp = sms_acc.Send("CheckAcc")
            ' "Err" reports a host error. Any other non-empty reply is shown as is and stops the
            ' save. Only an empty reply lets the save go on.
            Select Case pp
                Case "Err"
                    MsgBox(_LANGDATA("SMS_HOST_ERR"))
                    reset_SMS()
                    Exit Sub
                Case Is <> ""
                    MsgBox(pp)
                    reset_SMS()
                    Exit Sub

            End Select

        End If

        ' The trimmed password is encoded before it is stored, matching the decode on load.
        pp = PelratecUtil.my_cod64V3(TextBox_pwd.Text.Trim, "")


        '------------------------------
        Config_tmp.Clear()
        ' Config_tmp is cleared and refilled before each replace_config call so one record's
        ' fields never carry into the next.
        Config_tmp("id") = "SMS_ID"
        Config_tmp("cont1") = TextBox_id.Text.Trim
        _MyConfig.replace_config(Config_tmp)

        Config_tmp.Clear()
        Config_tmp("id") = "SMS_PWD"
        Config_tmp("cont1") = pp
        _MyConfig.replace_config(Config_tmp)
        '------------------------------
        If RadioButton_en.Checked Then
            lang = 2
        ElseIf RadioButton_cn.Checked Then
            lang = 1
        Else
            lang = 0
        End If

        set_LANG("LANG") = lang
        PelratecUtil.SetLang("write", set_LANG)

        ' Everything is written before the caches are cleared and main_Load runs, so the reload
        ' reads the new language and account.
        reset_system()
        main_win.main_Load(sender, e) '重新初始化

        Me.Close()

    End Sub

    Function reset_SMS()
        TextBox_id.Text = ""
        TextBox_pwd.Text = ""
        main_win.show_join() '盤斷ＳＭＳ 資訊
        Return ""
    End Function

    ''' <summary>
    ''' Empties the shared lookup collections and disposes objSQL so main_Load can rebuild them from
    ''' scratch.
    ''' </summary>
    Function reset_system()
        _LANGDATA.Clear()
        Forms_info.Clear()
        Menu_info.Clear()
        Power_info.Clear()
        Pow_tmp.Clear()
        PostA2.Clear()
        ' Any exception from disposing objSQL is swallowed so the reset always finishes.
        Try
            objSQL.Dispose_sql()
        Catch ex As Exception

        End Try

        Return ""
    End Function
End Class
