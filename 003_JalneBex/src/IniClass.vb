''' <summary>
''' Reads and writes keys in one INI file through the kernel32 private-profile calls, and turns a
''' language file of key:=value lines into the LANGDATA dictionary. The constructor sets the INI
''' path once, and every read and write uses it.
''' </summary>
Public Class IniClass

    ''' <summary>
    ''' The ANSI entry points convert strings through the system code page.
    ''' </summary>
    Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As System.Text.StringBuilder, ByVal nSize As UInt32, ByVal lpFileName As String) As UInt32
    Declare Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpReturnedString As System.Text.StringBuilder, ByVal lpFileName As String) As UInt32
    'APIs---------------------------------------------------------------------------------------------------------------------------------------
    Public LANGDATA As New Dictionary(Of String, String) '語系資料
    Private lReturnLen As UInt32
    Private nSize As UInt32 = 512
    Private sinifilename As String
    Public Sub New(ByVal IniFile)
        sinifilename = IniFile
    End Sub

    Public Function GetIniValue(ByVal sSection As String, ByVal sKey As String)
        Dim s As New System.Text.StringBuilder(512)
        ' A missing section or key returns the "" default, and a longer value comes back cut to
        ' fit the 512-character buffer.
        lReturnLen = GetPrivateProfileString(sSection, sKey, "", s, nSize, sinifilename)
        Return s.ToString()
    End Function

    Public Function MdiIniValue(ByVal sSection As String, ByVal sKey As String, ByVal sValue As String)
        Dim s As New System.Text.StringBuilder(512)

        s.Append(sValue)
        lReturnLen = WritePrivateProfileString(sSection, sKey, s, sinifilename)

        Return ""
    End Function

    '讀取語系檔 key:=value
    Public Function GetLangInfo(ByVal langFile)
        Dim fStr = My.Computer.FileSystem.ReadAllText(langFile)
        Dim ss2 As Object
        ' Each call starts a new dictionary, so keys from a language file read earlier don't carry
        ' over.
        LANGDATA = New Dictionary(Of String, String)
        For Each fLine As String In Split(fStr, vbCrLf)
            ' Split cuts at every ":=", so a line with none is skipped and only the text between
            ' the first and second ":=" is kept; "INCOME:=In\nme" gives key INCOME and value "In",
            ' CRLF, "me".
            ss2 = Split(Trim(fLine), ":=")
            If ss2.length > 1 Then
                LANGDATA(ss2(0)) = Replace(ss2(1), "\n", vbCrLf)
            End If
        Next
        Return LANGDATA
    End Function

End Class
