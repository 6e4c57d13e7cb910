' Stand-in web host for the three servers the programs call and that can't be had here: the
' update server (version page, news, update zips), the SMS gateway (API_SMS.php) and the IP
' service (myip.php). Clients reach it through http_proxy=http://127.0.0.1:PORT, so one listener
' serves every host name. It works from the files in the folder it is given:
'   update/NAME_VERSION.zip   updates; the newest version is the one announced and served
'   news.txt                  news for chkNews (none when missing or empty)
'   sms_accounts.txt          "id,password,points" a line; SendSms takes a point
'   sms_sent.txt              each message sent is added here
' Usage: mono WebHost.exe PORT FOLDER
Imports System.IO
Imports System.Net
Imports System.Text

Module WebHost
    Dim Folder As String
    ReadOnly Util As New JalneBex._PelratecUtil
    ' Gateway messages in the caller's language (VbLang 0 tw, 1 cn, 2 en).
    ReadOnly BadAccount() As String = {"簡訊帳號或密碼錯誤", "短信帐号或密码错误", "Wrong SMS account or password"}
    ReadOnly NoPoints() As String = {"簡訊點數不足", "短信点数不足", "No points left"}
    ReadOnly SentNow() As String = {"簡訊已送出", "短信已发送", "Message sent"}
    ReadOnly SentLater() As String = {"簡訊已預約 ", "短信已预约 ", "Message scheduled for "}

    Sub Main(ByVal args() As String)
        Folder = args(1)
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://*:" & args(0) & "/")
        listener.Start()
        Console.WriteLine("WebHost listening on port " & args(0) & ", files in " & Folder)
        Do
            Dim ctx = listener.GetContext()
            Try
                Answer(ctx)
            Catch ex As Exception
                Console.WriteLine(ex)
                ctx.Response.StatusCode = 500
            End Try
            ctx.Response.Close()
        Loop
    End Sub

    ' The query's keys, the last value winning where a key repeats.
    Function Query(ByVal url As Uri) As Dictionary(Of String, String)
        Dim q As New Dictionary(Of String, String)
        For Each pair In url.Query.TrimStart("?"c).Split("&"c)
            Dim kv = pair.Split(New Char() {"="c}, 2)
            If kv(0) <> "" Then q(kv(0)) = Web.HttpUtility.UrlDecode(If(kv.Length > 1, kv(1), ""), Encoding.UTF8)
        Next
        Return q
    End Function

    Sub Answer(ByVal ctx As HttpListenerContext)
        Dim url = ctx.Request.Url, q = Query(url)
        Dim path = url.AbsolutePath
        Console.WriteLine(ctx.Request.HttpMethod & " " & url.GetLeftPart(UriPartial.Path))
        If path.StartsWith("/update/") Then
            Dim file = IO.Path.Combine(Folder, "update", IO.Path.GetFileName(path))
            If Not IO.File.Exists(file) Then
                ctx.Response.StatusCode = 404
                Return
            End If
            Dim bytes = IO.File.ReadAllBytes(file)
            ctx.Response.ContentLength64 = bytes.Length
            ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
        ElseIf path.EndsWith("/API_SMS.php") Then
            Reply(ctx, Sms(q))
        ElseIf path.EndsWith("/myip.php") Then
            Reply(ctx, ctx.Request.RemoteEndPoint.Address.ToString())
        ElseIf path.EndsWith(".php") AndAlso q.ContainsKey("cmd") AndAlso q("cmd") = "chkNews" Then
            Dim news = IO.Path.Combine(Folder, "news.txt")
            Dim msg = If(IO.File.Exists(news), IO.File.ReadAllText(news).Trim(), "")
            Reply(ctx, Newtonsoft.Json.JsonConvert.SerializeObject(New With {.stat = If(msg = "", 0, 1), .msg = msg}))
        ElseIf path.EndsWith(".php") Then
            Reply(ctx, NewestVersion())
        Else
            ctx.Response.StatusCode = 404
        End If
    End Sub

    Sub Reply(ByVal ctx As HttpListenerContext, ByVal text As String)
        Dim bytes = Encoding.UTF8.GetBytes(text)
        ctx.Response.ContentType = "text/plain; charset=utf-8"
        ctx.Response.ContentLength64 = bytes.Length
        ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
    End Sub

    ' The version of the newest NAME_VERSION.zip in update/, or "" when there is none.
    Function NewestVersion() As String
        Dim newest As Version = Nothing
        Dim dir = IO.Path.Combine(Folder, "update")
        If IO.Directory.Exists(dir) Then
            For Each zip In IO.Directory.GetFiles(dir, "*_*.zip")
                Dim name = IO.Path.GetFileNameWithoutExtension(zip)
                Dim v As Version = Nothing
                If Version.TryParse(name.Substring(name.LastIndexOf("_"c) + 1), v) AndAlso (newest Is Nothing OrElse v > newest) Then newest = v
            Next
        End If
        Return If(newest Is Nothing, "", newest.ToString())
    End Function

    Function Sms(ByVal q As Dictionary(Of String, String)) As String
        Dim lang = CInt(Val(If(q.ContainsKey("VbLang"), q("VbLang"), "0")))
        If lang < 0 OrElse lang > 2 Then lang = 0
        Dim accountsFile = IO.Path.Combine(Folder, "sms_accounts.txt")
        Dim lines = New List(Of String)(IO.File.ReadAllLines(accountsFile))
        Dim pwd = Util.my_cod64V3(If(q.ContainsKey("smsp"), q("smsp"), ""), "decode")
        Dim row = lines.FindIndex(Function(l) l.Split(","c)(0) = q("smsi") AndAlso l.Split(","c)(1) = pwd)
        If row < 0 Then Return BadAccount(lang)
        Dim points = CInt(lines(row).Split(","c)(2))
        Select Case q("cmd")
            Case "CheckAcc"
                Return ""
            Case "CheckPot"
                Return points.ToString()
            Case "SendSms"
                If points <= 0 Then Return NoPoints(lang)
                lines(row) = q("smsi") & "," & pwd & "," & (points - 1)
                IO.File.WriteAllLines(accountsFile, lines)
                IO.File.AppendAllText(IO.Path.Combine(Folder, "sms_sent.txt"), String.Join(vbTab, Now.ToString("yyyy-MM-dd HH:mm:ss"), q("smsi"), q("smsmob"), q("smsdate"), q("smsmsg")) & vbLf)
                Return If(q("smsdate") = "", SentNow(lang), SentLater(lang) & q("smsdate"))
        End Select
        Return "Unknown cmd"
    End Function
End Module
