' Gathers helpers used across the program: one-shot delayed calls run on a form's UI thread
' through Windows Forms timers, language and version settings read from INI files, string hashing
' and a reversible Base64-based text encoding, small file, network and bit helpers, a shared
' loading overlay and a DataGridView-to-Excel export. setTimeout files a delegate, its form and
' its arguments under a fresh code in four dictionaries, and continuetimer uses and clears them
' when that timer fires. The my.ini reader created in the constructor is shared by SetLang and
' ChkSpcGoods, while chkUpdate and ChkNews each open au.ini for the update host. showLoading must
' get INIT before OPEN or CLOSE, since those two act only on the form INIT stored.
Imports System.IO
Imports System.Collections.Generic
Imports System.Diagnostics
Imports System.Windows.Forms
Imports System.Text
Imports System.Security.Cryptography
Imports System.Net
Imports System.Runtime.InteropServices
Imports Newtonsoft.Json


Public Class _PelratecUtil

    ''' <summary>
    ''' Late-bound IniClass reader over .\my.ini, opened by the constructor with a path relative to
    ''' the current directory; SetLang reads and writes its VER section.
    ''' </summary>
    Dim oIniInfo
    ''' <summary>
    ''' Filled only by SetLang in init mode, which replaces it whole with the dictionary GetLangInfo
    ''' returns, so earlier entries don't survive a reload.
    ''' </summary>
    Public LANGDATA As New Dictionary(Of String,String) '系統語系資訊

    ''' <summary>
    ''' Loading form stored by showLoading INIT; stays Nothing until then.
    ''' </summary>
    Dim _tmpForm = Nothing
    ''' <summary>
    ''' timers, threads, forms and paramarrays share one key per pending setTimeout call, and
    ''' continuetimer removes that key from them.
    ''' </summary>
    Friend timers As New Dictionary(Of Integer, Timer)
    Friend threads As New Dictionary(Of Integer, [Delegate])
    Friend forms As New Dictionary(Of Integer, Windows.Forms.Form)
    Friend paramarrays As New Dictionary(Of Integer, Object())
    Dim lastCode As Integer = 0
    Sub New()
        oIniInfo = New IniClass(".\my.ini")  '取得 my.ini
    End Sub

    ''' <summary>
    ''' Runs method once, about time milliseconds later, by invoking it through form with args; form
    ''' must still have a window handle when the timer fires, because continuetimer calls
    ''' form.Invoke.
    ''' </summary>
    Public Sub setTimeout(ByRef form As Windows.Forms.Form, _
                   ByVal method As [Delegate], _
                   ByVal time As Integer, _
                   ByVal ParamArray args() As Object)

        Dim tmr As Timer
        ' A running code keys the four dictionaries, so two calls in one clock tick get two codes.
        lastCode += 1
        Dim code As Object = lastCode

        ' A Windows Forms timer raises Tick on the UI thread, and continuetimer stops it on the
        ' first Tick, so time 500 gives a single call after about half a second.
        tmr = New Timer()
        tmr.Enabled = True
        tmr.Interval = time
        ' The Tag is how continuetimer gets the key back from the timer that fired.
        tmr.Tag = code
        AddHandler tmr.Tick, AddressOf continuetimer
        timers.Add(code, tmr)
        threads.Add(code, method)
        forms.Add(code, form)
        paramarrays.Add(code, args)
    End Sub


    ''' <summary>
    ''' Tick handler for timers made by setTimeout: stops the timer first so the call happens once,
    ''' invokes the stored delegate with its stored arguments, removes the key from the dictionaries
    ''' and disposes the timer.
    ''' </summary>
    Public Sub continuetimer(ByVal sender As Timer, _
                             ByVal e As System.EventArgs)

        Dim evn As EventHandler = AddressOf continuetimer
        RemoveHandler sender.Tick, evn

        Dim code As Object = sender.Tag

        sender.Enabled = False


        timers.Remove(code)
        ' Control.Invoke runs the delegate on the form's UI thread and waits for it; if it throws,
        ' the timer entry is already removed while the other three entries for this key stay.
        forms(code).Invoke(threads(code), paramarrays(code))
        threads(code) = Nothing
        threads.Remove(code)
        forms.Remove(code)
        paramarrays.Remove(code)


        sender.Dispose()
    End Sub
    '2015/12/23
    '取得硬碟序號  drive .... 0=系統碟(partion of boot) , 1=第2顆硬碟 , 2=第3顆一新類推
    Public Function GetHdSn(ByVal DrvIdx As Byte) As String
        Dim ReturnMsg As Object, ClassName As String, DriveTag As String
        Dim objWMI As Object = GetObject("winmgmts:")
        ClassName = "Win32_PhysicalMedia"
        ' The backslashes are doubled for the WMI object path, so DrvIdx 1 gives
        ' Win32_PhysicalMedia.Tag="\\\\.\\PHYSICALDRIVE1".
        DriveTag = ClassName & ".Tag=""\\\\.\\PHYSICALDRIVE" & DrvIdx & """"
        ' An index with no matching drive makes this late-bound lookup throw to the caller.
        ReturnMsg = objWMI.InstancesOf(ClassName)(DriveTag).SerialNumber.ToString().Trim()
        Marshal.ReleaseComObject(objWMI)
        Return ReturnMsg
    End Function
    ''' <summary>
    ''' Passes the UTF-8 bytes of str to myCrc32.ComputeChecksum and returns its result as text.
    ''' </summary>
    Public Function getCrc32(ByVal str As String)
        Return myCrc32.ComputeChecksum(Encoding.UTF8.GetBytes(str)).ToString
    End Function
    ''' <summary>
    ''' Hashes the bytes from Encoding.Default rather than UTF-8 as getCrc32 does, so non-ASCII
    ''' input depends on that encoding; the result is always 32 lowercase hex digits, two per byte
    ''' of the 16-byte digest.
    ''' </summary>
    Function getMd5Hash(ByVal input As String) As String

        Dim md5Hasher As MD5 = MD5.Create()
        ' Convert the input string to a byte array and compute the hash.
        Dim data As Byte() = md5Hasher.ComputeHash(Encoding.Default.GetBytes(input))

        ' Create a new Stringbuilder to collect the bytes
        ' and create a string.
        Dim sBuilder As StringBuilder = New StringBuilder()

        ' Loop through each byte of the hashed data 
        ' and format each one as a hexadecimal string.
        Dim i As Integer
        For i = 0 To data.Length - 1
            sBuilder.Append(data(i).ToString("x2"))
        Next i

        ' Return the hexadecimal string.
        Return sBuilder.ToString()
    End Function

    '習慣優先於 config file , 可記錄更新時間
    Public Function SetLang(ByVal mode, ByVal iniVarObj)

        ' Val turns a missing or non-numeric LANG value into 0, which selects tw.lng below.
        Dim cfgLangFlag = Val(oIniInfo.GetIniValue("VER", "LANG"))

        Dim tmpDic As New Dictionary(Of String,String)
        ' init loads LANGDATA and write stores iniVarObj, both returning the empty tmpDic; any
        ' other mode reads values back.
        If mode = "init" Then
            If cfgLangFlag = 2 Then
                LANGDATA = oIniInfo.GetLangInfo(".\lang\en.lng") '取得 en.lng
            ElseIf cfgLangFlag = 1 Then
                LANGDATA = oIniInfo.GetLangInfo(".\lang\cn.lng") '取得 cn.lng
            Else
                LANGDATA = oIniInfo.GetLangInfo(".\lang\tw.lng") '取得 tw.lng
            End If

        ElseIf mode = "write" Then
            For Each Para As KeyValuePair(Of String,String) In iniVarObj
                oIniInfo.MdiIniValue("VER", Para.Key, Trim(Para.Value))
            Next
        Else
            ' Only the keys of iniVarObj are used here; the result maps each key to its trimmed
            ' value from the VER section.
            For Each Para As KeyValuePair(Of String,String) In iniVarObj
                tmpDic.Add(Para.Key, Trim(oIniInfo.GetIniValue("VER", Para.Key)))
            Next
        End If
        Return tmpDic '取系統語系
    End Function

    ''' <summary>
    ''' A negative gs_no returns str's label from oIniInfo.LANGDATA, not from this class's LANGDATA
    ''' field; otherwise a Nothing str returns the NOTFOUND label and any other str comes back
    ''' unchanged.
    ''' </summary>
    Public Function ChkSpcGoods(ByVal gs_no, ByVal str)
        If gs_no < 0 Then Return oIniInfo.LANGDATA(str)
        If str Is Nothing Then Return oIniInfo.LANGDATA("NOTFOUND")
        Return str
    End Function
    '2015/12/27 刪除了舊的 , 將新的草擬方案(magic)改成正式的, 方便從 log file 中找到當初的方法
    Public Function my_cod64V3(ByVal str, ByVal cmd)
        ' Static, so the table is built on the first call and shared by every later call; each
        ' pair swaps one character for another, one for one.
        Static swapChars As New Dictionary(Of String, String)() '亂碼對照表建立 Ascii control code
        Dim retStr = Nothing
        Dim chkLen, mLen, mNum, dataLen, byteLen, kv
        If swapChars.Count = 0 Then '亂碼對照表
            swapChars.Add("+", "@")
            swapChars.Add("-", "~")
            swapChars.Add("=", ":")
        End If
        ' Blank or whitespace-only input returns Nothing in both directions.
        If Trim(str) = "" Then Return retStr '傳入變數空白不處理
        Dim code_type = "utf-8"

        ' Decoding reverses the encode layout: the last two characters count the leading
        ' hex-length characters. E.g. 4:IWY01: chkLen 01 is 1, mLen 4 gives dataLen 4, payload
        ' :IWY is 4 bytes, the swap gives =IWY, reversal gives YWI=, which decodes to ab.
        If cmd = "decode" Then
            ' Non-digit trailing characters or text shorter than the counts make a parse fail, and
            ' Nothing is returned.
            Try
                mNum = Trim(str)
                chkLen = Right(str, 2) : mNum = Mid(mNum, 1, Len(mNum) - 2) : chkLen = Convert.ToInt32(chkLen, 10) '取得 chklen
                mLen = Left(str, chkLen) : dataLen = Convert.ToInt32(mLen, 16) '取得解密長度 
                mNum = Right(mNum, (Len(mNum) - Len(mLen))) '取得解密資料位置
                byteLen = Encoding.GetEncoding(code_type).GetBytes(mNum).length
            Catch ex As Exception
                Return retStr
            End Try
            ' The swaps are ASCII one for one, so the payload's byte count equals the Base64
            ' length written at encode time; any mismatch returns Nothing.
            If dataLen <> byteLen Then Return retStr '檢查長度是否有錯誤
            For Each kv In swapChars
                mNum = Replace(mNum, kv.value, kv.key)
            Next
            mNum = StrReverse(mNum)
            ' DecodeBase64 returns its input when the payload isn't valid Base64, so such text
            ' comes back reversed rather than as Nothing.
            retStr = DecodeBase64(code_type, mNum)
        Else
            ' Encoding ab: Base64 YWI= is 4 bytes, mLen is Hex(4) = 4, chkLen is mLen's length as
            ' two digits, 01; the swap turns = into :, reversal gives :IWY, and the output is
            ' 4:IWY01.
            mNum = EncodeBase64(code_type, Trim(str))
            byteLen = Encoding.GetEncoding(code_type).GetBytes(mNum).length
            mLen = Hex(byteLen) : chkLen = Convert.ToString(Len(mLen), 16).PadLeft(2, "0"c) '取得長度並轉換保留2位數
            For Each kv In swapChars
                mNum = Replace(mNum, kv.key, kv.value)
            Next
            mNum = StrReverse(mNum)
            retStr = mLen & mNum & chkLen
        End If
        Return retStr
    End Function
    ''' <summary>
    ''' Returns code unchanged if the encoding name is unknown or encoding fails, so a failure looks
    ''' like a result.
    ''' </summary>
    Public Function EncodeBase64(ByVal code_type As String, ByVal code As String) As String 
        Dim encode As String = ""
        Try 
            Dim bytes As Byte() = System.Text.Encoding.GetEncoding(code_type).GetBytes(code)
            encode = Convert.ToBase64String(bytes)
        Catch
            encode = code
        End Try
        Return encode
    End Function

    ''' <summary>
    ''' On invalid Base64 or an unknown encoding name, returns code unchanged instead of throwing.
    ''' </summary>
    Public Function DecodeBase64(ByVal code_type As String, ByVal code As String) As String
        Dim decode As String = ""
        Try
            Dim bytes As Byte() = Convert.FromBase64String(code)
            decode = System.Text.Encoding.GetEncoding(code_type).GetString(bytes)
        Catch
            decode = code
        End Try
        Return decode
    End Function

    ''' <summary>
    ''' Blank names return an empty string without a lookup; otherwise the first address DNS returns
    ''' is used, IPv4 or IPv6 in the resolver's order, and lookup failures throw to the caller.
    ''' </summary>
    Public Function GetHostIp(ByVal domainname As String)
        Dim ip = ""
        If domainname.Trim() = "" Then
            Return ip
        End If
        Dim addressList As IPAddress() = System.Net.Dns.GetHostAddresses(domainname)
        ip = addressList(0).ToString()
        Return ip
    End Function

    '2014/10/20 取得外部 IP
    Public Function GetIP()
        Dim ret = "", myParam
        ' The 8-character date encodes to 12 Base64 characters, so the parameter is C, then the 12
        ' transformed characters, then 01: 15 characters in all.
        Dim myParamTmp = my_cod64V3(String.Format("{0:yyyyMMdd}", DateAndTime.Now), "") '查結果有效期, 會限制使用次數
        myParam = "http://www.ipservice.example/myip.php?op=" & myParamTmp
        Dim myWebClient As New Net.WebClient, sBytes As Byte()
        ' Download failures are not caught; the reply is decoded with Encoding.Default and
        ' returned as is.
        sBytes = myWebClient.DownloadData(myParam) 'remote
        ret = Encoding.Default.GetString(sBytes)
        Return ret
    End Function
    ''' <summary>
    ''' Returns now:net when the server's trimmed version text is 1 to 11 characters long and sorts
    ''' after the local file version, else an empty string; if the local file can't be read, nowVer
    ''' stays empty and any short, non-empty server text counts as newer.
    ''' </summary>
    Public Function chkUpdate(ByVal sPath As String)
        Dim retMsg = ""
        If My.Computer.Network.IsAvailable = False Then Return retMsg
        Dim oIniInfo_au = New IniClass(".\au.ini")
        Dim myHost = "http://" & oIniInfo_au.GetIniValue("DATA", "HOST")
        Dim fileName = oIniInfo_au.GetIniValue("DATA", "TARPROG")
        Dim existFile = sPath & "\" & fileName & ".exe"
        Dim myWebLink As String = myHost & oIniInfo_au.GetIniValue("DATA", "WEBPARAM") & ".php"
        Dim nowVer, netVer
        nowVer = ""
        Try
            ' A file with no version resource gives a Nothing FileVersion, so this throws and is
            ' reported like a missing file.
            nowVer = FileVersionInfo.GetVersionInfo(existFile).FileVersion.ToString
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        netVer = Trim(myGetWeb(myWebLink, 0))
        Dim lenNetVer = Len(netVer) '初步長度驗證
        If lenNetVer > 0 AndAlso lenNetVer < 12 AndAlso netVer > nowVer Then
            retMsg = nowVer & ":" & netVer
        End If
        oIniInfo_au = Nothing
        Return retMsg
    End Function
    ''' <summary>
    ''' Sends a GET for the URL in str and returns the whole body decoded as UTF-8; request and HTTP
    ''' errors throw to the caller.
    ''' </summary>
    Public Function myGetWeb(ByVal str, ByVal retFlag)
        Dim req As System.Net.HttpWebRequest, res As System.Net.HttpWebResponse
        req = System.Net.WebRequest.Create(str)
        res = CType(req.GetResponse, System.Net.HttpWebResponse)
        Dim sr As New System.IO.StreamReader(res.GetResponseStream, System.Text.Encoding.GetEncoding("utf-8"))
        Dim m_html As String = sr.ReadToEnd
        sr.Close() : req = Nothing : res = Nothing
        Return m_html
    End Function
    ''' <summary>
    ''' Returns one bit of bByte, counting from the most significant bit: 5 is 00000101, so bNum 6
    ''' and 8 give 1 and bNum 7 gives 0. bNum 0 reads as 1 and anything above 8 as 8.
    ''' </summary>
    Public Function ReadByteX(ByVal bByte As Byte, ByVal bNum As Integer) As Integer
        Dim Bin As String = AxBin(bByte)

        If bNum = 0 Then bNum = 1
        If bNum > 8 Then bNum = 8
        Bin = Mid(Bin, bNum, 1)
        ReadByteX = Bin

    End Function
    ''' <summary>
    ''' Prepends each low bit while halving, then left-pads with zeros to 8 characters: 5 gives 101,
    ''' then 00000101, and 0 gives a single 0 padded to 00000000.
    ''' </summary>
    Public Function AxBin(ByVal byteBin As Byte) As String
        Dim Bin As String = ""
        Dim BinD As Double = byteBin
        Do

            Bin = (BinD And 1) & Bin
            BinD = BinD \ 2
            If BinD = 0 Then Exit Do
        Loop
        If Len(Bin) > 8 Then Bin = Left(Bin, 8)
        Do Until Len(Bin) = 8
            Bin = 0 & Bin
        Loop
        AxBin = Bin
    End Function
    ''' <summary>
    ''' Random.Next excludes iMax, so myRandom(111111, 999999) yields 111111 to 999998; a new
    ''' clock-seeded Random per call can repeat a value for calls close together.
    ''' </summary>
    Function myRandom(ByVal iMin, ByVal iMax)
        Dim myRandomNew As New Random
        Return myRandomNew.Next(iMin, iMax)
    End Function
    ''' <summary>
    ''' Message and stack trace are joined with no separator between them.
    ''' </summary>
    Public Function myShowErr(ByVal e)
        Dim msg As String = ""
        msg &= e.Message
        msg &= e.StackTrace.ToString
        MsgBox(msg)
        Return ""
    End Function
    Public Function myMsgbox(ByVal msg)
        Dim st As Object = System.Environment.StackTrace
        Dim lines As Object = st.Split(vbLf)

        ' The trace text is split on line feeds, and the line at index 3 is shown as the call site
        ' above the message.
        Dim caller As Object = "呼叫處:" & lines(3)

        caller &= vbCrLf & "msg:" & msg
        MsgBox(caller)
        Return ""
    End Function

    '刪除檔案
    '2013/04/02
    Public Function TdelFile(ByVal fileName)
        ' Does nothing when the file is missing; a failed delete throws to the caller.
        If File.Exists(fileName) Then File.Delete(fileName)
        Return ""
    End Function

    '讀取檔案
    '2012/12/06
    '修改為 unicode
    Public Function TreadFile(ByVal fileName, ByVal addMode)
        ' Lines are joined with no line breaks, so a file with lines a and b returns ab. On a read
        ' error, myShowErr shows the error and the text read so far is returned.
        Dim strData = ""
        Try
            Dim strMate As String
            'using 方法可以自動釋放記憶體
            Using reader As New StreamReader(fileName.ToString)
                Do
                    strMate = reader.ReadLine
                    strData &= strMate
                Loop Until strMate Is Nothing
            End Using
        Catch ex As Exception
            myShowErr(ex)
        End Try
        Return strData
    End Function
    '寫入檔案
    '2013/03/26
    Public Function TwriteFile(ByVal fileName, ByVal str, ByVal addMode)
        Dim sw As StreamWriter
        ' addMode 1, as a number or as text, appends a timestamp and an err: line; any other value
        ' creates or truncates the file and writes a timestamp and a start line.
        If Val(addMode) = 1 Then
            sw = File.AppendText(fileName)
            sw.WriteLine(DateAndTime.Now) : sw.WriteLine("err:" & str)
        Else
            sw = File.CreateText(fileName)
            sw.WriteLine(DateAndTime.Now) : sw.WriteLine("start....." & str)
        End If
        sw.Flush() : sw.Close()
        Return ""
    End Function


    '檢查 News
    '2013/08/13 , 2015/10/27
    Public Function ChkNews(ByVal sMode)
        ' Returns 0 when offline or when stat is not 1, 1 after showing FormNews with the server's
        ' msg, and -1 when any step throws, such as a missing exe, a failed request or bad JSON.
        Dim retFlag As Integer = -1, nowVer, myVerLink, sStatus
        Dim msgContent = ""
        If My.Computer.Network.IsAvailable = False Then Return 0
        Dim oIniInfo_au = New IniClass(".\au.ini")
        Dim myHost = "http://" & oIniInfo_au.GetIniValue("DATA", "HOST")
        Dim myWebLink As String = myHost & oIniInfo_au.GetIniValue("DATA", "WEBPARAM") & ".php"
        myVerLink = "?cmd=chkNews&proj=" & sMode 
        Dim jo As Object = Nothing
        Dim myObj
        Dim jsonString
        Try
            ' The version sent is that of the exe named after sMode in lower case beside the
            ' application, e.g. sMode Abc reads abc.exe.
            Dim projBinFile = Application.StartupPath & "\" & sMode.ToLower & ".exe"
            nowVer = FileVersionInfo.GetVersionInfo(projBinFile).FileVersion.ToString
            myWebLink = myWebLink & myVerLink & "&ver=" & nowVer '串接網址, 版本
            jsonString = myGetWeb(myWebLink, 0)
            jo = JsonConvert.DeserializeObject(jsonString)
            sStatus = jo("stat").ToString
            ' The late-bound compare turns the stat text into a number, so 1 and 1.0 both match,
            ' while non-numeric text throws and returns -1.
            If sStatus = 1 Then
                msgContent = jo("msg").ToString
                myObj = New FormNews(sMode, msgContent)
                myObj.ShowDialog()
                retFlag = 1
            Else
                retFlag = 0
            End If
        Catch ex As Exception
            myMsgbox("ChkNews ERR::" & ex.Message)
            Return retFlag
        End Try
        Return retFlag
    End Function
    Public Function ChkWinVar(ByVal sMode)
        Dim retVar = ""
        Dim myOSVersion = Environment.OSVersion
        ' Val stops at the second dot, so 6.1.7601.0 becomes 6.1 and gives WIN7 or WIN7x64; every
        ' other value, 10.0 included, gives XP.
        Dim OS_Plat = Val(myOSVersion.Version.ToString)
        Dim OS_isX64 = Environment.Is64BitOperatingSystem
        Select Case OS_Plat
            Case 6.1
                retVar = "WIN7"
                If OS_isX64 Then retVar = retVar & "x64"
            Case Else
                retVar = "XP"
        End Select
        Return retVar
    End Function
    '更新 version 2013/10/15 , 2014/05/31
    Public Function  showLoading(ByVal oInInfo)
        Dim retMsg=""
        ' CMD selects the step; INIT also needs OBJ, a form with PictureBox_loading and Label_msg,
        ' plus optional W and H, and OPEN needs MSG; OPEN or CLOSE before INIT fails on Nothing.
        Dim CMD = oInInfo("CMD") : Dim tmpObj = Nothing
        Select Case CMD
            Case "INIT" '初始化
                tmpObj = oInInfo("OBJ")
                If oInInfo.ContainsKey("W") Then
                    tmpObj.Width = oInInfo("W")
                Else
                    ' Without W or H the form takes the full primary-screen size from the top-left
                    ' corner.
                    tmpObj.Width = Windows.Forms.Screen.PrimaryScreen.Bounds.Width
                End If
                If oInInfo.ContainsKey("H") Then
                    tmpObj.Height = oInInfo("H")
                Else
                    tmpObj.Height = Windows.Forms.Screen.PrimaryScreen.Bounds.Height
                End If
                tmpObj.Location = New Point(0,0)
                Dim fname = Application.StartupPath & "/Resources/loadingAnimation.gif"
                If File.Exists(fname) Then
                    Dim myImage1 As Image = Image.FromFile(fname)
                    tmpObj.Controls("PictureBox_loading").Image = myImage1
                End If
                _tmpForm = tmpObj
            Case "OPEN" '打開
                    retMsg = oInInfo("MSG")
                    tmpObj = _tmpForm
                    Dim tmp_lbmsg = tmpObj.Controls("Label_msg")
                    tmp_lbmsg.text = retMsg
                    tmpObj.Visible = True
            Case "CLOSE" '關閉
                    tmpObj = _tmpForm
                    tmpObj.Visible = False
        End Select
        Return ""
    End Function
    ''' <summary>
    ''' Writes visible columns and all rows of DGV to a temporary .xls under PATH/data through the
    ''' Jet OLE DB Excel provider, then copies it where the user chooses; returns True if the dialog
    ''' is confirmed, False if cancelled, and rethrows errors.
    ''' </summary>
    Public Function ExportExcel(ByVal oIN) As Boolean
        With oIN
            ' Inside With oIN, !PATH reads oIN("PATH"); TdelFile below clears any leftover file
            ' with this random name.
            Dim xlsPath = !PATH & "/data/tmp_" & myRandom(111111, 999999) & ".xls"
            Dim sheetName = oIN!PAGENAME
            Dim DGV = oIN!DVOBJ
            Dim COL_TYPE = oIN!COL_TYPE
            Dim retValue As Boolean
            TdelFile(xlsPath) '刪除檔案
            Dim conn As New OleDb.OleDbConnection(String.Format("Provider=Microsoft.Jet.OLEDB.4.0;Data Source={0};Extended Properties=""Excel 8.0""", xlsPath))
            Dim colType As String = ""
            Try
                conn.Open()
               
                Dim createTableSql As String = ""
                For i As Integer = 0 To DGV.Columns.Count - 1
                    If DGV.Columns(i).Visible = True Then
                        ' A visible column takes its header text as its name and its type from
                        ' COL_TYPE, else char(255); visible Name and Qty with Qty mapped to int
                        ' build ,Name char(255),Qty int.
                        If COL_TYPE.TryGetValue(DGV.Columns(i).HeaderText, colType) Then
                            createTableSql &= String.Format(",{0} " & colType, DGV.Columns(i).HeaderText)
                        Else
                            createTableSql &= String.Format(",{0} char(255)", DGV.Columns(i).HeaderText)
                        End If
                    End If
                Next

                ' Substring(1) drops the leading comma; with no visible columns the string is
                ' empty and Substring throws.
                createTableSql = String.Format("Create Table [{0}] ({1})", sheetName, createTableSql.Substring(1))
                Dim myCommand As New OleDb.OleDbCommand(createTableSql, conn)
                myCommand.ExecuteNonQuery()
                Dim sql As String = String.Format("Select * From [{0}]", sheetName)
                Dim da As New OleDb.OleDbDataAdapter
                Dim ds As New DataSet
                da.SelectCommand = New OleDb.OleDbCommand(sql, conn)
                ' The command builder derives the INSERT that da.Update uses from the Select on
                ' the new sheet.
                Dim cb As New OleDb.OleDbCommandBuilder(da)
                da.Fill(ds, sheetName)

                Dim dr As DataRow

                For row As Integer = 0 To DGV.Rows.Count - 1
                    dr = ds.Tables(sheetName).NewRow
                    For col As Integer = 0 To DGV.Columns.Count - 1
                        If DGV.Columns(col).Visible = True Then
                            ' Cells are written as text under their header's column; a cell whose
                            ' Value is Nothing throws here.
                            dr.Item(DGV.Columns(col).HeaderText) = DGV(col, row).Value.ToString
                        End If
                    Next
                    ds.Tables(sheetName).Rows.Add(dr)
                Next
                cb.GetInsertCommand(True)
                da.Update(ds, sheetName)
                conn.Close()


                Dim dlgSave As New SaveFileDialog()
                dlgSave.Filter = "Excel File|*.xls"


                dlgSave.FileName = sheetName & Now.ToString("yyyyMMdd") & ".xls"
                dlgSave.CheckPathExists = True
                dlgSave.Title = "匯出 Excel"

                If dlgSave.ShowDialog() = DialogResult.OK Then

                    Dim srcPath As String = xlsPath
                    Dim despath As String = dlgSave.FileName

                    If dlgSave.FileName <> "" AndAlso File.Exists(srcPath) Then
                        ' File.Copy is called without overwrite, so an existing destination makes
                        ' it throw into the catch.
                        File.Copy(srcPath, despath)
                        MessageBox.Show("匯出 Excel 成功!!")
                    Else
                        MessageBox.Show("匯出 Excel 失敗!!")
                    End If

                    TdelFile(xlsPath) '刪除檔案

                    retValue = True

                Else

                    MessageBox.Show("匯出 Excel 發生錯誤 或 已放棄匯出!!")
                    TdelFile(xlsPath) '刪除檔案
                    retValue = False

                End If

                Return retValue
            Catch ex As Exception
                Throw ex
            Finally
                ' Runs on every exit; closing an already closed connection has no effect.
                conn.Close()
            End Try
        End With

    End Function
    ''' <summary>
    ''' Each call opens another Form_WebBrowser modelessly and keeps no reference to it.
    ''' </summary>
    Public Sub doGoogleSch()
        Dim fm_web As New Form_WebBrowser
        fm_web.Show()
    End Sub

End Class
