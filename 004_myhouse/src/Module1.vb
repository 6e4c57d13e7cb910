' Shared state and helpers for a Windows Forms app: module-level dictionaries cache postal areas,
' goods categories, language strings and settings, and helper functions fill combo boxes from
' those caches. SetPostArea must run before SetPostA1 and SetPostA2, and SetGcmSel with mode
' "init" before SetGcs, because each filler reads what its loader stored. Other helpers filter
' numeric key presses, load a key:=value language file, print controls onto a page, carry
' DataGridView column settings over to regenerated columns, and poll a USB key object with a
' bounded retry count. Most functions return an empty string instead of a value.
Imports System.Data.SqlClient
Imports System.Security.Permissions
Imports System.Threading.Thread
Imports JalneBex

Module Module1
Public Const SQL_DUPLICATE = &H426
''' <summary>
''' Flag values for PlaySound; PlayKeySound passes only SND_FILENAME, so the name is read as a file
''' path.
''' </summary>
Public Const SND_SYNC = &H0
Public Const SND_ASYNC = &H1
Public Const SND_FILENAME = &H20000
Public Const SND_ALIAS = &H10000
Public Const SPC_Y_SN = -1
Public Const SPC_N_SN = -2
Public Const KEYEVENTF_KEYUP = &H2

Public PayMoneyInfo As New Dictionary(Of String, Object)

Public oIniInfo = New JalneBex.IniClass(".\my.ini")
Public _MyConfig As Object, PelratecUtil As New _PelratecUtil
Public HostIP, HostPort, MainDB As String
Public objSQL = New sqLiteCpu.sqLiteCpu()
Public Menu_info As New Dictionary(Of String, Object)()
Public Power_info As New Dictionary(Of String, Boolean)()
Public Pow_tmp As New Dictionary(Of String, Boolean)()
Public Forms_info As New Dictionary(Of String, Object)
Public UsbKeyCpuObj As Object, _USB_KEY_FLAG As Object = 0
''' <summary>
''' Slot 0 stays empty: SetPostArea writes area names from index 1 in query order, and SetPostA1
''' reads from 1 up to the first empty slot.
''' </summary>
Public PostA1(20) As String
''' <summary>
''' Maps each area name to a Dictionary from a 1-based running number to a sub-area name, in p1_sn
''' query order.
''' </summary>
Public PostA2 As New Dictionary(Of String, Object)
''' <summary>
''' Maps ca_sn to ca_name, refilled only by SetGcmSel in mode "init".
''' </summary>
Public GcmData As New Dictionary(Of String, Object)
''' <summary>
''' Maps each ca_sn in GcmData to its own Dictionary of c2_sn to c2_name; SetGcs builds it when it
''' is empty or when mode is "init".
''' </summary>
Public GcsData As New Dictionary(Of String, Object)
Public _LANGDATA As New Dictionary(Of String, String)
Public _MEMBER_INFO As New Dictionary(Of String, String)
Public _MyDefault As New Dictionary(Of String, String)
Public IOdata(1) As String
Public _MY_HOUSE_URL = "app.example"
Public ActivatedInit = 0
Public _Beta = 1
Public _NO_PAYUSB_COMM_STR = "付費版才有此功能"
''' <summary>
''' "+" steps forward and any other mode steps back, with no range check, so page 1 with "-" returns
''' 0.
''' </summary>
Public Function Tmy_ChgPage(ByVal mode, ByVal now_page_tmp)
    If mode = "+" Then
        Return CInt(now_page_tmp + 1)
    Else
        Return CInt(now_page_tmp - 1)
    End If
End Function
Public Function SetPostA1(ByVal A1Obj, ByVal DefData)
    Dim i As Object, Afirst As Object = Nothing
    For i = 1 To Module1.PostA1.Length - 1
        ' A gap ends the list, so names stored after an empty slot are never shown.
        If Module1.PostA1(i) Is Nothing Then Exit For
        A1Obj.Items.Add(Module1.PostA1(i))
        If Afirst Is Nothing Then
            Afirst = Module1.PostA1(i)
        End If
    Next
    A1Obj.DropDownStyle = ComboBoxStyle.DropDownList
    If DefData <> "" Then
        A1Obj.Text = DefData
    Else
        A1Obj.Text = Afirst

    End If

    Return ""
End Function
Public Function SetPostA2(ByVal A1Obj2, ByVal SelectKey, ByVal DefData)
    Dim A2Data As Object, vv As Object, Afirst As Object = Nothing
    ' SelectKey must be an area name that SetPostArea stored; any other key makes the Dictionary
    ' lookup throw.
    A2Data = Module1.PostA2(SelectKey)
    A1Obj2.Items.clear
    If A2Data.count > 0 Then
        ' Items keep the insertion order of the inner dictionary, which is the running-number
        ' order from SetPostArea.
        For Each vv In A2Data
            A1Obj2.Items.Add(vv.value)
            If Afirst Is Nothing Then
                Afirst = vv.value
            End If
        Next
    end if
    If DefData <> "" Then
        A1Obj2.Text = DefData
    Else
        A1Obj2.Text = Afirst
    end if    
    A1Obj2.DropDownStyle = ComboBoxStyle.DropDownList
    Return ""

End Function
Public Function SetGcmSel(ByVal A1Obj, ByVal DefData, ByVal mode)
    Dim objdata As Object, sql, tmpdata
    Dim vv, i, Acount, DefIndex
    ' "init" reloads GcmData in ca_idx order and returns without touching the combo; any other
    ' mode fills the combo from the cached data.
    If mode = "init" Then
        sql = "SELECT * FROM goods_cat_main ORDER BY ca_idx "
        objdata = objSQL.query_SQL(sql, "all", vbNo)
        GcmData.Clear
        For Each fff In objdata
            tmpdata = fff.value
            GcmData.add(tmpdata("ca_sn"), tmpdata("ca_name"))
        Next
        Return ""
    End If
    DefIndex = 0
    Acount = GcmData.count
    A1Obj.Items.clear
    If mode = "set_spc" Then
        A1Obj.Items.Add(New MyChkbItem(0, ""))
    end if
    i = A1Obj.Items.Count ' the entries' indexes start after the blank of "set_spc"
    If Acount > 0 Then
        For Each vv In GcmData
            A1Obj.Items.Add(New MyChkbItem(vv.key, vv.value))
            ' Example: in "set_spc" the blank item is at 0 and the first category at 1, so a
            ' DefData equal to the second key gives DefIndex 2. With no match, DefIndex stays 0,
            ' which is the blank item in "set_spc" or otherwise the first category.
            If vv.key = DefData Then
                DefIndex = i
            End If
            i += 1
        Next
    End If
    ' With no categories and no blank item the combo is empty, so index 0 is out of range; that
    ' exception is swallowed and nothing is selected.
    Try
        A1Obj.SelectedIndex = DefIndex
    Catch ex As Exception
    End Try
    A1Obj.DropDownStyle = ComboBoxStyle.DropDownList
    Return ""

End Function
Public Function SetGcs(ByVal A1Obj2, ByVal SelectKey, ByVal DefData, ByVal mode)
    Dim vv, sn, sql, objdata, tmpdata, i, DefIndex, acount
    Dim dic_sub
    ' Runs one query per category, so GcmData must already be loaded; if it is empty, GcsData
    ' stays empty and this rebuild repeats on every call.
    If GcsData.Count = 0 Or mode = "init" Then
        GcsData.Clear
        For Each vv In GcmData
            sn = vv.key
            sql = "SELECT * FROM goods_cat_2 WHERE ca_sn=" & sn & " ORDER BY c2_idx "
            objdata = objSQL.query_SQL(sql, "all", vbNo)
            dic_sub = New Dictionary(Of String, String)()
            For Each fff In objdata
                tmpdata = fff.value
                dic_sub.Add(tmpdata("c2_sn"), tmpdata("c2_name"))
            Next
            GcsData.Add(sn, dic_sub)
        Next
    end if
    ' An unknown SelectKey, such as key 0 from the blank main item, yields an empty list instead
    ' of an error.
    Try
        dic_sub = GcsData(SelectKey)
    Catch ex As Exception
        dic_sub = New Dictionary(Of String, String)()
    End Try
    DefIndex = 0
    A1Obj2.Items.clear
    If mode = "set_spc" Then
        A1Obj2.Items.Add(New MyChkbItem(0, ""))
    end if
    i = A1Obj2.Items.Count ' the entries' indexes start after the blank of "set_spc"
    acount=dic_sub.count
    If acount > 0 Then
        For Each vv In dic_sub
            A1Obj2.Items.Add(New MyChkbItem(vv.key, vv.value))
            If DefData = vv.key Then
                DefIndex = i
            End If
            i += 1
        Next
    End If
    Try
        A1Obj2.SelectedIndex = DefIndex
    Catch ex As Exception
    End Try
    A1Obj2.DropDownStyle = ComboBoxStyle.DropDownList
    Return ""

End Function
Public Function num_KeyPress(e, ByVal TarObj)
    Dim vpos, vLen As Integer
    Dim keyAsc, Ret
    keyAsc = Asc(e.KeyChar)
    ' Digits (48–57), "." (46), backspace (8), Enter (13) and "-" (45) go on to the checks below;
    ' any other key returns True.
    If keyAsc > 57 Or (keyAsc < 48 And keyAsc <> 46 And keyAsc <> 8 And keyAsc <> 13 And keyAsc <> 45) Then
        Ret = True
    Else
        ' The whole text is checked, not the caret position. Example: "." after "12" returns
        ' False, after "1.5" returns True, and into an empty box returns True.
        If keyAsc = 46 Then
            vpos = InStr(TarObj.Text, ".")
            vLen = Len(Trim(TarObj.Text))
            If vLen = 0 Then
                Ret = True
            Else
                If vpos = 0 Then
                    Ret = False
                Else
                    Ret = True
                End If
            End If
        Else
            ' "-" returns False only while the trimmed text is empty, so a minus sign can only
            ' start the value.
            If keyAsc = 45 Then
                'minus 
                vLen = Len(Trim(TarObj.Text))
                If vLen = 0 Then
                    Ret = False
                Else
                    Ret = True
                End If
            Else
                Ret = False
            End If
        End If
    End If
    Return Ret
End Function
Public Function GetLangInfo(ByVal langFile)
    Dim fStr = My.Computer.FileSystem.ReadAllText(langFile)
    Dim i, j, ss2 As Object, ss As String()
    ' Lines are split only on CRLF, so a file with LF-only line ends is read as a single line.
    ss = Split(fStr, vbCrLf)
    j = ss.Length
    For i = 0 To j - 1
        fStr = Trim(ss(i))
        ss2 = Split(fStr, ":=")
        If ss2.length > 1 Then
            ' Only the text between the first and second ":=" is kept. A duplicate key, or a
            ' second call on the same file, makes Add throw because _LANGDATA is never cleared.
            _LANGDATA.Add(ss2(0), Replace(ss2(1), "\n", vbCrLf))
        End If

    Next

    Return ""

End Function
Public Function Tdebug_show(ByVal ParamArray list() As Object)
    Dim par
    Dim par_array(list.length) As Object, i As Integer
    par = ""
    For i = 0 To list.length - 1
        par_array(i) = list(i)
        ' Builds one numbered placeholder per argument, so three arguments give "{0},{1},{2}"
        ' after the trailing comma is removed.
        par = par & "{" & i & "},"
    Next
    ' Math.Max keeps the length at 0 when there are no arguments, so the format string is empty.
    par = Mid(par, 1, Math.Max(Len(par) - 1, 0))

    Console.WriteLine(par, par_array)
    Return ""
End Function
Public Function PlayKeySound()
    Dim Filename As String = "./sound/mykey.wav"
    ' Without SND_ASYNC the call blocks until the sound finishes. The relative path is resolved
    ' against the current directory.
    Call PlaySound(Filename, 0, SND_FILENAME)
    Return ""
End Function
Public Function MyDraw(ByVal obj As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
    Dim Bo As System.Drawing.Bitmap
    ' Holds the same position and size as obj.Bounds, as floats; only the centred text case uses
    ' it.
    Dim boundRECT As System.Drawing.RectangleF = New System.Drawing.RectangleF(CSng(obj.Location.X), CSng(obj.Location.Y), CSng(obj.Width), CSng(obj.Height))
    Dim ppb
    ppb = obj.Bounds()
    e.Graphics.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.High
    e.Graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality
    If TypeOf (obj) Is System.Windows.Forms.Panel Then
        Dim panel As System.Windows.Forms.Panel = CType(obj, System.Windows.Forms.Panel)
        Bo = New Bitmap(panel.Width, panel.Height)
        panel.DrawToBitmap(Bo, New System.Drawing.Rectangle(0, 0, panel.Width, panel.Height))
        ' Mono's DrawToBitmap leaves out a container's children, so each is drawn in its place.
        Using G = Graphics.FromImage(Bo)
            For Each child As System.Windows.Forms.Control In panel.Controls
                Dim Cb As New Bitmap(child.Width, child.Height)
                child.DrawToBitmap(Cb, New System.Drawing.Rectangle(0, 0, child.Width, child.Height))
                G.DrawImage(Cb, child.Left, child.Top)
                Cb.Dispose()
            Next
        End Using
        ' The composed bitmap is placed at the control's own Bounds position, so the page
        ' reproduces the form's layout.
        e.Graphics.DrawImage(Bo, ppb.left, ppb.top)
        Bo.Dispose()
    ElseIf TypeOf (obj) Is System.Windows.Forms.GroupBox Then
        Dim group As System.Windows.Forms.GroupBox = CType(obj, System.Windows.Forms.GroupBox)
        Bo = New Bitmap(group.Width, group.Height)
        obj.DrawToBitmap(Bo, New System.Drawing.Rectangle(0, 0, group.Width, group.Height))
        e.Graphics.DrawImage(Bo, ppb.left, ppb.top)
        Bo.Dispose()
    Else
        ' Any other control is printed as its text alone, without background or border.
        ' MiddleCenter centres it, MiddleRight right-aligns it in Bounds, and every other
        ' alignment uses the default near alignment.
        Dim strFormat As New System.Drawing.StringFormat
        Dim br As New System.Drawing.SolidBrush(obj.ForeColor)

        If obj.TextAlign = System.Drawing.ContentAlignment.MiddleCenter Then
            strFormat.Alignment = System.Drawing.StringAlignment.Center
            e.Graphics.DrawString(obj.Text, obj.Font, br, boundRECT, strFormat)
        ElseIf obj.TextAlign = System.Drawing.ContentAlignment.MiddleRight Then
            strFormat.Alignment = System.Drawing.StringAlignment.Far
            e.Graphics.DrawString(obj.Text, obj.Font, br, ppb, strFormat)
        Else
            e.Graphics.DrawString(obj.Text, obj.Font, br, ppb, strFormat)
        End If
        br.Dispose()
    end if
    Return ""
End Function
Public Function MyCloseDataGridViewSort(ByVal DGVobj As DataGridView, ByVal SetInfo As Object)
    DGVobj.AlternatingRowsDefaultCellStyle.BackColor = Color.AliceBlue
    Dim c, sortenable
    c = DGVobj.Columns.Count
    sortenable = DataGridViewColumnSortMode.NotSortable
    DGVobj.MultiSelect = False
    For i = 0 To c - 1
        DGVobj.Columns.Item(i).SortMode = sortenable

    Next
    ' Under Mono the grid makes new columns each time its table is replaced (paging, saving);
    ' each new column takes the settings of the one of the same name that it replaces.
    MyGridColumns(DGVobj) = New Dictionary(Of String, DataGridViewColumn)
    For Each col As DataGridViewColumn In DGVobj.Columns
        MyGridColumns(DGVobj)(col.Name) = col
    Next
    ' Registers the handler each time this function runs for a grid.
    AddHandler DGVobj.ColumnAdded, AddressOf MyKeepColumn
    Return ""

End Function
''' <summary>
''' Per grid, maps column name to the latest column with that name.
''' </summary>
Private MyGridColumns As New Dictionary(Of Object, Dictionary(Of String, DataGridViewColumn))
Private Sub MyKeepColumn(ByVal sender As Object, ByVal e As DataGridViewColumnEventArgs)
    Dim Old As DataGridViewColumn = Nothing
    If MyGridColumns(sender).TryGetValue(e.Column.Name, Old) Then
        e.Column.HeaderText = Old.HeaderText
        e.Column.Visible = Old.Visible
        e.Column.Width = Old.Width
        e.Column.SortMode = Old.SortMode
        e.Column.DisplayIndex = Old.DisplayIndex
    End If
    ' The new column replaces the old one in the map, so the next regeneration copies from it. A
    ' column with a new name is only recorded.
    MyGridColumns(sender)(e.Column.Name) = e.Column
End Sub
Public Function SetPostArea()
    Dim c As Object = 0, dd As Object = 0
    Dim vv, ff, sql, objdata, tmpdata
    sql = "SELECT * FROM post_a1 ORDER BY p1_sn "
    objdata = objSQL.query_SQL(sql, "all", vbNo)
    For Each vv In objdata

        ' c starts at 1, matching the slot-0-empty layout of PostA1.
        c += 1
        tmpdata = vv.value
        Module1.PostA1(c) = tmpdata("p1_name")
        dd = 0
        sql = "SELECT * FROM post_a2 WHERE p1_sn=" & tmpdata("p1_sn") & " ORDER BY p1_sn "
        ' Reassigning objdata does not disturb the outer loop, because For Each fetched its
        ' enumerator before the loop began.
        objdata = objSQL.query_SQL(sql, "all", vbNo)
        tmpdata = New Dictionary(Of String, String)()

        For Each ff In objdata

            dd += 1
            tmpdata.add(dd, ff.value("p2_name"))

        Next

        ' Add throws on a duplicate area name, or on a second call, because PostA2 is never
        ' cleared.
        Module1.PostA2.Add(Module1.PostA1(c), tmpdata)
    Next
    Return ""
End Function
''' <summary>
''' Auto binds to the Unicode or ANSI entry point to suit the platform, so the String path is
''' marshalled to match.
''' </summary>
Public Declare Auto Function PlaySound Lib "winmm.dll" Alias "PlaySound" (ByVal name As String, ByVal hmod As Integer, ByVal flags As Integer) As Integer

Declare Sub keybd_event Lib "user32" (ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Long, ByVal dwExtraInfo As Long)

Public Function chkUsbKey()
' return type dictionary
    Dim chkU As Object = New Dictionary(Of String, String)
    Dim returnData = Nothing, readType As Object = New Dictionary(Of Integer, String)
    Static pwdArray As Object = New Dictionary(Of String, String)
    ' The Static values persist across calls, and maxCount is drawn once from myRandom(10, 15) on
    ' the first call.
    Static readCount As Object = 0, chkCount As Object = 0, maxCount As Object = PelratecUtil.myRandom(10, 15)
    ' The four readType entries are passed to setPwd on each new UsbKeyCpu before readAllData.
    readType.Add(0, 25)
    readType.Add(1, 105)
    readType.Add(2, 8)
    readType.Add(3, 18)
    chkCount += 1
    ' Example with maxCount 12: calls 1–12 read the key. If none returned a one-entry result,
    ' readCount is still 0, so from call 13 on the stored dictionary is returned without reading.
    If chkCount > maxCount AndAlso readCount = 0 Then
        Return pwdArray
    Else
        UsbKeyCpuObj = New UsbKeyCpu()
        UsbKeyCpuObj.setPwd(readType)
        returnData = UsbKeyCpuObj.readAllData()
        ' A one-entry result increments readCount. Once readCount equals maxCount, the next call
        ' shows the object's error and End stops the application. Any other result sets
        ' _USB_KEY_FLAG to 1.
        If returnData.Count = 1 AndAlso readCount <> maxCount Then
            readCount += 1
        ElseIf readCount >= maxCount Then
            UsbKeyCpuObj.showErr()
            End
        Else
            _USB_KEY_FLAG = 1
        End If
        chkU = returnData
        pwdArray = chkU
        Return chkU
    End If
End Function
End Module
