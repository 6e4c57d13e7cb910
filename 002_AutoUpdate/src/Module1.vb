' Support routines for an updater. The module constructor opens au.ini once, and ChkNews uses it
' to build a PHP query from the HOST and WEBPARAM keys, a project name and the file version of
' that project's local exe. It fetches the reply as UTF-8 through myGetWeb, then reads the JSON
' stat and msg fields. The other routines cover MAC lookup, console debug output and a
' message-pumping wait.
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.IO
Imports System.Net.NetworkInformation
Module Module1
    Public oIniInfo
    Sub New()
        oIniInfo = New IniClass(".\au.ini")
    End Sub

    Public Function getMac()
        Dim nic, mac
        mac = ""
        For Each nic In NetworkInterface.GetAllNetworkInterfaces()
            mac = nic.GetPhysicalAddress().ToString()
            ' Interfaces with no physical address give an empty string and are skipped. If none
            ' has an address, the result is "".
            If mac <> "" Then Exit For
        Next
        Return mac
    End Function

    Public Function Tdebug_show(ParamArray list As Object()) As Object
        Dim bmsg As Object = ""
        Dim oArry() As Object
        ' This makes list.Length+1 slots. The last one stays Nothing, and the format string never
        ' refers to it.
        ReDim oArry(list.Length)

        For i As Integer = 0 To list.Length - 1
            oArry(i) = list(i)
            bmsg = bmsg & "{" & i & "},"
        Next
        ' Removes the trailing comma. For example, two arguments give "{0},{1}", and no arguments
        ' give "".
        bmsg = Mid(bmsg, 1, Math.Max(Len(bmsg) - 1, 0))
        Console.WriteLine(bmsg, oArry)
        Return ""
    End Function

    Public Sub MyDelay(ByVal sec)
        Dim Start, Ends As Integer
        Start = Environment.TickCount()
        Ends = CInt(sec)
        ' The value is compared against a TickCount difference, so sec is in milliseconds: 1500
        ' waits about 1.5 seconds. DoEvents keeps the UI responsive while it waits.
        While (Environment.TickCount() - Start) <= Ends
            System.Windows.Forms.Application.DoEvents()
        End While
    End Sub

    Public Function myGetWeb(ByVal str, ByVal retFlag)
        Dim ObjReq As System.Net.HttpWebRequest = CType(System.Net.WebRequest.Create(str), System.Net.HttpWebRequest)
        Dim ObjResp As System.Net.HttpWebResponse = CType(ObjReq.GetResponse(), System.Net.HttpWebResponse)
        Dim objSr As StreamReader = New StreamReader(ObjResp.GetResponseStream(), System.Text.Encoding.GetEncoding("utf-8"))
        Dim tmp = objSr.ReadToEnd()
        objSr.Close()
        ObjReq = Nothing
        ObjResp = Nothing
        Return tmp
    End Function

    Public Function ChkNews(ByVal sMode)
        Dim retStat = "-1"
        ' Three results are possible: 0 means there is no network, "" means stat was not 1, and
        ' "-1" means an error was shown.
        If Not My.Computer.Network.IsAvailable Then Return 0

        Dim sURL As String = "http://" & oIniInfo.GetIniValue("DATA", "HOST") & oIniInfo.GetIniValue("DATA", "WEBPARAM") & ".php"
        Dim sPara, jobj, sStatus, sMsg
        sPara = "?cmd=chkNews&proj=" & sMode
        jobj = Nothing
        Try
            ' For example, sMode "Foo" reads the version of foo.exe in the startup folder.
            Dim binPath = Application.StartupPath + "\" & sMode.ToLower & ".exe"
            Dim version = Diagnostics.FileVersionInfo.GetVersionInfo(binPath).FileVersion.ToString()
            sURL = sURL & sPara & "&ver=" & version
            Dim retJsonVal = myGetWeb(sURL, 0)
            jobj = JsonConvert.DeserializeObject(retJsonVal)
            sStatus = jobj("stat").ToString
            ' This is a loose comparison, so a stat of "1" counts as 1 and the msg text is
            ' returned.
            If sStatus = 1 Then
                sMsg = jobj("msg").ToString
                retStat = sMsg
            Else
                retStat = ""
            End If
        Catch ex As Exception
            MsgBox("ChkNews ERR::" & ex.Message)
            Return retStat
        End Try
        Return retStat
    End Function
End Module
