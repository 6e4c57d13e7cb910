''' <summary>
''' Keeps an in-memory dictionary of configuration entries keyed by id, filled from the SQL table
''' "myconfig" through the injected SQL object and extended with values that exist only for the
''' session. The constructor loads every row first. It then adds the first non-empty network adapter
''' address, the language value from the utility object, and two print settings read under keys
''' prefixed with that address. get_config reads entries and reget_config reloads rows;
''' replace_config and replace_config_sp write a row with REPLACE INTO and copy it into the
''' dictionary, while TmpTo_config stores values only in memory. Both write methods read
''' MEMBER_INFO("SN") once they build SQL, and LANGDATA when the id is missing, so setMEMBER_INFO
''' and setLANGDATA must run first.
''' </summary>
Public Class _PelratecConfig 'LOCALDB 設定檔
    Dim Data As Collections.Generic.Dictionary(Of String, Object) = New Collections.Generic.Dictionary(Of String, Object)
    Dim ConfigTab ' 設定檔的名稱
    Dim PelratecUtil, objSQL
    Dim LANGDATA ' 語系資料
    Dim MEMBER_INFO
    Function setLANGDATA(inLANGDATA)
        LANGDATA = inLANGDATA
        Return ""
    End Function

    Function setMEMBER_INFO(inMEMBER_INFO)
        MEMBER_INFO = inMEMBER_INFO
        Return ""
    End Function

    Public Sub New(PelratecUtilObj, sqlObj)

        Dim NicObj
        Dim tmpdata
        Dim RetObj
        Dim SET_LANGV

        Dim SETLANG As Collections.Generic.Dictionary(Of String, String) = New Collections.Generic.Dictionary(Of String, String)

        PelratecUtil = PelratecUtilObj
        objSQL = sqlObj
        ConfigTab = "myconfig"
        ' Must run before the address-prefixed print lookups below, which read from the loaded
        ' rows.
        reget_config("", "")
        Dim MacAddr = ""


        ' Keeps the first adapter, in enumeration order, whose physical address string is
        ' non-empty.
        For Each NicObj In System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()

            MacAddr = NicObj.GetPhysicalAddress.ToString
            If MacAddr <> "" Then
                Exit For
            End If
        Next
        TmpTo_config("MAC", MacAddr)




        SETLANG("LANG") = ""

        RetObj = PelratecUtil.SetLang("get", SETLANG)

        ' Val turns the returned language text into a number; non-numeric text gives 0.
        SET_LANGV = Val(RetObj("LANG"))

        TmpTo_config("LANG", SET_LANGV)

        Try '列印抬頭
            tmpdata = MacAddr & "_INVOICE_PRINT_TITLE"
            ' get_config swallows lookup errors and returns Nothing, so a missing row stores
            ' Nothing here rather than reaching the Catch.
            TmpTo_config("INVOICE_PRINT_TITLE", get_config(tmpdata, "cont1"))
        Catch ex As Exception
            TmpTo_config("INVOICE_PRINT_TITLE", "")
        End Try

        Try '列印住址
            tmpdata = MacAddr & "_INVOICE_PRINT_ADD"
            TmpTo_config("INVOICE_PRINT_ADD", get_config(tmpdata, "cont1"))
        Catch ex As Exception
            TmpTo_config("INVOICE_PRINT_ADD", "")
        End Try


    End Sub

    Public Function get_config(KeyStr, Col)
        Dim RetObj = Nothing
        Try
            ' Returns the whole entry when Col is blank, otherwise that column of it; a missing
            ' key or column yields Nothing.
            RetObj = Data(KeyStr)
            If Trim(Col) <> "" Then
                RetObj = RetObj(Col)
            End If
        Catch ex As Exception

        End Try
        Return RetObj
    End Function
    '重新更新設定檔
    Public Function reget_config(KeyStr, Col)
        Dim ItemRes
        Dim RetObj
        Dim retresult = Nothing
        Dim SQL = "SELECT id 	,subkey ,cont1 	,cont2 FROM " & ConfigTab
        If Not (KeyStr = "") Then
            ' Doubles single quotes so the id fits inside the literal, e.g. a'b becomes 'a''b'.
            SQL &= " WHERE id=trim('" & Replace(KeyStr, "'", "''") & "')"
        End If
        RetObj = objSQL.query_SQL(SQL, "all", MsgBoxResult.No)

        For Each ItemRes In RetObj
            Dim itemkey = ItemRes.value
            ' Replaces any cached entry with the same id; retresult is True only if at least one
            ' row came back.
            Data(itemkey("id")) = itemkey
            retresult = True
        Next

        If Not (KeyStr = "") Then
            ' With a key, the result becomes the requested entry or column instead of True.
            retresult = get_config(KeyStr, Col)
        End If

        Return retresult
    End Function
    '更新設定檔
    Public Function replace_config_sp(DatObj)
        Dim skey, item
        Dim RetObj = Nothing
        Dim setSql = ""
        Try
            ' A missing id shows a message and returns Nothing before any SQL is built.
            skey = Trim(DatObj("id"))
        Catch ex As Exception
            MsgBox(LANGDATA("PARERR"))
            Return RetObj
        End Try
        For Each item In DatObj
            ' Lowercased column pairs, e.g. id=A and cont1=x give "id = 'A',cont1 = 'x',"; Mid
            ' below drops the last comma.
            setSql = setSql & LCase(item.key) & " = '" & Replace(item.value, "'", "''") & "',"
        Next
        setSql = Trim(setSql)
        If Not (setSql = "") Then
            setSql = " REPLACE INTO " & ConfigTab & " SET " & Mid(setSql, 1, Len(setSql) - 1)
            setSql = setSql & " , mdi_date=" & objSQL.check_text(_MyToDayObj("main"))
            setSql = setSql & " , mdi_no =" & MEMBER_INFO("SN")

            ' When query_SQL returns an Exception, Nothing comes back and the cache stays
            ' unchanged.
            If TypeOf objSQL.query_SQL(setSql, "", MsgBoxResult.No) Is Exception Then Return RetObj
            RetObj = True
            Data(skey) = DatObj
        End If
        Return RetObj
    End Function

    Public Function replace_config(DatObj)
        Dim RetObj = Nothing
        Dim ItemKey = ""

        Dim KeySql = ""
        Dim KeyVal = ""
        Dim skey, item
        Dim setSql = ""
        Try
            skey = Trim(DatObj("id"))
        Catch ex As Exception
            MsgBox(LANGDATA("PARERR"))
            Return RetObj
        End Try
        For Each item In DatObj
            ItemKey = item.key
            setSql = setSql & LCase(ItemKey) & " = " & objSQL.check_text(item.value) & ","
            ' Column names and values are appended in the same order so the VALUES list lines up.
            KeySql = KeySql & LCase(item.key) & ","
            KeyVal = KeyVal & objSQL.check_text(item.value) & ","
        Next
        setSql = Trim(setSql)
        If Not (setSql = "") Then
            '寫入SQL LITE 設定檔案
            KeySql = KeySql & "mdi_date,mdi_no,"
            ' Adds today's date and the member SN; the SN is inserted without quoting.
            KeyVal = KeyVal & objSQL.check_text(_MyToDayObj("main")) & "," & MEMBER_INFO("SN") & ","
            Dim REPSQL = "REPLACE INTO " & ConfigTab & " (" & Mid(KeySql, 1, Len(KeySql) - 1)
            REPSQL = REPSQL & ") VALUES (" & Mid(KeyVal, 1, Len(KeyVal) - 1) & ");"
            objSQL.query_SQL(REPSQL, "", MsgBoxResult.No)
            ' True is set whenever a column list was built, regardless of the query result.
            RetObj = True
            Data(skey) = DatObj

        End If

        Return RetObj
    End Function

    '存暫存值
    Public Function TmpTo_config(keystr, value)
        Dim retobj = Nothing
        Dim skey = Trim(keystr)
        ' Overwrites any entry, including one loaded from the table, without touching the
        ' database.
        Data(skey) = value
        Return retobj
    End Function

    Public Function _MyToDayObj(mode)
        Dim retObj = ""
        ' "main" gives text shaped yyyy-MM-dd, "detial" adds the time, and any other mode returns
        ' the current DateTime itself rather than text.
        Select Case mode
            Case "main" '日期到日
                retObj = Format(Now(), "yyyy-MM-dd")
            Case "detial" '日期到秒
                retObj = Format(Now(), "yyyy-MM-dd HH:mm:ss")
            Case Else '日期全部
                retObj = Now()
        End Select
        Return retObj
    End Function
End Class
