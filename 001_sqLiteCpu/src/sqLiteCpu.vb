'物件所需powershell：Install-Package System.Data.SQLite
Imports System.Data.SQLite '載入SQLite模組

Imports System.IO 'for debug 輸出檔案功能
Public Class sqLiteCpu
    ''' <summary>
    ''' Shared connection used by every query method; conn_SQL must run first, and Dispose_SQL
    ''' releases it.
    ''' </summary>
    Public conn As SQLiteConnection
    ''' <summary>
    ''' When 1, conn_SQL builds the schema through SqlSchema inside a transaction after opening the
    ''' connection; any other value skips that step.
    ''' </summary>
    Public _isCreate = 1
    Public objSQL
    '放最後insert的id
    Public LAST_ID = ""
    ''' <summary>
    ''' Returns True when the connection opened and any schema step finished, else False after
    ''' showing the error; showmsg is compared with True, so "True" shows the completion box.
    ''' </summary>
    Function conn_SQL(showmsg As String, dbFile As String)
        ' 建立連線，並設定好資料庫檔案名稱
        ' https://system.data.sqlite.org/index.html/doc/trunk/www/index.wiki
        Dim sb As New SQLiteConnectionStringBuilder '設定連線用的物件
        Dim connectionString As String
        Try
            ' SQLite would also create a missing file on Open, but creating it here first keeps
            ' that step inside this Try.
            If Not File.Exists(dbFile) Then
                SQLiteConnection.CreateFile(dbFile)
            End If
            sb.DataSource = dbFile
        Catch ex As Exception
            MsgBox("SQL Error: " + ex.Message) 'SQL 執行錯誤
            Return False
        End Try

        connectionString = sb.ConnectionString
        conn = New SQLiteConnection(connectionString)
        Dim trans As Object = Nothing

        Try 'SQL Update & Insert segment
            'Open Database
            conn.Open()  '連線資料庫
            ' The schema is committed only when SqlSchema reports SchemaRS True, otherwise rolled
            ' back, so a partly built schema is not kept.
            If _isCreate = 1 Then
                trans = conn.BeginTransaction()
                Dim schema As New SqlSchema(Me)
                If schema.SchemaRS = True Then
                    trans.Commit()
                Else
                    trans.Rollback()
                End If
                trans = Nothing
            End If
            If showmsg = True Then
                MsgBox("SQL segment finished") '完成SQL segment
            End If
            Return True
        Catch ex As Exception
            ' Disposing an uncommitted ADO.NET transaction rolls it back.
            If trans IsNot Nothing Then trans.Dispose() '未完成的交易回復
            MsgBox("SQL Error: " + ex.Message) 'SQL 執行錯誤
        End Try

        Return False
    End Function
    ''' <summary>
    ''' Needs conn_SQL to have succeeded first, since conn is used without a null check.
    ''' </summary>
    Function Dispose_SQL()
        conn.Dispose()
        conn = Nothing
        '執行離開時要執行的動作  建立一個東西用完以後要清除的程式可以寫在下面
        Return True
    End Function
    ''' <param name="SqlStr">sql語法 </param>
    ''' <param name="mode">'ex:"insert"  需要跟table欄位相同
    '''     insert時SqlStr為obj:
    '''     Dim insert_data =  New Dictionary(Of String ,Object)
    '''     insert_data("TABLE")="table_tpre"
    '''     insert_data("利潤")=900
    '''     insert_data("貨號")="'A12321'"
    '''     pObj = query_SQL(insert_data,"insert")
    '''     INTO table_tpre (利潤,貨號) VALUES (900,'A12321')
    '''     pObj.LAST_ID  '會得到255
    '''     mode:"one" 單一欄位<br>
    '''     "all" 是dictionary<br>
    ''' "update" 跟insert一樣需要傳入欄位<br>
    ''' "adapter" sqlDbAdapter</param>
    ''' <param name="ret">sql錯誤時的處理<br>
    ''' 預設MsgBoxResult.No秀錯誤<br>
    ''' MsgBoxResult.Yes可取回錯誤類別來處理特定錯誤代碼,因此錯誤視窗則跳到debug視窗<br>
    ''' 例如:<br>
    ''' pObj = query_SQL(sSQL, "one", MsgBoxResult.Yes) <br>
    ''' If pObj = 2 Then '如果沒有這欄位<br>
    '''    'pass<br>
    ''' End If</param>
    Function query_SQL(SqlStr, mode, ret) '(字串, 搜尋類型,當有問題時如何處理)
        Dim cmd As Object
        Dim rdr As SQLiteDataReader = Nothing
        Dim _tmp As Object = ""
        Dim sql As Object = SqlStr '放現在的sql字串
        Dim data_dic As New Dictionary(Of String, Object) '資料暫存
        Dim row_dic As Dictionary(Of String, String)
        Dim sql_val As Object = ""  '資料暫存
        Dim curRowKey As Object = ""  '資料暫存

        Try
            ' Adapter mode runs nothing and returns a SQLiteDataAdapter on the shared connection
            ' for the caller to fill.
            If mode.ToLower() = "adapter" Then
                Dim s_adapter As Object = New SQLiteDataAdapter(sql, conn)
                Return s_adapter
            ElseIf (mode.ToLower() = "all") Then
                ' Builds row index to (column name to value) dictionaries; the Integer k is
                ' converted to the String key, so rows are "0", "1", and so on, and values are
                ' stored as strings.
                Dim k As Object = 0, i As Object = 0, fieldCount As Object = 0
                cmd = New SQLiteCommand(sql, conn)
                rdr = cmd.ExecuteReader
                fieldCount = rdr.FieldCount
                While rdr.Read
                    row_dic = New Dictionary(Of String, String)
                    For i = 0 To fieldCount - 1
                        curRowKey = rdr.GetName(i)
                        Try
                            sql_val = rdr.Item(curRowKey)
                            row_dic.Add(curRowKey, sql_val)
                        Catch ex As Exception
                            ' A column that cannot be read is kept with a Nothing value, so every
                            ' row has the same keys.
                            row_dic.Add(curRowKey, Nothing)
                        End Try
                    Next
                    data_dic.Add(k, row_dic)
                    row_dic = Nothing
                    k += 1
                End While
                cmd.Dispose()
                Return data_dic
            ElseIf (mode.ToLower() = "one") Then
                cmd = New SQLiteCommand(sql, conn)
                rdr = cmd.ExecuteReader()
                If rdr.HasRows Then
                    rdr.Read()
                    Try
                        If IsDBNull(rdr.Item(0)) Then
                            _tmp = Nothing
                        Else
                            _tmp = rdr.Item(0)
                        End If
                    Catch ex As Exception
                        _tmp = Nothing
                    End Try
                Else
                    _tmp = Nothing
                End If
                cmd.Dispose()
                Return _tmp
            ElseIf ((mode.ToLower() = "insert") OrElse (mode.ToLower() = "replace")) Then   '"insert into t_orderinfo ( ORDID_i ) values (@ORDID_i)"
                Dim ColumnsArray As New List(Of String)
                Dim Vals As New List(Of String)
                If Not SqlStr.ContainsKey("TABLE") Then
                    MsgBox("沒有傳入TABLE")
                End If
                sql = mode & " INTO " & SqlStr("TABLE")
                For Each k As Object In SqlStr
                    If k.Key <> "TABLE" Then
                        ColumnsArray.Add(k.Key)
                        Vals.Add(k.Value)
                    End If
                Next
                sql &= "(" & String.Join(",", ColumnsArray.ToArray) & ")"
                sql &= " VALUES (" & String.Join(",", Vals.ToArray) & ")"

                cmd = New SQLiteCommand(sql, conn)
                cmd.ExecuteNonQuery()
                '取回插入的ID
                LAST_ID = getLastID()
                cmd.Dispose()
            Else
                cmd = New SQLiteCommand(sql, conn)
                cmd.ExecuteNonQuery()
                cmd.Dispose()
            End If
        Catch th As System.Data.SQLite.SQLiteException
            If (ret = MsgBoxResult.Yes) Then
                Dim stackStr As Object = Environment.StackTrace
                Dim arr As Object = stackStr.Split(vbLf)
                ' The fourth line of the stack trace is reported as the call site.
                Tdebug_show("呼叫處:" & arr(3) & vbCrLf & sql)
                Return th
            Else
                Tdebug_show(sql)
                Dim stackStr As Object = Environment.StackTrace
                Dim arr As Object = stackStr.Split(vbLf)
                MsgBox("SQL Error: 呼叫處:" & arr(3) & th.Message)
                Try
                    ' CreateText overwrites debug_0.txt, so it holds only the latest failure.
                    Using sw As StreamWriter = File.CreateText("./debug_0.txt")
                        sw.WriteLine(DateAndTime.Now)
                        sw.WriteLine(sql)
                        sw.WriteLine(th)
                        sw.Close()
                    End Using
                Catch ex As Exception
                    MsgBox(ex) 'SQL 執行錯誤
                End Try
                Return th
            End If
        Finally
            '執行完畢查詢就放掉資源
            If rdr IsNot Nothing Then
                ' The reader is closed here on every path, including the early returns.
                rdr.Close()
            End If
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Uses "one" mode on the same connection; when no value comes back, CStr(Nothing) gives an
    ''' empty string.
    ''' </summary>
    Function getLastID()
        Dim id As Object = 0
        Dim sql As Object = "SELECT last_insert_rowid()"
        id = Trim(CStr(query_SQL(sql, "one", MsgBoxResult.No)))
        Return id
    End Function
    Function IsColumnExist(tableName As String, columnName As String)
        Dim result As Object = False
        Dim strsql As Object = "PRAGMA table_info(" & tableName & " );"
        Try
            Dim rdr As Object = query_SQL(strsql, "all", MsgBoxResult.No)
            For Each i As Object In rdr
                If i.Value("name") = columnName Then
                    result = True
                    Exit For
                End If
            Next
        Catch ex As Exception
            'does not exist
            MsgBox(ex.Message)
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Binds the name as a parameter and returns the count of matching tables, so 0 means it does
    ''' not exist.
    ''' </summary>
    Function IsTableExist(tableName As String)
        Dim result As Integer
        Dim strsql As String = "SELECT COUNT(*) FROM sqlite_master where type='table' and name=@name"
        Dim cmd As SQLiteCommand = New SQLiteCommand(strsql, conn)
        cmd.Parameters.AddWithValue("@name", tableName)
        '将信息表返回的第一行第一列的值转换成行数
        result = Convert.ToInt32(cmd.ExecuteScalar())
        Return result
    End Function
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Escapes backslashes, then doubles quotes and wraps the text in % for LIKE: a\b'c becomes
    ''' '%a\\b''c%'. Blank input returns "".
    ''' </summary>
    Function check_like(str As String)
        Dim str_s As Object = ""
        If Trim(str) <> "" Then
            str_s = Replace(str, "\", "\\")
            str_s = "'%" & Replace(str_s, "'", "''") & "%'"
        End If
        Return str_s
    End Function
    ''' <summary>
    ''' Val reads only the leading number, so "12abc" gives 12 and "abc" gives 0.
    ''' </summary>
    Function check_integer(str As String)
        Dim str_s As Object = Val(str)
        Return str_s
    End Function
    ''' <summary>
    ''' O'Neil becomes trim('O''Neil'); blank input gives the empty literal ''.
    ''' </summary>
    Function check_text(str As String)
        Dim str_s As Object = "''"
        If Trim(str) <> "" Then
            str_s = "trim('" & Replace(str, "'", "''") & "')"
        End If
        Return str_s
    End Function
    ''' <summary>
    ''' Produces SQL NULL when the input or the my_cod64V3 result is blank; otherwise the result is
    ''' wrapped in trim('...') without doubling quotes.
    ''' </summary>
    Function check_mycod64(str, utilObj)
        Dim str_s As Object = "NULL"
        If Trim(str) <> "" Then
            Dim strresult As Object = utilObj.my_cod64V3(str, "")
            If Trim(strresult) <> "" Then
                str_s = "trim('" & strresult & "')"
            End If
        End If
        Return str_s
    End Function
    Function Tdebug_show(ParamArray list() As Object)
        Dim stackStr As Object = Environment.StackTrace
        Dim arr As Object = stackStr.Split(vbLf)
        Console.WriteLine("呼叫處:" & arr(3))
        ' The array has one spare slot; for two arguments the format becomes "{0},{1}" after Mid
        ' removes the final comma.
        Dim showstr As Object = "", objparr(list.Length) As Object
        For i As Integer = 0 To list.Length - 1
            objparr(i) = list(i)
            showstr &= "{" & i & "},"
        Next
        showstr = Mid(showstr, 1, Math.Max(Len(showstr) - 1, 0))
        Console.WriteLine(showstr, objparr)
        Return ""
    End Function
    '   return 0 沒有處理
    '   return 1 表示有處哩
    Function my_SQLHandling(ExObj, ChkNo, ShowMsg)
        my_SQLHandling = 0
        If ChkNo = 0 Or Trim(ShowMsg) = "" Then
            MsgBox("SQL Error: " & ExObj.Message) 'SQL 執行錯誤
            my_SQLHandling = 1
        ElseIf TypeOf ExObj Is System.Exception Then
            If ExObj.errorCode = ChkNo Then
                MsgBox(ShowMsg) 'SQL 執行錯誤
                my_SQLHandling = 1
            Else
                MsgBox("SQL Error: " & ExObj.Message) 'SQL 執行錯誤
                Try
                    ' debug.txt is overwritten on each call, keeping only the latest error.
                    Using sw As StreamWriter = File.CreateText("./debug.txt")
                        sw.WriteLine(DateAndTime.Now)
                        sw.WriteLine(ExObj)
                        sw.Close()
                    End Using
                Catch ex As Exception
                    MsgBox(ex) 'SQL 執行錯誤
                End Try
                my_SQLHandling = 1
            End If
        End If
    End Function
End Class
