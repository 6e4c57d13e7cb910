''' <summary>
''' Edits one entry of the table named by Form_goods.now_tab in a small window placed over
''' Form_goods. On load it either fills its controls from the grid row selected in Form_goods and
''' sets as_sn to that row's key, or clears the key to 0 for a new entry. Save builds an INSERT when
''' as_sn is 0 and an UPDATE otherwise. Delete runs only after a Yes confirmation. Save and delete
''' both run their SQL through objSQL, ask Form_goods to reload its list, and then close the window.
''' </summary>
Public Class Form_goods_mdi
    '---set var
    Public as_sn
    ''' <summary>
    ''' Taken from Form_goods when this form is created, so later changes to Form_goods.now_tab do
    ''' not reach an open window.
    ''' </summary>
    Public now_tab = Form_goods.now_tab
    Public CaSn
    Public lang_cm = _LANGDATA.Item("CAT_MAIN")

    '===========================
    Private Sub Form_goods_mdi_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim new_x, new_y, cs_sn, he_sn

        '定位子視窗到指定位置
        new_x = Form_goods.GroupBox_goods.Location.X + (Form_goods.GroupBox_goods.Width - Me.Size.Width) / 2
        new_y = Form_goods.GroupBox_goods.Location.Y + 212
        Me.Location = New Point(new_x, new_y)

        '設定下拉的預設值'
        cs_sn = 0
        he_sn = 0
        DateTimePicker_as_date.CustomFormat = _MyConfig.get_config("DataFromat", "")
        DateTimePicker_as_date.Format = DateTimePickerFormat.Custom
        ' Any mode other than "mdi" is treated as adding a new entry.
        If Form_goods.mdi_mode = "mdi" Then
            ' The grid's current row index is used directly as an index into the bound table's
            ' Rows.
            Dim cs_cur_row = Form_goods.DataGridView_goods.CurrentRow.Index  '取回目前所屬ROW的值
            Dim my_data = Form_goods.DataGridView_goods.DataSource.Rows(cs_cur_row)

            '載入當筆資料
            as_sn = my_data("as_sn")
            DateTimePicker_as_date.Text = my_data("as_date") '年月日
            TextBox_as_money.Text = Val(my_data("as_money")) '金錢
            TextBox_as_ps.Text = my_data("as_ps") '說明
            Button_del.Visible = True

            '取回科目ＳＮ，供下拉選單預設值使用
            '取回房客ＳＮ，供下拉選單預設值使用
            '取回收支科目跟運作模式 用於設定預設值
            CaSn = my_data("ca_sn")
            cs_sn = my_data("ct_sn")
            he_sn = my_data("he_sn")
        Else
            Button_del.Visible = False
            as_sn = 0
            CaSn = 0
        End If


        '[更新語系]
        GroupBox_gcs_mdi.Text = _LANGDATA.Item("EDITWIN")
        Label2.Text = Me.lang_cm
        Button1_save.Text = _LANGDATA.Item("SAVE")
        Button_del.Text = _LANGDATA.Item("DEL")
        Button2.Text = _LANGDATA.Item("CANCEL")

        Label1.Text = _LANGDATA.Item("HOUSE")
        Label3.Text = _LANGDATA.Item("CUST")
        Label5.Text = _LANGDATA.Item("DATE")
        Label7.Text = _LANGDATA.Item("AMOUNT0")
        Label10.Text = _LANGDATA.Item("PS")
        RadioButton_i.Text = IOdata(1)
        RadioButton_o.Text = IOdata(0)

        Module_other.SetComboBoxHouse(ComboBox_he_sn, he_sn, "")
        '設定下拉選單的內容
        Module_other.SetComboBoxIO(ComboBox_i, CaSn, 1, "", RadioButton_i)
        Module_other.SetComboBoxIO(ComboBox_o, CaSn, 0, "", RadioButton_o)
        Module_other.SetCust(ComboBox_ct_sn, cs_sn, "set_spc")

        ' If neither radio button ends up checked after the lists are filled, income is selected
        ' by default.
        If RadioButton_i.Checked = False AndAlso RadioButton_o.Checked = False Then
            RadioButton_i.Checked = True
        End If
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_save_Click(sender As Object, e As EventArgs) Handles Button1_save.Click
        ' Both lists are read here, but the radio button decides which one supplies the category
        ' key.
        Dim itemi As MyChkbItem = TryCast(ComboBox_i.Items(ComboBox_i.SelectedIndex), MyChkbItem)

        Dim itemo As MyChkbItem = TryCast(ComboBox_o.Items(ComboBox_o.SelectedIndex), MyChkbItem)

        '判斷使用目前選到的值
        Dim idType
        Dim myItem = Nothing

        ' Stored as as_type: 1 for income, and 0 when the expense button is chosen.
        Dim items_sn = 0
        If RadioButton_i.Checked Then
            myItem = itemi
            items_sn = 1
        ElseIf RadioButton_o.Checked Then
            myItem = itemo
        End If
        idType = itemi.value
        If Not (myItem Is Nothing) Then
            idType = myItem.value
        Else
            '錯誤提示
            MsgBox(_LANGDATA.Item("PLEASESELECT") & "  " & _LANGDATA.Item("INCOME") & " / " & _LANGDATA.Item("OUTCOME"))
            Return
        End If

        '設定變動的值:金錢
        Dim as_money
        as_money = Val(TextBox_as_money.Text)
        ' Val returns 0 for empty or non-numeric text, so those inputs are rejected here along
        ' with a typed 0; text such as "12abc" passes as 12.
        If as_money = 0 Then
            MsgBox(_LANGDATA.Item("PLEASEINPUT") & " " & _LANGDATA.Item("AMOUNT0"))
            TextBox_as_money.Focus()
            Return
        End If

        ' set combobox
        Dim item1 As MyChkbItem = TryCast(ComboBox_he_sn.Items(ComboBox_he_sn.SelectedIndex), MyChkbItem)
        Dim item2 As MyChkbItem = TryCast(ComboBox_ct_sn.Items(ComboBox_ct_sn.SelectedIndex), MyChkbItem)

        'SQLInjection-filter
        Dim house_nbr, ct_nbr, as_date, money_nbr, as_ps
        house_nbr = objSQL.check_integer(item1.value)
        ct_nbr = objSQL.check_integer(item2.value)
        as_date = objSQL.check_text(DateTimePicker_as_date.Text)
        money_nbr = objSQL.check_text(as_money)
        as_ps = objSQL.check_text(TextBox_as_ps.Text)


        Dim sqSet As String
        Dim now_Page As Integer ''定義變數
        ' This SET clause is only used by the UPDATE branch.
        sqSet = "he_sn=" & house_nbr & ""
        sqSet &= ",as_type=" & items_sn & " "
        sqSet &= ",ca_sn=" & idType & " "
        sqSet &= ",ct_sn=" & ct_nbr & " "
        sqSet &= ",as_date=" & as_date & " "    '5
        sqSet &= ",as_money=" & money_nbr & " "   '2
        sqSet &= ",as_ps=" & as_ps & " "


        Dim qSQL As String
        If as_sn = 0 Then 'insert用'
            qSQL = "INSERT INTO " & now_tab & " ( `he_sn`, `as_type`, `ca_sn`, `ct_sn`, `as_date`,as_money,as_ps) VALUES ("
            qSQL = qSQL & String.Format(" {0},{1},{2},{3},{4}", house_nbr, items_sn, idType, ct_nbr, as_date)
            qSQL = qSQL & String.Format(",{0},{1}", money_nbr, as_ps)
            qSQL = qSQL & ")"
            ' A new entry sends the list back to page 1, while an update keeps the page currently
            ' shown in Form_goods.
            now_Page = 1
        Else 'update用'
            qSQL = "UPDATE " & now_tab & " SET "
            qSQL = qSQL & sqSet
            qSQL = qSQL & " WHERE as_sn=trim('" & as_sn & "')"
            now_Page = Form_goods.now_Page
        End If
        ' Form_goods.update_list then reloads with its current filter, so the grid shows the saved
        ' values.
        objSQL.query_SQL(qSQL, "", MsgBoxResult.No)

        '更新完資料後返回這頁於grid_view顯示數值'
        Form_goods.update_list(now_Page, Form_goods.MySubWhere)

        Me.Close()
    End Sub

    Private Sub Button_del_Click(sender As Object, e As EventArgs) Handles Button_del.Click
        Dim MsgText = _LANGDATA.Item("DELNOTRESTORE") & "," & vbCrLf & vbCrLf
        MsgText &= _LANGDATA.Item("DELSURE")
        Dim result = MsgBox(MsgText, vbYesNo)
        If result = MsgBoxResult.Yes Then
            Dim sqSet As String
            ' Removes the row whose key was loaded at open. The list is reloaded on the current
            ' page, and this window closes.
            sqSet = "DELETE FROM " & now_tab & " WHERE as_sn=trim('" & as_sn & "')"
            objSQL.query_SQL(sqSet, "", MsgBoxResult.No)
            Form_goods.update_list(Form_goods.now_Page, Form_goods.MySubWhere)
            Me.Close()
        End If
    End Sub

    Private Sub ComboBox_i_Click(sender As Object, e As EventArgs) Handles ComboBox_i.Click
        ' Clicking a list selects its radio button, so Save reads the category from the list the
        ' user last touched.
        RadioButton_i.Checked = True
    End Sub

    Private Sub ComboBox_o_Click(sender As Object, e As EventArgs) Handles ComboBox_o.Click
        RadioButton_o.Checked = True
    End Sub


End Class
