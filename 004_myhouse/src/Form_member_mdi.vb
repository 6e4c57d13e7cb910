''' <summary>
''' Edit dialog for one account in Form_member's list. On load it centres itself over Form_member's
''' group box and sets its captions through _LANGDATA. When Form_member.mdi_mode is "mdi", it also
''' fills the fields from the grid's current row; otherwise it opens blank with ur_sn 0. The
''' permission checkboxes keep the shared Pow_tmp table in step, keyed by menu key, and saving joins
''' the checked keys into a comma list. Save and delete send SQL through objSQL to the table in
''' now_tab, then call Form_member.update_list to reload a page before closing.
''' </summary>
Public Class Form_member_mdi

    ''' <summary>
    ''' Serial of the row being edited; 0 marks a new account, and both the duplicate check and the
    ''' insert-or-update choice read it.
    ''' </summary>
    Public ur_sn

    ''' <summary>
    ''' Read from Form_member.now_tab when this form is constructed; every SQL statement below uses
    ''' it as the table name.
    ''' </summary>
    Public now_tab = Form_member.now_tab


    Private Sub Form_member_mdi_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '視窗不變
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle


        Dim nX
        ' Centres horizontally over GroupBox_member: a box at X 10 and 600 wide with this form 400
        ' wide gives 10 + (600 - 400) / 2 = 110.
        nX = Form_member.GroupBox_member.Location.X + (Form_member.GroupBox_member.Width - Me.Size.Width) / 2
        Dim nY
        ' Same centring vertically, then shifted 62 pixels further down.
        nY = Form_member.GroupBox_member.Location.Y + (Form_member.GroupBox_member.Height - Me.Size.Height) / 2 + 62
        Me.Location = New Point(nX, nY)

        '密碼編碼
        Me.TextBox_ur_pwd.PasswordChar = "*"


        '==========語系====================
        Me.GroupBox1.Text = _LANGDATA("EDITWIN")
        Me.CheckBox_quit.Text = _LANGDATA("ACCOUNTID") + _LANGDATA("NON-USE")
        Me.Label1.Text = _LANGDATA("ACCOUNTID")
        Me.Label2.Text = _LANGDATA("NAME0")
        Me.Label3.Text = _LANGDATA("PWD")
        Me.Label4.Text = _LANGDATA("POWER")

        Me.Button1_save.Text = _LANGDATA("SAVE")
        Me.Button_del.Text = _LANGDATA("DEL")
        Me.Button2.Text = _LANGDATA("CANCEL")

        Dim ItemKey, this_btn
        Dim i = 1
        ' Pairs the i-th Menu_info entry with the control named CheckBox i, so the boxes must be
        ' numbered from 1 in the order Menu_info enumerates.
        For Each ItemKey In Menu_info
            this_btn = GroupBox1.Controls.Item("CheckBox" & i)
            this_btn.text = ItemKey.value.text

            i += 1
        Next


        '判斷 編輯 or 新建
        Dim select_row, ur_data
        ' The value "mdi" means an existing row is being edited; any other value means a new
        ' account.
        If Form_member.mdi_mode = "mdi" Then
            select_row = Form_member.DataGridView_member.CurrentRow.Index
            ' The grid's row index is used as-is on the DataSource's Rows, so the grid must list
            ' rows in the bound table's order.
            ur_data = Form_member.DataGridView_member.DataSource.Rows(select_row)

            Me.ur_sn = ur_data("ur_sn")
            '資料填入

            Me.TextBox_ur_id.Text = ur_data("ur_id")
            Me.TextBox_ur_name.Text = ur_data("ur_name")
            Me.TextBox_ur_pwd.Text = ur_data("ur_pwd")

            '判斷是否為停用
            If ur_data("ur_quit") = 1 Then
                Me.CheckBox_quit.Checked = True
            Else
                Me.CheckBox_quit.Checked = False
            End If


            '============打開時判斷權限========
            Me.Button_del.Visible = True
            ' ur_power is a comma-separated key list, e.g. "sys,cust" becomes {"sys","cust"};
            ' upd_power ticks the matching boxes and rewrites Pow_tmp to match.
            Dim ur_power = Split(ur_data("ur_power"), ",")
            upd_power(ur_power)


        Else
            Me.Button_del.Visible = False
            Me.ur_sn = 0

        End If

    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    Private Sub Button1_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1_save.Click
        '儲存,並更新

        'Msg必要欄位為空
        If Trim(Me.TextBox_ur_id.Text) = "" Then
            MsgBox(_LANGDATA("PLEASEINPUT") + _LANGDATA("ACCOUNTID"))
            Me.TextBox_ur_id.Focus()
            Exit Sub
        End If

        If Trim(Me.TextBox_ur_name.Text) = "" Then
            MsgBox(_LANGDATA("PLEASEINPUT") + _LANGDATA("NAME0"))
            Me.TextBox_ur_name.Focus()
            Exit Sub
        End If

        If Trim(Me.TextBox_ur_pwd.Text) = "" Then
            MsgBox(_LANGDATA("PLEASEINPUT") + _LANGDATA("PWD"))
            Me.TextBox_ur_pwd.Focus()
            Exit Sub
        End If

        '確認重複
        Dim SQL1 As String, SQLdata
        ' Looks for another row with the same ur_id, leaving out this row by its ur_sn; LIMIT 0,1
        ' returns at most one row, which is enough to detect a clash.
        SQL1 = "SELECT * FROM " & now_tab & " WHERE " _
        & "ur_id=" & objSQL.check_text(Me.TextBox_ur_id.Text) _
        & " and ur_sn<>" & ur_sn & " LIMIT 0 ,1 "
        SQLdata = objSQL.query_sql(SQL1, "all", MsgBoxResult.No)
        'Msg現有帳號
        If SQLdata.count > 0 Then
            MsgBox(_LANGDATA("ACCOUNTID") + _LANGDATA("HASEXISTED"))
            ' On a clash while editing, the dialog closes without saving; when adding, it stays
            ' open so the id can be changed.
            If ur_sn <> 0 Then
                Me.Close()
            End If
            Exit Sub
        End If

        SQL1 = ""
        '======檢驗中(保留)=====
        Dim ur_id = objSQL.check_text(Me.TextBox_ur_id.Text)
        Dim ur_name = objSQL.check_text(Me.TextBox_ur_name.Text)
        Dim ur_pwd = objSQL.check_text(Me.TextBox_ur_pwd.Text)


        ' SQL_set is used only by the UPDATE branch; the INSERT below builds its values separately
        ' from the same text boxes.
        Dim SQL_set As String = "ur_id=" & ur_id
        SQL_set &= ",ur_name=" & ur_name
        SQL_set &= ",ur_pwd=" & ur_pwd
        '======檢驗end==============
        '列出check權限的項目======
        Dim i = 1, PowAry = ""
        ' Joins the keys whose Pow_tmp value is true, in Pow_tmp's order: with only sys and cust
        ' true, PowAry is "sys,cust", and with none true it stays empty. i counts only checked
        ' keys, so the first key gets no leading comma.
        For Each ItemKey As Object In Pow_tmp
            If ItemKey.Value = True Then
                If i = 1 Then
                    PowAry = ItemKey.key
                Else
                    PowAry &= "," & ItemKey.key
                End If
                i += 1

            End If
        Next
        SQL_set &= ",ur_power ='" & PowAry & "' "

        '====處理「是否為停用」====
        Dim UserQuit
        ' Checked means the account is disabled and is stored as 1; unchecked stores 0.
        If Me.CheckBox_quit.Checked = True Then
            '停用
            UserQuit = 1
        Else
            UserQuit = 0
        End If
        SQL_set &= ",ur_quit =" & UserQuit & " "



        Dim page_tmp As Integer

        ' page_tmp picks the list page to reload: page 1 after an insert, the page being viewed
        ' after an update.
        If ur_sn = 0 Then

            SQL1 = "INSERT INTO " & now_tab & " ( `ur_id`, `ur_name`, `ur_pwd`, `ur_power`, `ur_quit`) VALUES ("
            SQL1 &= String.Format(" {0},{1}", objSQL.check_text(Me.TextBox_ur_id.Text), objSQL.check_text(Me.TextBox_ur_name.Text))
            SQL1 &= String.Format(",{0},'{1}'", objSQL.check_text(Me.TextBox_ur_pwd.Text), PowAry)
            SQL1 &= String.Format(",{0}", UserQuit)
            SQL1 &= ")"
            page_tmp = 1

        Else
            SQL1 = "UPDATE " & now_tab & " SET "
            SQL1 &= SQL_set
            SQL1 &= " WHERE ur_sn=trim('" & ur_sn & "')"
            page_tmp = Form_member.now_Page
        End If

        objSQL.query_SQL(SQL1, "", MsgBoxResult.No)


        ' The list is reloaded before closing so the grid shows the saved row.
        Form_member.update_list(page_tmp)
        Me.Close()
        Exit Sub

    End Sub

    Private Sub Button_del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_del.Click

        ' The confirmation joins three language strings with blank lines between them; only a Yes
        ' answer deletes.
        Dim MSGSTR = _LANGDATA("DELNOTRESTORE") + "," & vbCrLf & vbCrLf
        MSGSTR &= _LANGDATA("ACCOUNTID") + _LANGDATA("DELMSG0") & vbCrLf & vbCrLf
        MSGSTR &= _LANGDATA("DELSURE")

        Dim msg = MsgBox(MSGSTR, MsgBoxStyle.YesNo)
        If msg = vbYes Then

            ' Removes the row by ur_sn, then reloads the page currently shown in Form_member.
            Dim SQL1 As String = "DELETE FROM " & now_tab & " WHERE ur_sn=trim('" & ur_sn & "')"
            objSQL.query_SQL(SQL1, "", MsgBoxResult.No)
            Form_member.update_list(Form_member.now_Page)
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Each CheckBoxN handler copies its box's state into Pow_tmp under a fixed key. Saving reads
    ''' Pow_tmp, not the boxes, so these keys must be the same ones Menu_info supplies to upd_power.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        '系統設定
        Const pow_key = "sys"

        If CheckBox1.Checked = True Then
            Pow_tmp.Item(pow_key) = True
        Else
            Pow_tmp.Item(pow_key) = False
        End If

    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        '人員權限
        Const pow_key = "memb"

        If CheckBox2.Checked = True Then
            Pow_tmp.Item(pow_key) = True
        Else
            Pow_tmp.Item(pow_key) = False
        End If
    End Sub

    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        '客戶資料
        Const pow_key = "cust"

        If CheckBox3.Checked = True Then
            Pow_tmp.Item(pow_key) = True
        Else
            Pow_tmp.Item(pow_key) = False
        End If
    End Sub

    Private Sub CheckBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged
        '收支資料
        Const pow_key = "goods"

        If CheckBox4.Checked = True Then
            Pow_tmp.Item(pow_key) = True
        Else
            Pow_tmp.Item(pow_key) = False
        End If
    End Sub

    Private Sub CheckBox5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged
        '房屋資料
        Const pow_key = "house"

        If CheckBox5.Checked = True Then
            Pow_tmp.Item(pow_key) = True
        Else
            Pow_tmp.Item(pow_key) = False
        End If
    End Sub

    Private Sub CheckBox6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox6.CheckedChanged
        '簡訊資料
        Const pow_key = "sms"

        If CheckBox6.Checked = True Then
            Pow_tmp.Item(pow_key) = True
        Else
            Pow_tmp.Item(pow_key) = False
        End If
    End Sub

    ''' <summary>
    ''' For each Menu_info entry, ticks CheckBox i when its key is found in PwrAry and records the
    ''' same value in Pow_tmp. Filter with Include True and text comparison matches substrings
    ''' without regard to case. Changing Checked can also raise the CheckedChanged handlers, which
    ''' write the same value again. The returned empty string carries no result.
    ''' </summary>
    Function upd_power(ByVal PwrAry)
        Dim this_btn
        Dim i = 1, result
        For Each ItemKey As Object In Menu_info
            this_btn = GroupBox1.Controls.Item("CheckBox" & i)
            result = Filter(PwrAry, ItemKey.key, True, CompareMethod.Text)
            If result.Length > 0 Then
                this_btn.Checked = True
                Pow_tmp(ItemKey.key) = True
            Else
                this_btn.Checked = False
                Pow_tmp(ItemKey.key) = False
            End If
            i += 1
        Next
        Return ""
    End Function

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub
End Class
