''' <summary>
''' Caches the rows of the myconfig table in a dictionary keyed by each row's id. The constructor
''' loads every row, get_config reads only the cache, reget_config reloads all rows or one row from
''' the database, and replace_config writes a row with REPLACE INTO and then updates the cache.
''' TmpTo_config changes only the cache, so its values are lost on the next reload of that key.
''' </summary>
Public Class _PelratecConfig
    Private Data As New Dictionary(Of String, Object)
    Private ConfigTab = "myconfig"
    Public Sub New()
        reget_config("", "")
    End Sub
    ''' <summary>
    ''' A missing key or column raises an exception that is swallowed, so the caller gets Nothing; a
    ''' blank Col returns the whole row.
    ''' </summary>
    Public Function get_config(ByVal KeyStr, ByVal Col)
        Dim Rval = Nothing
        Try
            Rval = Data(KeyStr)
            If Trim(Col) <> "" Then
                Rval = Rval(Col)
            End If
        Catch ex As Exception

        End Try
        Return Rval
    End Function
    Public Function reget_config(ByVal KeyStr, ByVal Col)
        Dim Rval = Nothing
        Dim SQL = "SELECT * FROM " & ConfigTab
        If Not (KeyStr = "") Then SQL &= " WHERE id=trim('" & Replace(KeyStr, "'", "''") & "')"
        Dim QRow = objSQL.query_SQL(SQL, "all", MsgBoxResult.No)
        For Each QR In QRow
            Dim rid = QR.Value

            ' Rows sharing an id overwrite each other, so the last one read wins.
            Data(rid("id")) = rid
            Rval = True
        Next
        ' With a key, the requested value is returned after the refresh; without one, the result
        ' is True if any row was read, else Nothing.
        If Not (KeyStr = "") Then Rval = get_config(KeyStr, Col)
        Return Rval
    End Function
    Public Function replace_config(ByVal DatObj)
        Dim Rval = Nothing
        Dim SQL = ""

        Dim key
        Dim KeyStr
        Dim ValStr
        Try
            key = Trim(DatObj("id"))
        Catch ex As Exception
            MsgBox(_LANGDATA("PARERR"))
            Return Rval
        End Try
        KeyStr = ""
        ValStr = ""
        Dim Row
        For Each Row In DatObj
            KeyStr &= LCase(Row.key) & ","
            ValStr &= objSQL.check_text(Row.value) & ","
        Next
        If Not ValStr = "" Then
            ' The search runs over the whole joined key string, so a key such as "mysubkey" also
            ' counts as present.
            Dim idx = KeyStr.indexof("subkey")
            If idx = -1 Then
                KeyStr = "subkey," & KeyStr
                ValStr = "''," & ValStr
            End If

            ' Mid drops the trailing comma left by the loop.
            SQL &= " REPLACE INTO " & ConfigTab & " ( " & Mid(KeyStr, 1, Len(KeyStr) - 1) & ")"
            SQL &= " VALUES ( " & Mid(ValStr, 1, Len(ValStr) - 1) & ")"
            objSQL.query_SQL(SQL, "", MsgBoxResult.No)
            Rval = True
            ' The cache keeps DatObj as passed, without the subkey that was added to the SQL.
            Data(key) = DatObj
        End If
        Return Rval
    End Function
    Public Function TmpTo_config(ByVal keystr, ByVal value)
        Dim Rval = Nothing
        Dim key = Trim(keystr)
        Data(key) = value
        Return Rval
    End Function

End Class
