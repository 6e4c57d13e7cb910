' JalneBex as a caller uses it: INI and language files, encodings and checks, the web calls
' (through the stand-in web host), files, timers, the loading screen, the web search window and
' the USB key. Run from its own folder, beside its my.ini, au.ini and lang\.
Imports JalneBex

Module Program
    ReadOnly Util As New _PelratecUtil
    ReadOnly Screen As New Form With {.Text = "JalneBex example"}

    Sub Main()
        ' These are the named controls for the loading screen; after the OPEN step the message is
        ' read back from Label_msg.
        Screen.Controls.Add(New PictureBox With {.Name = "PictureBox_loading"})
        Screen.Controls.Add(New Label With {.Name = "Label_msg", .Width = 200})
        ' Calls runs once the form is on screen, inside the message loop that Application.Run
        ' starts, so the timers and the news dialog below have a running loop.
        AddHandler Screen.Shown, AddressOf Calls
        Application.Run(Screen)
    End Sub

    Sub Calls(ByVal sender As Object, ByVal e As EventArgs)
        Dim ini As New IniClass(".\my.ini")
        Show("GetIniValue(VER, LANG)", ini.GetIniValue("VER", "LANG"))
        ' Writes a timestamp under EXAMPLE/RUN so that the next line reads the same value back
        ' from the file.
        ini.MdiIniValue("EXAMPLE", "RUN", Now.ToString("yyyy-MM-dd HH:mm"))
        Show("MdiIniValue then GetIniValue", ini.GetIniValue("EXAMPLE", "RUN"))
        Show("GetLangInfo(en)(INCOME)", ini.GetLangInfo(".\lang\en.lng")("INCOME"))
        Show("SetLang(get)", Util.SetLang("get", New Dictionary(Of String, String) From {{"LANG", ""}})("LANG"))
        Util.SetLang("init", Nothing)
        Show("SetLang(init) LANGDATA(INCOME)", Util.LANGDATA("INCOME"))
        Show("ChkSpcGoods(1, Nothing)", Util.ChkSpcGoods(1, Nothing))

        ' The text is encoded with an empty mode and then decoded with "decode", so the two lines
        ' print the encoded text and its round trip.
        Dim coded = Util.my_cod64V3("my house 房屋", "")
        Show("my_cod64V3", coded)
        Show("my_cod64V3 decode", Util.my_cod64V3(coded, "decode"))
        Show("EncodeBase64(abc)", Util.EncodeBase64("utf-8", "abc"))
        Show("DecodeBase64(YWJj)", Util.DecodeBase64("utf-8", "YWJj"))
        Show("getMd5Hash(abc)", Util.getMd5Hash("abc"))
        Show("getCrc32(123456789)", Util.getCrc32("123456789"))
        Dim cipher As New XOREncryption("key")
        Show("XOREncryption round trip", cipher.TurnUncode(cipher.TurnEncode("my house")))
        Show("AxBin(5)", Util.AxBin(5))
        Show("ReadByteX(5, 6)", Util.ReadByteX(5, 6))
        Show("myRandom(1, 10)", Util.myRandom(1, 10))
        Show("ChkWinVar", Util.ChkWinVar(""))

        ' Try1 prints a failed call as its exception's type and message instead of ending the run.
        Show("GetIP", Try1(Function() Util.GetIP()))
        ' The update server's version against myhouse.exe in the build's out/ folder.
        Show("chkUpdate", Try1(Function() Util.chkUpdate(IO.Path.GetFullPath(IO.Path.Combine(Application.StartupPath, "../../../../../out")))))
        ' The news dialog closes itself after two seconds here.
        Dim closer As New Timer With {.Interval = 2000, .Enabled = True}
        AddHandler closer.Tick, Sub()
                                    ' ToList copies the list first, since each Close removes a
                                    ' form from OpenForms during the loop.
                                    For Each f In Application.OpenForms.OfType(Of FormNews).ToList()
                                        f.Close()
                                    Next
                                End Sub
        Show("ChkNews(JalneBexExample)", Util.ChkNews("JalneBexExample"))

        Util.TwriteFile("example_log.txt", "first", 0)
        Util.TwriteFile("example_log.txt", "second", 1)
        Show("TreadFile", Util.TreadFile("example_log.txt", 0))
        Util.TdelFile("example_log.txt")
        ' Prints False when TdelFile has removed the file.
        Show("TdelFile, file left", IO.File.Exists("example_log.txt"))
        Tdebug_show("Tdebug_show", 1, "two")

        Dim t As New TimeCpu
        Util.showLoading(New Dictionary(Of String, Object) From {{"CMD", "INIT"}, {"OBJ", Screen}, {"W", 400}, {"H", 200}})
        Util.showLoading(New Dictionary(Of String, Object) From {{"CMD", "OPEN"}, {"MSG", "loading..."}})
        Show("showLoading OPEN, message", Screen.Controls("Label_msg").Text)
        ' Calls returns here, and Done continues the run about 1500 ms later, with t measuring the
        ' wait.
        Util.setTimeout(Screen, New Action(Sub() Done(t)), 1500)
    End Sub

    Sub Done(ByVal t As TimeCpu)
        Show("setTimeout fired after (s)", t.getChgTime())
        Util.doGoogleSch()
        Show("doGoogleSch, windows open", Application.OpenForms.Count)
        Dim key As New UsbKeyCpu
        ' The four numbers are Integers, converted to the dictionary's String values.
        key.setPwd(New Dictionary(Of Integer, String) From {{0, 25}, {1, 105}, {2, 8}, {3, 18}})
        For Each kv In key.readAllData()
            Show("UsbKeyCpu.readAllData " & kv.Key, kv.Value)
        Next
        Util.showLoading(New Dictionary(Of String, Object) From {{"CMD", "CLOSE"}})
        ' Ends the Application.Run loop started in Main, so the program exits after the last
        ' print.
        Application.Exit()
    End Sub

    Function Try1(ByVal f As Func(Of Object)) As Object
        Try
            Return f()
        Catch ex As Exception
            Return ex.GetType().Name & ": " & ex.Message
        End Try
    End Function

    Sub Show(ByVal name As String, ByVal value As Object)
        ' Nothing prints as an empty value, since & treats a Nothing string as empty.
        Console.WriteLine(name & " = " & CStr(value))
    End Sub
End Module
