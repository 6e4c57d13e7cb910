''' <summary>
''' Edit dialog for one category row of the table named by now_tab, opened from Form_goods_cat_main.
''' On load it either copies the parent grid's current row into the fields (mdi_mode "mdi") or
''' proposes the next index for a new row. ca_sn, set at load, decides whether saving runs an INSERT
''' or an UPDATE, and which row a delete removes. After a successful write or a delete it refreshes
''' the parent list and closes.
''' </summary>
Public Class Form_gcm_mdi
    Public ca_sn
    ''' <summary>
    ''' These are read from the main form when this form is created, so later changes there are not
    ''' seen by this instance.
    ''' </summary>
    Public now_tab = Form_goods_cat_main.now_tab
    Public name_str = Form_goods_cat_main.name_str

    Private Sub Form_gcm_mdi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ca_io_va, new_ca_sn, ss, tmp
        With Form_goods_cat_main
            '居中
            Me.Location = New Point(.GroupBox_gcm.Location.X + (.GroupBox_gcm.Width - Me.Size.Width) / 2, .GroupBox_gcm.Location.Y + 112)
            ca_io_va = 0
            If .mdi_mode = "mdi" Then
                Dim A1 = .DataGridView_gcm.CurrentRow.Index
                tmp = .DataGridView_gcm.DataSource.Rows(A1)
                ca_sn = tmp("ca_sn")
                TextBox_ca_idx.Text = tmp("ca_idx")
                TextBox_ca_name.Text = tmp("ca_name")
                ' ca_io is used by SetIO as an index into IOdata, which matches how Save stores
                ' SelectedIndex.
                ca_io_va = tmp("ca_io")
            Else
                ' Takes the highest existing ca_idx. If the top value is 7, the suggested index
                ' becomes 8.
                ss = "SELECT ca_idx FROM " & now_tab & " ORDER BY ca_idx DESC LIMIT 0 ,1 "
                new_ca_sn = objSQL.query_SQL(ss, "one", vbNo)
                TextBox_ca_idx.Text = Val(new_ca_sn) + 1
                ' ca_sn 0 marks a new record for Save and Delete.
                ca_sn = 0
            End If

        End With
        SetIO(ComboBox_ca_io, ca_io_va)

        GroupBox_gcm_mdi.Text = _LANGDATA.Item("EDITWIN")
        Label1.Text = _LANGDATA.Item("RANK0")
        Label3.Text = name_str
        Button1_save.Text = _LANGDATA.Item("SAVE")
        Button_del.Text = _LANGDATA.Item("DEL")
        Button2.Text = _LANGDATA.Item("CANCEL")
        Label2.Text = _LANGDATA.Item("GOODS")


    End Sub

    ' 設定 收支
    Function SetIO(ByVal A1Obj, ByVal DefData)
        ' Fills the combo with IOdata in order and makes it list-only. It selects IOdata(DefData)
        ' when DefData is nonzero, otherwise the first non-Nothing item. It always returns an
        ' empty string.
        Dim _id
        Dim re = Nothing
        A1Obj.Items.clear()
        For _id = 0 To IOdata.Length - 1
            A1Obj.Items.Add(IOdata(_id))
            If re Is Nothing Then
                re = IOdata(_id)
            End If
        Next
        A1Obj.DropDownStyle = ComboBoxStyle.DropDownList
        If Val(DefData) <> 0 Then
            A1Obj.Text = IOdata(DefData)
        Else
            A1Obj.Text = re
        End If
        Return ""
    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1_save.Click

        If Trim(TextBox_ca_idx.Text) = "" Then
            MsgBox(_LANGDATA.Item("PLEASEINPUT") + _LANGDATA.Item("RANK0"), vbOKOnly)
            TextBox_ca_idx.Focus()
            Exit Sub
        End If

        If Trim(TextBox_ca_name.Text) = "" Then
            MsgBox(_LANGDATA.Item("PLEASEINPUT") & name_str, vbOKOnly)
            TextBox_ca_name.Focus()
            Exit Sub
        End If

        ' Stores the combo position, so IOdata order must stay fixed for saved values to keep
        ' their meaning.
        Dim t_idx = objSQL.check_text(ComboBox_ca_io.SelectedIndex)
        Dim t_id = objSQL.check_text(TextBox_ca_idx.Text)
        Dim t_na = objSQL.check_text(TextBox_ca_name.Text)

        ' Looks for another row with the same income/expense type and name, skipping the row being
        ' edited by its ca_sn.
        Dim r_sql As String = "SELECT * FROM " & now_tab & " WHERE ca_io=" & t_idx & "and  ca_name=" & t_na & " and ca_sn<>" & ca_sn & " LIMIT 0 ,1 "
        Dim re = objSQL.query_sql(r_sql, "all", vbNo)
        If re.count > 0 Then
            Dim diag As New Dialog1(name_str & _LANGDATA.Item("HASEXISTED"), 1)
            diag.ShowDialog()
            ' On a duplicate, an edit closes the form, while a new entry stays open so the name
            ' can be changed.
            If ca_sn <> 0 Then
                Me.Close()
            End If
            Exit Sub
        End If
        Dim sqls As String = ""
        Dim kvstr As String = "ca_idx= " & t_id & " "
        kvstr &= ",ca_name= " & t_na & " "
        kvstr &= ",ca_io= " & t_idx & " "

        Dim now_Page As Integer
        ' A new row sends the list back to page 1, and an edit keeps the main form's current page.
        If ca_sn = 0 Then
            sqls = "INSERT INTO " & now_tab & " ( `ca_idx`, `ca_name`,ca_io) VALUES ("
            sqls = sqls & String.Format(" " & "{0},{1},{2}", t_id, t_na, t_idx)
            sqls = sqls & ")"
            now_Page = 1
        Else
            sqls = "UPDATE " & now_tab & " SET "
            sqls = sqls & kvstr
            sqls = sqls & " WHERE ca_sn=" & "trim('" & ca_sn & "')"
            now_Page = Form_goods_cat_main.now_Page
        End If

        Tdebug_show(sqls)
        Dim _qstr = objSQL.query_SQL(sqls, "", vbYes)
        Dim ree = objSQL.my_SQLHandling(_qstr, SQL_DUPLICATE, name_str & _LANGDATA.Item("HASEXISTED"))
        ' Only a zero result refreshes the list and closes the form. Otherwise the form stays open
        ' with the user's input.
        If ree = 0 Then
            Form_goods_cat_main.update_list(now_Page)
            Me.Close()
        End If
    End Sub

    Private Sub Button_del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_del.Click
        Dim msg = _LANGDATA.Item("DELNOTRESTORE") & "," & vbCrLf & vbCrLf
        msg &= _LANGDATA.Item("CAT_MAIN") + _LANGDATA.Item("DELMSG0") & vbCrLf & vbCrLf
        msg &= _LANGDATA.Item("DELSURE")
        Dim ans = MsgBox(msg, vbYesNo)
        If ans = vbYes Then

            ' Deletes the row loaded at open by its ca_sn, then reloads the main list at its
            ' current page.
            Dim _Str As String = "DELETE FROM " & now_tab & " WHERE ca_sn=" & "trim('" & ca_sn & "')"

            objSQL.query_SQL(_Str, "", vbNo)
            Form_goods_cat_main.update_list(Form_goods_cat_main.now_Page)
            Me.Close()
        End If
    End Sub
End Class
