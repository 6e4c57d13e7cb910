' Caches lookup tables from the database in module-level dictionaries and fills ComboBoxes from
' them with MyChkbItem entries, alongside a fixed colour palette helper. Each Set function loads
' its cache on first use or when mode is "init". In "init" mode it only reloads and returns
' without touching the control. Otherwise it rebuilds the items, prepends a blank item for
' "set_spc", selects the entry whose key equals DefData, and locks the box to DropDownList.
' SetComboBoxIO splits one table into the two category dictionaries, which reload together.
Imports System.Windows.Forms
Module Module_other
    '客戶資料變數
    Public _CustData As New Generic.Dictionary(Of String, Object)
    Public _HeData As New Generic.Dictionary(Of String, Object)
    Public _CaInData As New Generic.Dictionary(Of String, Object)
    Public _CaOutData As New Generic.Dictionary(Of String, Object)

    '設定顏色
    Public Function SetMyColorData(ByVal obj As Object, ByVal mode As Object)
        ' Clearing first lets a dictionary be refilled on every call, since Add rejects a key
        ' already present; keys 0 to 11 each get one colour.
        obj.clear()
        obj.add(0, Color.FromArgb(150, 211, 194))
        obj.add(1, Color.FromArgb(252, 155, 202))
        obj.add(2, Color.FromArgb(255, 154, 1))
        obj.add(3, Color.FromArgb(97, 139, 195))
        obj.add(4, Color.FromArgb(204, 155, 206))
        obj.add(5, Color.FromArgb(255, 204, 159))
        obj.add(6, Color.FromArgb(205, 205, 205))
        obj.add(7, Color.FromArgb(244, 11, 7))
        obj.add(8, Color.FromArgb(156, 255, 254))
        obj.add(9, Color.FromArgb(255, 253, 157))
        obj.add(10, Color.FromArgb(191, 253, 158))
        obj.add(11, Color.FromArgb(2, 250, 4))
        Return ""
    End Function

    '設定設定
    Public Function SetCust(ByVal A1Obj2 As Object, ByVal DefData As Object, ByVal mode As Object)
        '讀變數
        If _CustData.Count = 0 OrElse mode = "init" Then
            ' Rows arrive sorted by ct_name and are added in that order, which becomes the item
            ' order in the box.
            Dim sql As Object = "SELECT * FROM cust ORDER BY ct_name "
            Dim result As Object = objSQL.query_SQL(sql, "all", MsgBoxResult.No)
            Dim rows As Object
            _CustData.Clear()
            For Each rows In result
                Dim data As Object = rows.value
                ' Keys are ct_sn untrimmed, unlike the house and category caches; a repeated ct_sn
                ' would make Add throw.
                _CustData.Add(data("ct_sn"), data("ct_name"))
            Next
            ' In init mode the cache is only refreshed and the control is left as it was.
            If mode = "init" Then Return ""
        End If
        '設定
        Dim data_index As Object = _CustData

        Dim defSelectIndex As Object = 0
        Dim index_count As Object = 0
        A1Obj2.Items.clear()
        If mode = "set_spc" Then A1Obj2.Items.Add(New MyChkbItem(0, ""))
        index_count = A1Obj2.Items.Count ' the entries' indexes start after the blank of "set_spc"
        If data_index.count > 0 Then
            For Each key_val As Object In data_index
                A1Obj2.Items.Add(New MyChkbItem(key_val.key, key_val.value))
                ' Worked case: in set_spc mode the blank is item 0, so a DefData matching the
                ' third entry gives index 3; with no match the index stays 0, selecting the blank
                ' or the first entry.
                If key_val.key = DefData Then defSelectIndex = index_count
                index_count += 1
            Next
        End If
        ' With no items, setting index 0 raises an exception for a ComboBox, which is swallowed so
        ' an empty table leaves nothing selected.
        Try
            A1Obj2.SelectedIndex = defSelectIndex
        Catch ex As Exception
        End Try
        ' DropDownList stops free typing, so the shown text always comes from a listed item.
        A1Obj2.DropDownStyle = ComboBoxStyle.DropDownList
        Return ""
    End Function

    '設定屋號
    Public Function SetComboBoxHouse(ByVal A1Obj2 As Object, ByVal DefData As Object, ByVal mode As Object)
        '讀變數
        If _HeData.Count = 0 OrElse mode = "init" Then
            Dim sql As Object = "SELECT * FROM house ORDER BY he_idx "
            Dim result As Object = objSQL.query_SQL(sql, "all", MsgBoxResult.No)
            Dim rows As Object
            _HeData.Clear()
            For Each rows In result
                Dim data As Object = rows.value
                ' he_sn is trimmed before use as the key, so DefData must be given without padding
                ' to match.
                _HeData.Add(Trim(data("he_sn")), data("he_name"))
            Next
            If mode = "init" Then Return ""
        End If
        Dim data_index As Object
        Try
            data_index = _HeData
        Catch ex As Exception
            data_index = New Generic.Dictionary(Of String, String)
        End Try

        Dim defSelectIndex As Object = 0
        Dim index_count As Object = 0
        A1Obj2.Items.clear()
        If mode = "set_spc" Then A1Obj2.Items.Add(New MyChkbItem(0, ""))
        index_count = A1Obj2.Items.Count ' the entries' indexes start after the blank of "set_spc"
        If data_index.count > 0 Then
            For Each key_val As Object In data_index
                A1Obj2.Items.Add(New MyChkbItem(key_val.key, key_val.value))
                If DefData = key_val.key Then defSelectIndex = index_count
                index_count += 1
            Next
        End If
        Try
            A1Obj2.SelectedIndex = defSelectIndex
        Catch ex As Exception

        End Try
        A1Obj2.DropDownStyle = ComboBoxStyle.DropDownList
        Return ""
    End Function

    '設定設定
    Public Function SetComboBoxIO(ByVal A1Obj2 As Object, ByVal DefData As Object, ByVal SelectKey As Object, ByVal mode As Object, ByVal RadioButtonObj As Object)
        '讀變數
        If _CaInData.Count = 0 OrElse mode = "init" Then
            ' Only _CaInData's count triggers the load, so if no row has ca_io 1 the table is
            ' queried again on every call.
            Dim sql As Object = "SELECT * FROM goods_cat_main ORDER BY ca_idx "
            Dim result As Object = objSQL.query_SQL(sql, "all", MsgBoxResult.No)
            Dim rows As Object
            _CaInData.Clear()
            _CaOutData.Clear()
            For Each rows In result
                Dim data As Object = rows.value
                ' ca_io 1 goes to the in list; every other ca_io value goes to the out list.
                If data("ca_io") = 1 Then
                    _CaInData.Add(Trim(data("ca_sn")), data("ca_name"))
                Else
                    _CaOutData.Add(Trim(data("ca_sn")), data("ca_name"))
                End If
            Next
            If mode = "init" Then Return ""
        End If
        Dim data_index As Object
        Try
            ' SelectKey 1 shows the in categories, any other value the out ones.
            If SelectKey = 1 Then
                data_index = _CaInData
            Else
                data_index = _CaOutData
            End If
        Catch ex As Exception
            data_index = New Generic.Dictionary(Of String, String)
        End Try

        Dim defSelectIndex As Object = 0
        Dim index_count As Object = 0
        A1Obj2.Items.clear()
        If mode = "set_spc" Then A1Obj2.Items.Add(New MyChkbItem(0, ""))
        index_count = A1Obj2.Items.Count ' the entries' indexes start after the blank of "set_spc"
        If data_index.count > 0 Then
            For Each key_val As Object In data_index
                A1Obj2.Items.Add(New MyChkbItem(key_val.key, key_val.value))
                If DefData = key_val.key Then
                    defSelectIndex = index_count
                    ' The radio button is only ever set to checked here, when DefData is found;
                    ' otherwise it keeps its current state.
                    RadioButtonObj.checked = True
                End If
                index_count += 1
            Next
        End If
        Try
            A1Obj2.SelectedIndex = defSelectIndex
        Catch ex As Exception

        End Try
        A1Obj2.DropDownStyle = ComboBoxStyle.DropDownList
        Return ""
    End Function


End Module
