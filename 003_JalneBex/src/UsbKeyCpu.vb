Imports System.Runtime.InteropServices

Public Class UsbKeyCpu
    'Front END -----------------------------------------------------------------------
    '外部使用參數，輸入、輸出--------------------------------------------------------
    'oPar(0) = 'Dictionary

    'Backend -----------------------------------------------------------------------
    '動態宣告區----------------------------------------------------------------------
    Dim pwdInfo

    '區域變數宣告區------------------------------------------------------------------
    '使用外部class,不可使用public Dim 宣告-------------------------------------------
    Dim PelratecUtilObj As Object = New _PelratecUtil
    '主程式開始----------------------------------------------------------------------
    '設定usb設定----------------------------------------------------------------------
    Public Function setPwd(ByVal oPar As Dictionary(Of Integer, String))
        ' Stores the four password bytes that readOneByte and readAllData pass to the key DLL. It
        ' must be called before either of them, because pwdInfo stays empty until then.
        Dim pwdInfo_New(3) As Byte

        ' Keys 0 to 3 must exist in the dictionary. Each string is converted to a Byte, so "200"
        ' gives 200, while text outside 0 to 255 fails the conversion.
        pwdInfo_New(0) = oPar(0)
        pwdInfo_New(1) = oPar(1)
        pwdInfo_New(2) = oPar(2)
        pwdInfo_New(3) = oPar(3)

        pwdInfo = pwdInfo_New
        Return ""
    End Function
    '讀取Usb key單一位元組------------------------------------------------------------
    Public Function readOneByte(ByVal iAddr As Integer) As String
        Dim sResult

        ' UsbRead returns a Short, which becomes the returned string; the address is narrowed to
        ' Short for the call.
        sResult = UsbRead(pwdInfo, iAddr)

        Return sResult
    End Function
    '讀取Usb key內資料----------------------------------------------------------------
    Public Function readAllData()
        Dim msg As String = ""
        Dim msg_All As Object = New Dictionary(Of String, String)
        Dim progress_isr As Object = 0
        Dim j As Object = 0

        Dim pwdInfo_New As Byte() = pwdInfo
        ' An upper bound of 104 gives a 105-byte buffer, which UsbReadAll fills in place.
        Dim sdata_orb(104) As Byte

        Dim read_check As Object = True, read_msg As Object = "", sdata As Object = "", usbkeyStepAr As Object

        Dim usbkeyStep As Short = 0
        ' A zero status means the read succeeded; any other value skips the scan and is reported
        ' in the Err entry.
        usbkeyStep = UsbReadAll(pwdInfo_New, sdata_orb)
        If usbkeyStep = 0 Then
            For j = 0 To 104
                sdata = Hex(sdata_orb(j))

                ' Starts a new hex-dump line before bytes 0, 16, 32 and so on.
                If (j Mod 16 = 0) Then
                    msg = msg & vbCrLf
                End If
                msg = msg & sdata & " "

                Select Case j
                    ' Bytes 96 to 98 are returned as hex text under FUNC_1, FUNC_2 and FUNC_3.
                    Case 96
                        msg_All.add("FUNC_1", sdata)
                    Case 97
                        msg_All.add("FUNC_2", sdata)
                    Case 98
                        msg_All.add("FUNC_3", sdata)
                    ' These four positions are excluded from the check in the Case Else branch.
                    Case 17, 34, 51, 68
                    Case Else
                        read_msg = read_msg & j & "" & sdata & vbCrLf

                        ' The hex text is compared as a number, so only a byte whose hex reads 68
                        ' (0x68) passes. A byte of 0x44 gives "44" and stops the scan with status
                        ' 2.
                        If sdata <> 68 Then
                            progress_isr = 2
                            Exit For
                        End If
                End Select
            Next
        Else
            ' progress_isr is 0 on success, 1 when the DLL read failed and 2 when a byte check
            ' failed.
            progress_isr = 1
        End If

        usbkeyStepAr = CStr(usbkeyStep)

        If (progress_isr > 0) Then
            ' After Exit For, j still holds the failing index, so the status reads, for example,
            ' "5.44" for byte 0x44 at position 5. Status 1 keeps the DLL's return code instead.
            If progress_isr = 2 Then
                usbkeyStepAr = j & "." & sdata
            End If
            msg = "The Status of Reading Lock = " & usbkeyStepAr
            msg_All.add("Err", msg)
        End If

        ' Holds the FUNC entries for positions reached before any failure, plus Err only when the
        ' read or the check failed.
        Return msg_All
    End Function

    'usbkey---------------------------------------------------------------------------
    'usbkey---------------------------------------------------------------------------
    '系統錯誤，error list顯示function-------------------------------------------------
    Public Function showErr()
        Dim sSysErr As Object = New Dictionary(Of Integer, String)

        Dim iCnt = sSysErr.Count
        sSysErr.add(0, "ram out of memory")
        sSysErr.add(1, "該記憶體不能為read或written的解決方案")
        sSysErr.add(2, "STOP Error 0x00000060")
        sSysErr.add(3, "STOP Error 0xC0000221")
        sSysErr.add(4, "STOP Error 0x000000C1")
        sSysErr.add(5, "Setup has encountered a fatal error that prevents it from continuing")
        sSysErr.add(6, "Visual C++ Runtime Library 錯誤")

        ' Shows one message from the list above, prefixed with a Windows system error label. The
        ' key is chosen by PelratecUtilObj.myRandom with bounds 0 and the list count.
        MsgBox("Windows系統錯誤:" & sSysErr(PelratecUtilObj.myRandom(0, sSysErr.Count)))

        Return ""
    End Function
    '---------------------------------------------------------------------------------
    'usbkey Function DLL --------------------------------------------------------------
    'usbkey---------------------------------------------------------------------------
    'usbkey---------------------------------------------------------------------------
    ' Read USB-Key All
    Public Declare Function UsbReadAll Lib "Usbkey32.dll" Alias "#1" (ByVal lpSLPassword As Byte(), ByVal lpSLMemory As Byte()) As Short
    ' Write USB-Key All
    Public Declare Function UsbWriteAll Lib "Usbkey32.dll" Alias "#2" (ByVal lpSLPassword As Byte(), ByVal lpSLMemory As Byte()) As Short
    ' Read USB-Key Byte
    Public Declare Function UsbRead Lib "Usbkey32.dll" Alias "#3" (ByVal lpSLPassword As Byte(), ByVal Addr As Short) As Short
    ' Write USB-Key Byte
    Public Declare Function UsbWrite Lib "Usbkey32.dll" Alias "#4" (ByVal lpSLPassword As Byte(), ByVal Addr As Short, ByVal WriteByte As Short) As Short
    ' Encrypt USB-Key
    Public Declare Function UsbEncrypt Lib "Usbkey32.dll" Alias "#5" (ByVal Seed As Short, ByVal BLen As Short, ByVal lpSLBuffer As Byte()) As Short
    ' Decrypt USB-Key
    Public Declare Function UsbDecrypt Lib "Usbkey32.dll" Alias "#6" (ByVal Seed As Short, ByVal BLen As Short, ByVal lpSLBuffer As Byte()) As Short

End Class
