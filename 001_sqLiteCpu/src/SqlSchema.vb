' Creates missing SQLite tables at construction from same-named scripts under ./Data/, then runs
' the ./Data/other script. Each script is split on semicolons and executed piece by piece through
' the passed object's query_SQL. SchemaRS is True only after every piece of the other script
' returns no Exception.
Imports System.Data.SQLite
Public Class SqlSchema
    Private DataPath = "./Data/"
    Dim objSQL
    Dim SpcMyTables As New Dictionary(Of String, Object)
    ''' <summary>
    ''' Stays False when any statement returns an Exception, because Run stops at that point.
    ''' </summary>
    Public SchemaRS As Boolean = False
    Sub New(ByVal sqlObj)
        objSQL = sqlObj
        init()
    End Sub
    Private Function init()
        SpcMyTables("myconfig") = 1
        SpcMyTables("post_a1") = 1
        SpcMyTables("post_a2") = 1
        Run()
        Return ""
    End Function
    Private Function Run()
        ''构建不存在的数据表
        Dim HaveOtherTable = 0
        Dim Result
        For Each key As Object In SpcMyTables
            If objSQL.IsTableExist(key.key) = 0 Then
                Dim script = My.Computer.FileSystem.ReadAllText(DataPath & key.key)
                Dim statements = Split(script, ";")
                For Each item As Object In statements
                    Result = objSQL.query_SQL(item, "", MsgBoxResult.No)
                    If TypeOf Result Is Exception Then
                        SchemaRS = False
                        Return ""
                    End If
                Next
                HaveOtherTable = 1
            End If
        Next
        ' Forces the other script to run on every construction, even when no table was missing.
        HaveOtherTable = 1
        If HaveOtherTable > 0 Then
            Dim script = My.Computer.FileSystem.ReadAllText(DataPath & "other")
            Dim statements = Split(script, ";")
            For Each item As Object In statements
                ' Splitting "a;b;" yields a trailing empty piece, which is skipped here.
                If item <> "" Then
                    Result = objSQL.query_SQL(item, "", MsgBoxResult.No)
                    If TypeOf Result Is Exception Then
                        SchemaRS = False
                        Return ""
                    End If
                End If

            Next
            SchemaRS = True
        End If
        Return ""
    End Function
End Class
