Imports my_house
Imports my_house.My

''' <summary>Text messages through the stand-in SMS gateway (Form_sys account, Form_sms sending).</summary>
<Collection("program")>
Public Class SmsTests
    ''' <summary>
    ''' The process id in the name keeps separate test processes from sharing gateway files.
    ''' </summary>
    Private ReadOnly folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "myhouse_web_" & Process.GetCurrentProcess().Id)

    Private Sub Gateway(ByVal points As Integer)
        If IO.Directory.Exists(folder) Then IO.Directory.Delete(folder, True)
        IO.Directory.CreateDirectory(folder)
        ' Each account line is id, password and points; tests read this file back to check the
        ' points spent.
        IO.File.WriteAllText(IO.Path.Combine(folder, "sms_accounts.txt"), "demo,demo123," & points & vbLf)
        StartWebHost(folder)
        LoggedIn()
    End Sub

    ''' <summary>Saves the account through Form_sys, as a user does; returns its messages.</summary>
    Private Function SaveAccount(ByVal id As String, ByVal pwd As String) As List(Of String)
        Menu("Menu_sys_set")
        Return Shown(Sub()
                         Dim f = MyProject.Forms.Form_sys
                         f.TextBox_id.Text = id
                         f.TextBox_pwd.Text = pwd
                         f.Button_sys_save.PerformClick()
                     End Sub)
    End Function

    ''' <summary>
    ''' A later of Nothing picks the send-now button; any other date picks scheduled sending and
    ''' sets both pickers to it.
    ''' </summary>
    Private Function Send(ByVal mob As String, ByVal text As String, Optional ByVal later As Date = Nothing) As List(Of String)
        Return Shown(Sub()
                         Dim f = MyProject.Forms.Form_sms
                         f.TextBox_mob.Text = mob
                         f.TextBox_cont.Text = text
                         If later = Nothing Then
                             f.RadioButton1.PerformClick()
                         Else
                             f.RadioButton2.PerformClick()
                             f.DateTimePicker1.Value = later
                             f.DateTimePicker2.Value = later
                         End If
                         f.Button1.PerformClick()
                     End Sub)
    End Function

    <Fact>
    Public Sub MessageIsSentNowOrLaterLoggedAndCostsAPoint()
        Gateway(5)
        ' A valid account is saved with no message.
        Assert.Empty(SaveAccount("demo", "demo123"))
        Login("admin", "admin")
        ' SMS_PWD is not stored as the plain password.
        Assert.NotEqual("demo123", Sql("SELECT cont1 FROM myconfig WHERE id='SMS_PWD'"))
        Dim before = CInt(Sql("SELECT count(*) FROM notice_log"))
        Menu("Menu_sms")
        Run(Sub() Assert.Equal("簡訊資料", MyProject.Forms.Form_sms.Text))
        Assert.Equal({"簡訊已送出"}, Send("0912-345-678", "房租 due"))
        Dim later = Now.AddDays(1)
        ' The scheduled reply carries the time as yyyyMMdd HH:mm, the same text that the gateway
        ' logs.
        Assert.Equal({"簡訊已預約 " & later.ToString("yyyyMMdd HH:mm")}, Send("0912345678", "later", later))
        Assert.Equal(before + 2, CInt(Sql("SELECT count(*) FROM notice_log")))
        ' LIMIT 1,1 skips the newest row, the scheduled one, and reads the immediate send, whose
        ' mobile has lost its dashes and whose mode is 0.
        Assert.Equal("0912345678/房租 due/0", Sql("SELECT nl_target || '/' || nl_cont || '/' || nl_mode FROM notice_log ORDER BY nl_sn DESC LIMIT 1,1"))
        Dim sent = IO.File.ReadAllLines(IO.Path.Combine(folder, "sms_sent.txt"))
        ' After the first field, each tab-separated line holds account, mobile, an empty field and
        ' the text; the second line's fourth field is the scheduled time.
        Assert.Equal({"demo", "0912345678", "", "房租 due"}, sent(0).Split(vbTab).Skip(1))
        Assert.Equal(later.ToString("yyyyMMdd HH:mm"), sent(1).Split(vbTab)(3))
        ' Two messages cost one point each, so 5 becomes 3.
        Assert.Equal("demo,demo123,3", IO.File.ReadAllText(IO.Path.Combine(folder, "sms_accounts.txt")).Trim())
        ' The list shows the log.
        Run(Sub() Assert.Contains("later", MyProject.Forms.Form_sms.DataGridView_member.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("nl_cont").Value))))
        ' The box around the list holds the whole grid, so a page's 15 rows are in view.
        Run(Sub()
                Dim f = MyProject.Forms.Form_sms
                Assert.InRange(f.DataGridView_member.Bottom, 0, f.GroupBox_member.DisplayRectangle.Bottom)
            End Sub)
    End Sub

    <Fact>
    Public Sub EachRefusalHasItsMessageAndSendsNothing()
        ' One point allows exactly one send, so the attempt after it hits the points refusal.
        Gateway(1)
        SaveAccount("demo", "demo123")
        Login("admin", "admin")
        Menu("Menu_sms")
        Dim mobMsg = "請輸入 [行動電話] ex:0932123456"
        Assert.Equal({mobMsg}, Send("", "x"))
        ' A number not starting 09 and one of nine digits get the same message as an empty one.
        Assert.Equal({mobMsg}, Send("0812345678", "x"))
        Assert.Equal({mobMsg}, Send("091234567", "x"))
        Assert.Equal({"請輸入 [內容] "}, Send("0912345678", " "))
        ' 36 wide characters are refused and 35 are accepted, the limit the message names.
        Assert.Equal({"簡訊內容太長(最多70字元,中文35字)"}, Send("0912345678", New String("字"c, 36)))
        ' A time two minutes in the past is refused.
        Assert.Equal({"預約時間必須晚於現在"}, Send("0912345678", "x", Now.AddMinutes(-2)))
        Assert.Equal({"簡訊已送出"}, Send("0912345678", New String("字"c, 35)))
        Assert.Equal({"簡訊點數不足"}, Send("0912345678", "x"))
        ' The gateway's password no longer matches the saved one, so the next send is refused by
        ' the gateway.
        IO.File.WriteAllText(IO.Path.Combine(folder, "sms_accounts.txt"), "demo,other,5" & vbLf)
        Assert.Equal({"簡訊帳號或密碼錯誤"}, Send("0912345678", "x"))
        ' Only the 35-character message reached the gateway.
        Assert.Single(IO.File.ReadAllLines(IO.Path.Combine(folder, "sms_sent.txt")))
    End Sub

    <Fact>
    Public Sub AccountIsCheckedWithTheGatewayBeforeItIsSaved()
        Gateway(5)
        Dim join = "簡訊帳號未設定或無效" & vbCrLf & "請至[系統設定]設定簡訊帳號與密碼"
        ' A wrong password brings the gateway's error, then the notice that no valid account is
        ' set.
        Assert.Equal({"簡訊帳號或密碼錯誤", join}, SaveAccount("demo", "wrong"))
        ' The refused account is cleared from the form rather than saved.
        Run(Sub() Assert.Equal("", MyProject.Forms.Form_sys.TextBox_id.Text))
        ' Blank fields skip the check and save blank; Form_sms then asks for the account.
        Assert.Empty(SaveAccount("", ""))
        Login("admin", "admin")
        Assert.Equal("", Sql("SELECT cont1 FROM myconfig WHERE id='SMS_ID'"))
        Menu("Menu_sms")
        Assert.Equal({join}, Send("0912345678", "x"))
        StopWebHost()
        ' With the host stopped, saving reports that it cannot connect, followed by the same
        ' notice.
        Assert.Equal({"無法連線簡訊主機", join}, SaveAccount("demo", "demo123"))
    End Sub
End Class
