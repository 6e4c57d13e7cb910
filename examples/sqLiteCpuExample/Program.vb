' sqLiteCpu as a caller uses it: a database in a temporary folder built from the Data/ scripts,
' queries in each mode, the table and column checks, the value helpers and the config store.
Module Program
    Sub Main()
        ' The Data scripts and my.ini are copied into a temporary folder that becomes the current
        ' directory, so relative names such as "example.db" resolve there.
        Dim home = AppDomain.CurrentDomain.BaseDirectory
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "sqLiteCpuExample")
        IO.Directory.CreateDirectory(IO.Path.Combine(dir, "Data"))
        For Each f In IO.Directory.GetFiles(IO.Path.Combine(home, "Data"))
            ' Overwrite is on, so a second run replaces the copies left by the first.
            IO.File.Copy(f, IO.Path.Combine(dir, "Data", IO.Path.GetFileName(f)), True)
        Next
        IO.File.Copy(IO.Path.Combine(home, "my.ini"), IO.Path.Combine(dir, "my.ini"), True)
        IO.Directory.SetCurrentDirectory(dir)

        Dim db As New sqLiteCpu.sqLiteCpu
        Show("conn_SQL", db.conn_SQL(False, "example.db"))
        Show("IsTableExist(cust)", db.IsTableExist("cust"))
        Show("IsColumnExist(cust, ct_mob)", db.IsColumnExist("cust", "ct_mob"))
        Show("check_text(O'Neil)", db.check_text("O'Neil"))
        Show("check_like(50%)", db.check_like("50%"))
        Show("check_integer(12abc)", db.check_integer("12abc"))
        Dim util As New JalneBex._PelratecUtil
        Show("check_mycod64(secret)", db.check_mycod64("secret", util))

        ' "TABLE" names the table; the other entries are column values, here passed through
        ' check_text first.
        Dim row As New Dictionary(Of String, Object) From {{"TABLE", "cust"}, {"ct_name", db.check_text("O'Neil")}, {"ct_mob", db.check_text("0912345678")}}
        Show("insert", db.query_SQL(row, "insert", MsgBoxResult.No))
        Show("LAST_ID", db.LAST_ID)
        ' LAST_ID is read after the insert and selects that same row back.
        Show("one", db.query_SQL("SELECT ct_name FROM cust WHERE ct_sn=" & db.LAST_ID, "one", MsgBoxResult.No))
        Show("plain", db.query_SQL("UPDATE cust SET ct_tel='02-1234' WHERE ct_sn=" & db.LAST_ID, "", MsgBoxResult.No))
        ' The "all" result is walked as pairs whose value is a row indexed by column name.
        For Each r In db.query_SQL("SELECT ct_sn, ct_name, ct_tel FROM cust", "all", MsgBoxResult.No)
            Show("all row " & r.Key, r.Value("ct_sn") & " / " & r.Value("ct_name") & " / " & r.Value("ct_tel"))
        Next
        Dim ds As New Data.DataSet
        ' "adapter" hands back an adapter, and Fill puts its rows into table "t" of the DataSet.
        db.query_SQL("SELECT * FROM goods_cat_main", "adapter", MsgBoxResult.No).Fill(ds, "t")
        Show("adapter rows", ds.Tables("t").Rows.Count)
        ' The column doesn't exist; with MsgBoxResult.Yes the example prints the type of whatever
        ' query_SQL returns instead.
        Show("error handed back", HandedBack(db).GetType().Name)

        Dim cfg As New sqLiteCpu._PelratecConfig(util, db)
        cfg.setMEMBER_INFO(New Dictionary(Of String, String) From {{"SN", "1"}})
        Show("config LANG", cfg.get_config("LANG", ""))
        Show("replace_config", cfg.replace_config(New Dictionary(Of String, Object) From {{"id", "SMS_ID"}, {"cont1", "demo"}}))
        ' Reads back the cont1 value just stored under SMS_ID.
        Show("reget_config", cfg.reget_config("SMS_ID", "cont1"))
        cfg.TmpTo_config("DataFromat", "yyyy-MM-dd")
        Show("TmpTo_config/get_config", cfg.get_config("DataFromat", ""))
        Show("_MyToDayObj(main)", cfg._MyToDayObj("main"))
        Show("Dispose_SQL", db.Dispose_SQL())
    End Sub

    ' query_SQL names its caller's caller in the debug output, so it is called a frame deeper.
    Function HandedBack(ByVal db As sqLiteCpu.sqLiteCpu) As Object
        Return db.query_SQL("SELECT nosuch FROM cust", "one", MsgBoxResult.Yes)
    End Function

    Sub Show(ByVal name As String, ByVal value As Object)
        Console.WriteLine(name & " = " & CStr(value))
    End Sub
End Module
