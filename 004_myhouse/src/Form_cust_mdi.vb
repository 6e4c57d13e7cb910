' A customer edit dialog that opens over Form_cust's customer group box and either edits the
' customer in the grid's current row or starts a blank new customer. ct_sn, set during Load, picks
' the action: 0 means the save builds an INSERT, and a positive value means it builds an UPDATE
' and enables deletion. SQL goes to the table named by now_tab through objSQL. After a successful
' save or a confirmed delete, Form_cust.update_list refreshes the list and the dialog closes.
Imports JalneBex

Public Class Form_cust_mdi

    ''' <summary>
    ''' Key of the customer being edited: 0 for a new record, negative for default data that may not
    ''' be edited, otherwise the row's ct_sn used in the WHERE clauses.
    ''' </summary>
    Public ct_sn

    '目前所停留的搜尋頁面編號
    Public now_tab = Form_cust.now_tab

    Private Sub Form_cust_mdi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Centres the dialog over GroupBox_cust. For example, a box at X=100 with width 800 and a
        ' 400-wide form gives X = 100 + (800-400)/2 = 300; Y gets a further 40 pixels down.
        Dim X = (Form_cust.GroupBox_cust.Location.X + (Form_cust.GroupBox_cust.Width - Size.Width) / 2)
        Dim Y = (Form_cust.GroupBox_cust.Location.Y + (Form_cust.GroupBox_cust.Height - Size.Height) / 2) + 40

        Location = New Point(X, Y)

        Me.Text = _LANGDATA.Item("CUST_MENU") '"客戶資料"
        GroupBox1.Text = _LANGDATA.Item("EDITWIN") '"編輯視窗"
        Label_mob.Text = _LANGDATA.Item("MOB") '"行動電話"
        Label2.Text = _LANGDATA.Item("NAME0") '=姓名
        Label6.Text = _LANGDATA.Item("CITY") '="縣市"
        Label5.Text = _LANGDATA.Item("TEL1") '="連絡電話"
        Label7.Text = _LANGDATA.Item("AREA") '"區域"
        Label3.Text = _LANGDATA.Item("BDATE") '"生日"
        Label4.Text = _LANGDATA.Item("ADDRESS0") '="地址"
        Label_ps.Text = _LANGDATA.Item("PS") '="備註"
        Button1_save.Text = _LANGDATA.Item("SAVE") '="儲存"
        Button_del.Text = _LANGDATA.Item("DEL") '="刪除"
        Button1.Text = _LANGDATA.Item("CANCEL") '="取消"

        Label_uid.Text = _LANGDATA.Item("UID") '="身分證號"
        Label_name2.Text = _LANGDATA.Item("CONTACT_NAME") '="緊急聯絡人"
        Label_tel2.Text = _LANGDATA.Item("CONTACT_TEL") '="連絡人電話"
        Label_rel.Text = _LANGDATA.Item("CONTACT_REL") '="連絡人關係"

        '設定日期格式
        DateTimePicker_bdate.CustomFormat = _MyConfig.get_config("DataFromat", "")
        DateTimePicker_bdate.Format = DateTimePickerFormat.Custom

        Dim ct_bdate

        ' "mdi" mode edits the selected grid row; any other mode prepares an empty form for a new
        ' customer.
        If Form_cust.mdi_mode = "mdi" Then

            '取得資料列
            Dim now_row_index = Form_cust.DataGridView_cust.CurrentRow.Index
            ' The grid's current row index is used directly on the data source's Rows, so this
            ' relies on the grid showing the source rows in the same order.
            Dim dgv_row = Form_cust.DataGridView_cust.DataSource.Rows(now_row_index)

            ct_sn = dgv_row("ct_sn")
            Button_del.Visible = True

            ' Default records carry a negative ct_sn and are refused with a message.
            If ct_sn < 0 Then
                MsgBox(_LANGDATA.Item("DEFAULTDATA0MSG")) '"預設資料不得編輯"
                Me.Close()
            End If

            ' A DBNull birthday becomes "" before it is assigned to the date picker's Text.
            If IsDBNull(dgv_row("ct_bdate")) = True Then
                ct_bdate = ""
            Else
                ct_bdate = dgv_row("ct_bdate")
            End If

            TextBox_ct_mob.Text = dgv_row("ct_mob")
            TextBox_ct_name.Text = dgv_row("ct_name")
            TextBox_ct_tel.Text = dgv_row("ct_tel")
            TextBox_ct_add_str.Text = dgv_row("ct_add_str")
            DateTimePicker_bdate.Text = ct_bdate
            ' The area text is assigned after the city because a change to ComboBox_a1's text
            ' fires ComboBox_a1_TextChanged, which refills ComboBox_a2.
            SetPostA1(ComboBox_a1, dgv_row("ct_add_a1"))
            ComboBox_a2.Text = dgv_row("ct_add_a2")
            TextBox_email.Text = dgv_row("ct_email")
            TextBox_uid.Text = dgv_row("ct_uid")
            TextBox_name2.Text = dgv_row("ct_name2")
            TextBox_tel2.Text = dgv_row("ct_tel2")
            TextBox_rel.Text = dgv_row("ct_rel")
            TextBox_ps.Text = dgv_row("ct_ps")

        Else
            Button_del.Visible = False
            ' 0 tells Button1_save_Click to insert rather than update.
            ct_sn = 0
            SetPostA1(ComboBox_a1, "")
        End If
    End Sub

    ''' <summary>
    ''' 選擇縣市後更新區域
    ''' </summary>
    Private Sub ComboBox_a1_TextChanged(sender As Object, e As EventArgs) Handles ComboBox_a1.TextChanged, ComboBox_a1.SelectedIndexChanged
        ' An empty city leaves the area list as it is.
        If ComboBox_a1.Text <> "" Then
            SetPostA2(ComboBox_a2, ComboBox_a1.Text, "")
        End If

    End Sub

    ''' <summary>
    ''' 離開按鈕的動作
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' 動作儲存客戶資料
    ''' </summary>
    Private Sub Button1_save_Click(sender As Object, e As EventArgs) Handles Button1_save.Click
        Dim set_str As String
        Dim sql_str As String
        Dim ct_name
        Dim ct_bdate
        Dim ct_tel
        Dim ct_mob
        Dim ct_add_a1
        Dim ct_add_a2
        Dim ct_add_str
        Dim ct_email
        Dim ct_uid
        Dim ct_name2
        Dim ct_tel2
        Dim ct_rel
        Dim ct_ps
        Dim ret As Object
        Dim ret_code As Object
        Dim act_page As Integer

        ' The name is the only required field; whitespace alone counts as empty.
        If Trim(TextBox_ct_name.Text) = "" Then
            MsgBox(_LANGDATA.Item("PLEASEINPUT") + _LANGDATA.Item("NAME0")) '"請輸入"+"姓名"
            TextBox_ct_name.Focus()
            Exit Sub
        End If

        ' Each value is concatenated into the SQL exactly as check_text returns it, with no quotes
        ' added here.
        ct_name = objSQL.check_text(TextBox_ct_name.Text)
        ct_bdate = objSQL.check_text(DateTimePicker_bdate.Text)
        ct_tel = objSQL.check_text(TextBox_ct_tel.Text)
        ct_mob = objSQL.check_text(TextBox_ct_mob.Text)
        ct_add_a1 = objSQL.check_text(ComboBox_a1.Text)
        ct_add_a2 = objSQL.check_text(ComboBox_a2.Text)
        ct_add_str = objSQL.check_text(TextBox_ct_add_str.Text)
        ct_email = objSQL.check_text(TextBox_email.Text)
        ct_uid = objSQL.check_text(TextBox_uid.Text)
        ct_name2 = objSQL.check_text(TextBox_name2.Text)
        ct_tel2 = objSQL.check_text(TextBox_tel2.Text)
        ct_rel = objSQL.check_text(TextBox_rel.Text)
        ct_ps = objSQL.check_text(TextBox_ps.Text)

        '更新客戶資料
        set_str = "ct_name=" & ct_name & " "
        set_str += ",ct_bdate=" & ct_bdate & " "
        set_str += ",ct_tel=" & ct_tel & " "
        set_str += ",ct_mob=" & ct_mob & " "
        set_str += ",ct_add_a1=" & ct_add_a1 & " "
        set_str += ",ct_add_a2=" & ct_add_a2 & " "
        set_str += ",ct_add_str=" & ct_add_str & " "
        set_str += ",ct_email=" & ct_email & " "
        set_str += ",ct_uid=" & ct_uid & " "
        set_str += ",ct_name2=" & ct_name2 & " "
        set_str += ",ct_tel2=" & ct_tel2 & " "
        set_str += ",ct_rel=" & ct_rel & " "
        set_str += ",ct_ps=" & ct_ps & " "

        ' For a new record, act_page 1 sends the list back to its first page. For an edit,
        ' act_page keeps Form_cust's current page, and only this branch uses set_str.
        If ct_sn = 0 Then '新增
            sql_str = "INSERT INTO " & now_tab &
                " ( `ct_name`, `ct_bdate`, `ct_tel`, `ct_mob`, `ct_add_a1`,ct_add_a2,ct_add_str,ct_email,ct_uid,ct_name2,ct_tel2,ct_rel,ct_ps) VALUES ("
            sql_str += String.Format(" {0},{1},{2},{3},{4}", ct_name, ct_bdate, ct_tel, ct_mob, ct_add_a1)
            sql_str += String.Format(",{0},{1},{2},{3},{4}", ct_add_a2, ct_add_str, ct_email, ct_uid, ct_name2)
            sql_str += String.Format(",{0},{1},{2}", ct_tel2, ct_rel, ct_ps)
            sql_str += ")"
            act_page = 1

        Else '修改

            sql_str = "UPDATE " & now_tab & " SET "
            sql_str += set_str
            ' The key is compared as a trimmed string literal rather than as a number.
            sql_str += " WHERE ct_sn=trim('" & ct_sn & "')"
            act_page = Form_cust.now_Page

        End If

        ret = objSQL.query_SQL(sql_str, "", MsgBoxResult.Yes)

        ' A duplicate-key error is reported as the ID already existing. Only ret_code 0 refreshes
        ' and closes; any other result leaves the dialog open so the entry can be corrected.
        ret_code = objSQL.my_SQLHandling(ret, SQL_DUPLICATE, _LANGDATA.Item("ID") + _LANGDATA.Item("HASEXISTED"))    '重複資料

        If ret_code = 0 Then
            Form_cust.update_list(act_page)
            Me.Close() '跳離
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' 刪除的資料
    ''' </summary>
    Private Sub Button_del_Click(sender As Object, e As EventArgs) Handles Button_del.Click

        Dim msg_str
        Dim ret

        ' Builds the confirmation text: a cannot-be-restored warning, the customer deletion
        ' message, then the are-you-sure question, separated by blank lines.
        msg_str = _LANGDATA.Item("DELNOTRESTORE") + ("," + vbNewLine + vbNewLine)
        msg_str += _LANGDATA.Item("CUST") + _LANGDATA.Item("DELMSG0") + vbNewLine + vbNewLine
        msg_str += _LANGDATA.Item("DELSURE")

        ret = MsgBox(msg_str, MsgBoxStyle.YesNo)  '"無法復原,確認刪除此筆客戶資料嗎?"

        ' Only Yes deletes. The delete result is not checked before the list is refreshed at its
        ' current page.
        If ret = MsgBoxResult.Yes Then
            Dim sql_str As String = "DELETE FROM " & now_tab & " WHERE ct_sn=trim('" & ct_sn & "')"

            objSQL.query_SQL(sql_str, "", MsgBoxResult.No)
            Form_cust.update_list(Form_cust.now_Page)
            Me.Close()
        End If
    End Sub

End Class
