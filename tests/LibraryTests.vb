Imports System.IO
Imports JalneBex

''' <summary>The two libraries: sqLiteCpu (schema, queries, config store) and JalneBex (INI and
''' language files, encodings, web calls, files, timers, USB key).</summary>
<Collection("program")>
Public Class LibraryTests

    ''' <summary>Runs body with a fresh temporary folder as the current folder (the libraries'
    ''' relative paths: ./Data/, .\my.ini, .\lang\), holding copies of the named files.</summary>
    Private Sub InFolder(ByVal body As Action(Of String), ParamArray copies() As String)
        LoggedIn() ' the program starts in its own folder first
        ' home is read after LoggedIn, so the copies come from the program's folder and the
        ' Finally returns there.
        Dim home = Directory.GetCurrentDirectory()
        ' A GUID in N form gives each call its own folder, so no two runs share a test.db or a
        ' my.ini.
        Dim dir = Path.Combine(Path.GetTempPath(), "myhouse_lib_" & Guid.NewGuid().ToString("N"))
        ' Data and lang are made even when nothing is copied into them, so the libraries' ./Data/
        ' and .\lang\ paths resolve and writes such as lang/x.lng succeed.
        Directory.CreateDirectory(Path.Combine(dir, "Data"))
        Directory.CreateDirectory(Path.Combine(dir, "lang"))
        For Each f In copies
            ' Each name keeps its relative path, so Data/post_a1 lands in the new Data folder; a
            ' missing source file makes File.Copy throw before body runs.
            File.Copy(Path.Combine(home, f), Path.Combine(dir, f))
        Next
        Directory.SetCurrentDirectory(dir)
        Try
            body(dir)
        Finally
            ' The current folder is restored before the delete, and both run even when body fails,
            ' so later tests in the collection resolve relative paths from the program's folder
            ' again.
            Directory.SetCurrentDirectory(home)
            Directory.Delete(dir, True)
        End Try
    End Sub

    ''' <summary>
    ''' These schema scripts are copied into Data for most tests; a test that needs a bad script
    ''' leaves one out of the copy and writes it itself.
    ''' </summary>
    Private Shared ReadOnly Scripts As String() = {"Data/myconfig", "Data/post_a1", "Data/post_a2", "Data/other"}

    <Fact>
    Public Sub SchemaBuildsEveryTableAndItsDefaultRowsOnce()
        InFolder(Sub(dir)
                     ' The second pass reconnects to the same test.db, so it checks that building
                     ' over an existing schema adds no table or default row twice: my_user must
                     ' still hold 1 row and goods_cat_main 2 distinct ca_io values.
                     For Each pass In {1, 2}
                         Dim db As New sqLiteCpu.sqLiteCpu
                         Assert.True(db.conn_SQL(False, "test.db"))
                         For Each t In {"myconfig", "post_a1", "post_a2", "my_user", "cust", "house", "goods_cat_main", "goods_cat_2", "accounts", "notice_log"}
                             Assert.Equal(1, db.IsTableExist(t))
                         Next
                         ' The default administrator's powers come back as one comma list, the six
                         ' keys that open the main menus.
                         Assert.Equal("sys,memb,cust,goods,house,sms", db.query_SQL("SELECT ur_power FROM my_user WHERE ur_id='admin' AND ur_pwd='admin' AND ur_quit=0", "one", MsgBoxResult.No))
                         Assert.Equal(2L, db.query_SQL("SELECT count(DISTINCT ca_io) FROM goods_cat_main", "one", MsgBoxResult.No))
                         Assert.Equal(1L, db.query_SQL("SELECT count(*) FROM my_user", "one", MsgBoxResult.No))
                         ' A real and a missing column on house cover both answers of
                         ' IsColumnExist.
                         Assert.True(db.IsColumnExist("house", "he_idx"))
                         Assert.False(db.IsColumnExist("house", "nosuch"))
                         db.Dispose_SQL()
                     Next
                 End Sub, Scripts)
    End Sub

    <Fact>
    Public Sub SchemaWithAFailingStatementIsRolledBackWhole()
        InFolder(Sub(dir)
                     ' The script's first statement is valid and its second fails, so a whole
                     ' rollback can be told apart from a partial one.
                     File.WriteAllText("Data/post_a1", "CREATE TABLE post_a1 (p1_sn INTEGER);INSERT INTO nosuch VALUES (1)")
                     Dim db As New sqLiteCpu.sqLiteCpu
                     ' conn_SQL still returns True after the failure; the failure shows only as
                     ' one message and the absent tables.
                     Dim msgs = Shown(Sub() Assert.True(db.conn_SQL(False, "test.db")))
                     Assert.Single(msgs)
                     Assert.Contains("no such table: nosuch", msgs(0))
                     ' myconfig comes from another, valid script, so its absence shows that the
                     ' scripts are undone together as one unit.
                     Assert.Equal(0, db.IsTableExist("myconfig"))
                     Assert.Equal(0, db.IsTableExist("post_a1"))
                     ' The failing SQL text is logged to debug_0.txt in the current folder.
                     Assert.Contains("INSERT INTO nosuch", File.ReadAllText("debug_0.txt"))
                     db.Dispose_SQL()
                 End Sub, "Data/myconfig", "Data/post_a2", "Data/other")
    End Sub

    <Fact>
    Public Sub QueriesRunInEachModeAndAnErrorIsShownOrHandedBack()
        InFolder(Sub(dir)
                     Dim db As New sqLiteCpu.sqLiteCpu
                     db.conn_SQL(False, "test.db")
                     ' check_text turns the name into trim('O''Neil') and the blank mobile into
                     ' '', so the dictionary holds SQL-ready values beside the TABLE key that
                     ' names the target table.
                     Dim row As New Dictionary(Of String, Object) From {{"TABLE", "cust"}, {"ct_name", db.check_text("O'Neil")}, {"ct_mob", db.check_text("  ")}}
                     Assert.True(db.query_SQL(row, "insert", MsgBoxResult.No))
                     ' LAST_ID holds the key of the row the insert just made.
                     Dim sn = db.LAST_ID
                     Assert.Equal("O'Neil", db.query_SQL("SELECT ct_name FROM cust WHERE ct_sn=" & sn, "one", MsgBoxResult.No))
                     ' Putting ct_sn into the same dictionary makes replace overwrite that row;
                     ' the count of 1 below shows that no second row appeared.
                     row("ct_sn") = sn
                     row("ct_name") = db.check_text("Ng")
                     db.query_SQL(row, "replace", MsgBoxResult.No)
                     Dim all = db.query_SQL("SELECT ct_sn, ct_name, ct_mob FROM cust", "all", MsgBoxResult.No)
                     Assert.Equal(1, all.Count)
                     Assert.Equal("Ng", all(0)("ct_name"))
                     ' The blank mobile was stored as '' and reads back as an empty string, not
                     ' Nothing.
                     Assert.Equal("", all(0)("ct_mob"))
                     ' With one, a query that matches no row gives Nothing rather than an error.
                     Assert.Null(db.query_SQL("SELECT ct_name FROM cust WHERE ct_sn=-1", "one", MsgBoxResult.No))
                     ' An empty mode runs a statement with no result set and returns True on
                     ' success.
                     Assert.True(db.query_SQL("UPDATE cust SET ct_tel='1'", "", MsgBoxResult.No))
                     Dim ds As New DataSet
                     ' check_like wraps N in % signs, so the LIKE matches the renamed row; Adapter
                     ' mode returns an adapter that the caller fills.
                     db.query_SQL("SELECT * FROM cust WHERE ct_name LIKE " & db.check_like("N"), "Adapter", MsgBoxResult.No).Fill(ds, "cust")
                     Assert.Equal("1", ds.Tables("cust").Rows(0)("ct_tel"))
                     ' Yes hands the error back without a message; No shows it and writes debug_0.txt.
                     Assert.IsType(Of Data.SQLite.SQLiteException)(db.query_SQL("SELECT nosuch FROM cust", "one", MsgBoxResult.Yes))
                     ' debug_0.txt appears only after the No call below, so its absence here shows
                     ' that Yes writes nothing.
                     Assert.False(File.Exists("debug_0.txt"))
                     Dim msgs = Shown(Sub() Assert.IsType(Of Data.SQLite.SQLiteException)(db.query_SQL("SELECT nosuch FROM cust", "one", MsgBoxResult.No)))
                     Assert.Contains("no such column: nosuch", msgs.Single())
                     Assert.True(File.Exists("debug_0.txt"))
                     ' my_SQLHandling: no error is 0; an error shows its message and is 1.
                     Assert.Equal(0, db.my_SQLHandling(True, 1062, "dup"))
                     Dim err = db.query_SQL("SELECT nosuch FROM cust", "one", MsgBoxResult.Yes)
                     ' The exception handed back by the Yes call is passed in as the result to
                     ' judge.
                     msgs = Shown(Sub() Assert.Equal(1, db.my_SQLHandling(err, 1062, "dup")))
                     Assert.Contains("SQL Error", msgs.Single())
                     db.Dispose_SQL()
                 End Sub, Scripts)
    End Sub

    <Fact>
    Public Sub ValueHelpersQuoteForSql()
        Dim db As New sqLiteCpu.sqLiteCpu
        ' Single quotes are doubled and the text is wrapped in trim(...); blank text yields the
        ' bare literal '' with no trim.
        Assert.Equal("trim('a''b')", db.check_text("a'b"))
        Assert.Equal("''", db.check_text("  "))
        ' Trace: 50\%' becomes %50\\%''% inside quotes, as the backslash and the quote are
        ' doubled, the % stays, and a % is added at each end.
        Assert.Equal("'%50\\%''%'", db.check_like("50\%'"))
        ' Blank input gives an empty string, not a quoted pattern.
        Assert.Equal("", db.check_like(" "))
        ' Only the leading digits count, so 12abc gives 12.0.
        Assert.Equal(12.0, db.check_integer("12abc"))
        Dim util As New _PelratecUtil
        ' check_mycod64 takes the util instance for its encoding; blank text gives the bare NULL
        ' keyword.
        Assert.Equal("NULL", db.check_mycod64(" ", util))
        ' The expected value is built with my_cod64V3 itself, so this checks the trim('...')
        ' wrapping, not the encoding.
        Assert.Equal("trim('" & util.my_cod64V3("pw", "") & "')", db.check_mycod64("pw", util))
    End Sub

    <Fact>
    Public Sub ConfigStoreReadsWritesAndKeepsTheLanguage()
        InFolder(Sub(dir)
                     ' LANG=1 in my.ini is what get_config("LANG", "") returns below, as the
                     ' number 1.
                     File.WriteAllText("my.ini", "[VER]" & vbCrLf & "LANG=1" & vbCrLf)
                     Dim db As New sqLiteCpu.sqLiteCpu
                     db.conn_SQL(False, "test.db")
                     db.query_SQL("INSERT INTO myconfig (id, cont1) VALUES ('_INVOICE_PRINT_TITLE', 'T')", "", MsgBoxResult.No)
                     Dim cfg As New sqLiteCpu._PelratecConfig(New _PelratecUtil, db)
                     ' SN 7 is what replace_config writes into mdi_no, as the joined read below
                     ' shows.
                     cfg.setMEMBER_INFO(New Dictionary(Of String, String) From {{"SN", "7"}})
                     Assert.Equal(1, cfg.get_config("LANG", ""))
                     Assert.Null(cfg.get_config("nosuch", "cont1"))
                     Assert.True(cfg.replace_config(New Dictionary(Of String, Object) From {{"id", "SMS_ID"}, {"cont1", "demo"}}))
                     ' The expected text is cont1, the member SN and today's date in yyyy-MM-dd,
                     ' joined by slashes: demo/7/ followed by today.
                     Assert.Equal("demo/7/" & Format(Now, "yyyy-MM-dd"), db.query_SQL("SELECT cont1 || '/' || mdi_no || '/' || mdi_date FROM myconfig WHERE id='SMS_ID'", "one", MsgBoxResult.No))
                     db.query_SQL("UPDATE myconfig SET cont1='other' WHERE id='SMS_ID'", "", MsgBoxResult.No)
                     ' The row was changed behind the config object, and reget_config still
                     ' returns the new value, read from the database.
                     Assert.Equal("other", cfg.reget_config("SMS_ID", "cont1"))
                     ' MySQL's REPLACE ... SET is refused by SQLite: its message shows and nothing is written.
                     Dim written As Object = True
                     Dim msgs = Shown(Sub() written = cfg.replace_config_sp(New Dictionary(Of String, Object) From {{"id", "X"}, {"cont1", "y"}}))
                     Assert.Contains("SQL Error", msgs.Single())
                     Assert.Null(db.query_SQL("SELECT cont1 FROM myconfig WHERE id='X'", "one", MsgBoxResult.No))
                     ' The failure is handed back, and the cache keeps what the database holds.
                     Assert.Null(written)
                     ' get_config finds no X, so the failed write left nothing cached for it.
                     Assert.Null(cfg.get_config("X", "cont1"))
                     db.Dispose_SQL()
                 End Sub, Scripts)
    End Sub

    <Fact>
    Public Sub IniFilesAndLanguageFilesAreReadAndWritten()
        InFolder(Sub(dir)
                     Dim ini As New IniClass(".\t.ini")
                     ' A file that does not exist yet reads as an empty string.
                     Assert.Equal("", ini.GetIniValue("VER", "LANG"))
                     ini.MdiIniValue("VER", "LANG", "2")
                     ini.MdiIniValue("DATA", "HOST", "a")
                     ini.MdiIniValue("VER", "HI", "x")
                     ' Section and key match without regard to case, so this rewrites the existing
                     ' LANG line in VER, and the key is written in the new case.
                     ini.MdiIniValue("ver", "lang", "1")
                     ' New keys go to the end of their section and new sections to the end of the
                     ' file, so HI follows lang and DATA comes last.
                     Assert.Equal({"[VER]", "lang=1", "HI=x", "[DATA]", "HOST=a"}, File.ReadAllLines("t.ini"))
                     Assert.Equal("1", ini.GetIniValue("VER", "LANG"))
                     ' A key is looked up in its own section only: LANG exists in VER but not in
                     ' DATA.
                     Assert.Equal("", ini.GetIniValue("DATA", "LANG"))
                     ' The first line holds a literal \n, the second is padded and has two :=
                     ' marks, and the third has none.
                     File.WriteAllText("lang/x.lng", "A:=one\ntwo" & vbCrLf & "  B:=b:=c  " & vbCrLf & "junk" & vbCrLf)
                     Dim lang = ini.GetLangInfo(".\lang\x.lng")
                     ' A literal \n in a value becomes a CRLF line break.
                     Assert.Equal("one" & vbCrLf & "two", lang("A"))
                     ' The line is trimmed and only the text between the first and second := is
                     ' kept, so b:=c gives b.
                     Assert.Equal("b", lang("B"))
                     ' The junk line without := is skipped, leaving 2 entries.
                     Assert.Equal(2, ini.LANGDATA.Count)
                     ' SetLang: write, then get and init read my.ini.
                     Dim util As New _PelratecUtil
                     ' The padded " 1 " comes back from get as 1, so write stores it trimmed.
                     util.SetLang("write", New Dictionary(Of String, String) From {{"LANG", " 1 "}})
                     Assert.Equal("1", util.SetLang("get", New Dictionary(Of String, String) From {{"LANG", ""}})("LANG"))
                     ' init loads the language file for LANG 1, the copied lang/cn.lng, into
                     ' LANGDATA.
                     util.SetLang("init", Nothing)
                     Assert.Equal("收入", util.LANGDATA("INCOME"))
                     ' With no name, ChkSpcGoods gives the language file's no-data text; x, which
                     ' is not a key, comes back unchanged, while OUTCOME is looked up in the file.
                     Assert.Equal("查无资料", util.ChkSpcGoods(1, Nothing))
                     Assert.Equal("x", util.ChkSpcGoods(1, "x"))
                     Assert.Equal("支出", util.ChkSpcGoods(-1, "OUTCOME"))
                 End Sub, "lang/cn.lng")
    End Sub

    <Fact>
    Public Sub EncodingsAndChecksGiveKnownValues()
        Dim util As New _PelratecUtil
        ' Text mixing ASCII and CJK checks the round trip through a multi-byte encoding.
        Dim coded = util.my_cod64V3("admin 密碼", "")
        ' The coded form carries no = padding.
        Assert.DoesNotContain("=", coded)
        Assert.Equal("admin 密碼", util.my_cod64V3(coded, "decode"))
        ' Decoding rejects a coded string whose first character is changed to 2, and gives
        ' Nothing.
        Assert.Null(util.my_cod64V3("2" & coded.Substring(1), "decode"))
        ' Blank input encodes to Nothing.
        Assert.Null(util.my_cod64V3(" ", ""))
        ' Text that is not valid Base64 comes back unchanged instead of raising.
        Assert.Equal("not base64!", util.DecodeBase64("utf-8", "not base64!"))
        Assert.Equal("YWJj", util.EncodeBase64("utf-8", "abc"))
        ' 3421780262 is the standard CRC-32 check value of 123456789, returned as decimal text;
        ' the MD5 of abc below is also the standard test vector.
        Assert.Equal("3421780262", util.getCrc32("123456789"))
        Assert.Equal("900150983cd24fb0d6963f7d28e17f72", util.getMd5Hash("abc"))
        ' AxBin pads to eight binary digits: 5 is 101, which becomes 00000101.
        Assert.Equal("00000101", util.AxBin(5))
        Assert.Equal(1, util.ReadByteX(5, 6))
        Assert.Equal(0, util.ReadByteX(5, 0))
        Assert.Equal(1, util.ReadByteX(1, 9))
        Dim x As New XOREncryption("key")
        ' Decoding with the same key restores the encoded text.
        Assert.Equal("my house", x.TurnUncode(x.TurnEncode("my house")))
        ' Only 3 is accepted for the bounds 3 and 4, so the call is checked without depending on
        ' chance.
        Dim r = util.myRandom(3, 4)
        Assert.Equal(3, r)
    End Sub

    <Fact>
    Public Sub FilesAreWrittenAppendedReadAndDeleted()
        InFolder(Sub(dir)
                     Dim util As New _PelratecUtil
                     ' The third argument picks the kind of entry: 0 writes start..... before the
                     ' text and 1 writes err:.
                     util.TwriteFile("log.txt", "a", 0)
                     util.TwriteFile("log.txt", "b", 1)
                     ' Each entry takes two lines, so the two texts sit at indexes 1 and 3.
                     Dim lines = File.ReadAllLines("log.txt")
                     Assert.Equal({"start.....a", "err:b"}, {lines(1), lines(3)})
                     ' TreadFile returns the whole file, whose last entry is err:b.
                     Assert.EndsWith("err:b", util.TreadFile("log.txt", 0))
                     util.TdelFile("log.txt")
                     Assert.False(File.Exists("log.txt"))
                 End Sub)
    End Sub

    <Fact>
    Public Sub UsbKeyStandInReportsNoKey()
        Dim key As New UsbKeyCpu
        ' The password table is keyed by the positions 0 to 3.
        key.setPwd(New Dictionary(Of Integer, String) From {{0, 25}, {1, 105}, {2, 8}, {3, 18}})
        Dim read = key.readAllData()
        ' When no key is attached, Err is the only entry, and it holds the lock status -1.
        Assert.Equal({"Err"}, read.Keys)
        Assert.Equal("The Status of Reading Lock = -1", read("Err"))
    End Sub

    <Fact>
    Public Sub TimeoutFiresOnceOnTheFormsThreadAndLoadingScreenShowsItsMessage()
        ' fired adds each n passed in, so 1 means one call with 1; firedOn starts at -1 so that an
        ' unset id cannot match uiThread.
        Dim fired = 0, firedOn As Integer = -1
        Dim util As New _PelratecUtil
        Dim loading As Form = Nothing
        Run(Sub()
                loading = New Form
                loading.Controls.Add(New PictureBox With {.Name = "PictureBox_loading"})
                loading.Controls.Add(New Label With {.Name = "Label_msg"})
                loading.Show()
                ' setTimeout starts on the forms thread with the form, a 50 ms delay and the
                ' argument 1.
                util.setTimeout(loading, New Action(Of Integer)(Sub(n)
                                                                   fired += n
                                                                   firedOn = Threading.Thread.CurrentThread.ManagedThreadId
                                                               End Sub), 50, 1)
            End Sub)
        ' 600 ms is many times the 50 ms delay, so the callback has run before the checks.
        Threading.Thread.Sleep(600)
        Dim uiThread = -2
        ' Run executes on the forms thread, so this reads that thread's id to compare with the
        ' callback's.
        Run(Sub() uiThread = Threading.Thread.CurrentThread.ManagedThreadId)
        Assert.Equal(1, fired)
        Assert.Equal(uiThread, firedOn)
        Run(Sub()
                ' INIT gives showLoading the form, width and height; OPEN takes only the message,
                ' so INIT must come first.
                util.showLoading(New Dictionary(Of String, Object) From {{"CMD", "INIT"}, {"OBJ", loading}, {"W", 300}, {"H", 100}})
                util.showLoading(New Dictionary(Of String, Object) From {{"CMD", "OPEN"}, {"MSG", "wait"}})
                ' OPEN shows the form, puts the message in Label_msg and applies the width from
                ' INIT.
                Assert.True(loading.Visible)
                Assert.Equal("wait", loading.Controls("Label_msg").Text)
                Assert.Equal(300, loading.Width)
                util.showLoading(New Dictionary(Of String, Object) From {{"CMD", "CLOSE"}})
                Assert.False(loading.Visible)
                loading.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub WebCallsReachTheUpdateServerAndTheIpService()
        ' The folder name is fixed, so it is emptied first; sms_accounts.txt and an empty update
        ' folder are placed before the host starts.
        Dim folder = Path.Combine(Path.GetTempPath(), "myhouse_web_lib")
        If Directory.Exists(folder) Then Directory.Delete(folder, True)
        Directory.CreateDirectory(Path.Combine(folder, "update"))
        File.WriteAllText(Path.Combine(folder, "sms_accounts.txt"), "")
        StartWebHost(folder)
        Dim util As New _PelratecUtil
        Dim here = Directory.GetCurrentDirectory()
        ' With no zip in update, chkUpdate returns an empty string.
        Assert.Equal("", util.chkUpdate(here))
        File.WriteAllText(Path.Combine(folder, "update", "myhouse_1.0.1.zip"), "")
        Assert.Equal("1.0.0.0:1.0.1", util.chkUpdate(here))
        ' GetIP asks the local host, so it returns the loopback address.
        Assert.Equal("127.0.0.1", util.GetIP())
        StopWebHost()
    End Sub
End Class
