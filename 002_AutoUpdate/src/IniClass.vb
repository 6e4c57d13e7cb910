''' <summary>
''' Reads and writes keys in one INI file through the Windows ANSI profile API, with the file path
''' fixed when the object is built. Building it with an empty path shows a message box and then ends
''' the whole program. Both methods are stateless apart from storing the last API result in
''' lReturnLen.
''' </summary>
Public Class IniClass

    Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As System.Text.StringBuilder, ByVal nSize As UInt32, ByVal lpFileName As String) As UInt32
    Declare Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpReturnedString As System.Text.StringBuilder, ByVal lpFileName As String) As UInt32
    'APIs---------------------------------------------------------------------------------------------------------------------------------------
    Private lReturnLen As UInt32
    Private nSize As UInt32 = 512
    Private sinifilename As String
    Public Sub New(ByVal IniFile)
        If IniFile = "" Then
            MsgBox("請正確傳入設定檔")
            End
        Else
            sinifilename = IniFile
        End If
    End Sub

    Public Function GetIniValue(ByVal sSection As String, ByVal sKey As String)
        Dim s As New System.Text.StringBuilder(512)
        ' A missing key gives the empty default. The 512-character buffer includes the terminator,
        ' so values longer than 511 characters come back cut short.
        lReturnLen = GetPrivateProfileString(sSection, sKey, "", s, nSize, sinifilename)
        Return s.ToString()
    End Function

    Public Function MdiIniValue(ByVal sSection As String, ByVal sKey As String, ByVal sValue As String)
        Dim s As New System.Text.StringBuilder(512)

        s.Append(sValue)
        ' The StringBuilder is marshalled as the value text. The caller always gets an empty
        ' string back, whatever the API returns.
        lReturnLen = WritePrivateProfileString(sSection, sKey, s, sinifilename)

        Return ""
    End Function


End Class
