''' <summary>
''' Edits one house record in a dialog centered over Form_house's house group box. On load it checks
''' Form_house.mdi_mode: in "mdi" mode it copies the grid's current row into the controls and keeps
''' that row's he_sn, and otherwise he_sn is 0 and the form creates a new record. Saving builds an
''' INSERT or UPDATE for the table in now_tab, and deleting issues a DELETE. Both refresh
''' Form_house's list and then close. The fields he_sn and ct_sn carry state from the load to the
''' button handlers.
''' </summary>
Public Class Form_house_mdi
    Public he_sn
    ''' <summary>
    ''' Read from Form_house.now_tab when this instance is constructed, so every statement here
    ''' targets the table that was current then.
    ''' </summary>
    Public now_tab = Form_house.now_tab
    ''' <summary>
    ''' Customer id kept as a string: "0" by default, the grid row's value in edit mode, or the
    ''' combo selection at save time.
    ''' </summary>
    Private ct_sn
    '===================================================================================
    Private Sub Form_house_mdi_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Centers the form on the group box, e.g. box X 100, width 600, form width 400 gives 100 +
        ' 100 = 200; Y is shifted a further 40 pixels down.
        Dim LocationX = Form_house.GroupBox_house.Location.X + (Form_house.GroupBox_house.Width - Size.Width) / 2
        Dim LocationY = Form_house.GroupBox_house.Location.Y + (Form_house.GroupBox_house.Height - Size.Height) / 2 + 40

        Location = New Point(LocationX, LocationY)

        Text = _LANGDATA("HOUSE_MENU")
        GroupBox1.Text = _LANGDATA("EDITWIN")

        Label2.Text = _LANGDATA("INDEX_RANK")
        Label6.Text = _LANGDATA("CITY")
        Label5.Text = _LANGDATA("FOREGIFT")
        Label7.Text = _LANGDATA("AREA")
        Label3.Text = _LANGDATA("APPLIANCE")
        Label4.Text = _LANGDATA("ADDRESS")
        Label_ps.Text = _LANGDATA("PS")

        ComboBox_ct_sn.DropDownStyle = ComboBoxStyle.DropDownList

        Button1_save.Text = _LANGDATA("SAVE")
        Button_del.Text = _LANGDATA("DEL")
        Button1.Text = _LANGDATA("CANCEL")

        Label_2.Text = _LANGDATA("HOUSE_NAME")
        Label1.Text = _LANGDATA("HOUSE_PATTERN")
        Label_LETTING.Text = _LANGDATA("LETTING")

        Label8.Text = _LANGDATA("CUST")
        ct_sn = "0"

        If Form_house.mdi_mode = "mdi" Then
            ' Relies on the grid having a current row to take the record from.
            Dim idx = Form_house.DataGridView_house.CurrentRow.Index
            Dim rows = Form_house.DataGridView_house.DataSource.Rows(idx)

            he_sn = rows("he_sn")
            Button_del.Visible = True

            ' A negative he_sn marks default data; the user gets the DEFAULTDATA0MSG message and
            ' the form is closed.
            If he_sn < 0 Then
                MsgBox(_LANGDATA("DEFAULTDATA0MSG"))
                Close()
            End If

            ' Trimmed so the value passed to SetCust below matches the customer items.
            ct_sn = Trim(rows("ct_sn"))


            TextBox_he_idx.Text = rows("he_idx")
            TextBox_he_name.Text = rows("he_name")
            ' Setting the city raises ComboBox_a1's change events, which refill ComboBox_a2, so
            ' the district text is assigned only afterwards.
            SetPostA1(ComboBox_a1, rows("he_add_a1"))
            ComboBox_a2.Text = rows("he_add_a2")


            TextBox_he_add_str.Text = rows("he_add_str")
            TextBox_he_pattern.Text = rows("he_pattern")
            TextBox_he_appliance.Text = rows("he_appliance")
            TextBox_he_letting.Text = rows("he_letting")
            TextBox_he_foregift.Text = rows("he_foregift")
            TextBox_he_note.Text = rows("he_note")
        Else
            Button_del.Visible = False
            he_sn = 0
            SetPostA1(ComboBox_a1, "")
        End If
        '==================================================================
        SetCust(ComboBox_ct_sn, ct_sn, "set_spc")
    End Sub

    ''' <summary>
    ''' Bound to both text and selection changes so the district list follows any city change; an
    ''' empty city leaves ComboBox_a2 untouched.
    ''' </summary>
    Private Sub ComboBox_a1_TextChanged(sender As Object, e As EventArgs) Handles ComboBox_a1.TextChanged, ComboBox_a1.SelectedIndexChanged
        If ComboBox_a1.Text <> "" Then
            SetPostA2(ComboBox_a2, ComboBox_a1.Text, "")
        End If
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Close()
    End Sub
    '==================================================================================================
    Private Sub Button1_save_Click(sender As Object, e As EventArgs) Handles Button1_save.Click
        ' The index/rank is the only field required before saving.
        If Trim(TextBox_he_idx.Text) = "" Then
            MsgBox(_LANGDATA("PLEASEINPUT") & _LANGDATA("INDEX_RANK"))
            TextBox_he_idx.Focus()
            Exit Sub
        End If

        ' If the selected item is not a MyChkbItem, ct_sn keeps the value set during load.
        Dim ct = TryCast(ComboBox_ct_sn.Items(ComboBox_ct_sn.SelectedIndex), MyChkbItem)
        If ct IsNot Nothing Then
            ct_sn = ct.value
        End If

        ' Each value passes through check_text and is then placed into the SQL as returned, with
        ' no quotes added here.
        Dim oXidx = objSQL.check_text(TextBox_he_idx.Text)
        Dim oXname = objSQL.check_text(TextBox_he_name.Text)
        Dim oXadd1 = objSQL.check_text(ComboBox_a1.Text)
        Dim oXadd2 = objSQL.check_text(ComboBox_a2.Text)
        Dim oXaddss = objSQL.check_text(TextBox_he_add_str.Text)

        Dim oXpattern = objSQL.check_text(TextBox_he_pattern.Text)
        Dim oXappliance = objSQL.check_text(TextBox_he_appliance.Text)
        Dim oXletting = objSQL.check_text(TextBox_he_letting.Text)
        Dim oXForeGift = objSQL.check_text(TextBox_he_foregift.Text)
        Dim oXct_sn = objSQL.check_text(ct_sn)
        Dim oXnote = objSQL.check_text(TextBox_he_note.Text)

        Dim sql As String
        ' The SET clause is used only by the UPDATE branch.
        Dim set_str As String = "he_idx=" & oXidx & " "
        set_str &= ",he_name=" & oXname & " "
        set_str &= ",he_add_a1=" & oXadd1 & " "
        set_str &= ",he_add_a2=" & oXadd2 & " "
        set_str &= ",he_add_str=" & oXaddss & " "
        set_str &= ",he_pattern=" & oXpattern & " "
        set_str &= ",he_appliance=" & oXappliance & " "
        set_str &= ",he_letting=" & oXletting & " "
        set_str &= ",he_foregift=" & oXForeGift & " "
        set_str &= ",ct_sn=" & oXct_sn & " "

        set_str &= ",he_note=" & oXnote & " "

        Dim now_Page As Integer
        ' he_sn 0 means a new record, so the list reopens at page 1; an update keeps Form_house's
        ' current page.
        If he_sn = 0 Then
            sql = "INSERT INTO " & now_tab & " ( `he_idx`, `he_name`, `he_add_a1`, `he_add_a2`, `he_add_str`,he_pattern,he_appliance,he_letting,he_foregift,ct_sn,he_note) VALUES ("
            sql &= String.Format(" {0},{1},{2},{3},{4}", oXidx, oXname, oXadd1, oXadd2, oXaddss)
            sql &= String.Format(",{0},{1},{2},{3},{4}", oXpattern, oXappliance, oXletting, oXForeGift, oXct_sn)
            sql &= String.Format(",{0}", oXnote)
            sql &= ")"

            now_Page = 1
        Else

            sql = "UPDATE " & now_tab & " SET "
            sql &= set_str
            sql &= " WHERE he_sn=trim('" & he_sn & "')"


            now_Page = Form_house.now_Page
        End If

        Dim result = objSQL.query_SQL(sql, "", MsgBoxResult.Yes)
        ' A duplicate-key result is reported as an existing ID; only a zero return refreshes the
        ' list and closes, so on error the form stays open for correction.
        Dim errMsg = objSQL.my_SQLHandling(result, SQL_DUPLICATE, _LANGDATA("ID") & _LANGDATA("HASEXISTED"))
        If errMsg = 0 Then


            Form_house.update_list(now_Page)
            Close()
        End If
    End Sub
    Private Sub Button_del_Click(sender As Object, e As EventArgs) Handles Button_del.Click
        Dim msg = _LANGDATA("DELNOTRESTORE") & "," & vbCrLf & vbCrLf
        msg &= String.Format("{0}" & vbCrLf & vbCrLf, _LANGDATA("house") & _LANGDATA("DELMSG0"))
        msg &= _LANGDATA("DELSURE")
        Dim buttonPressed = MsgBox(msg, vbYesNo)
        If buttonPressed = vbYes Then
            Dim sql As String = "DELETE FROM " & now_tab & " WHERE he_sn=trim('" & he_sn & "')"
            ' The delete result is not checked; the list is refreshed on the current page either
            ' way.
            objSQL.query_SQL(sql, "", MsgBoxResult.No)

            Form_house.update_list(Form_house.now_Page)
            Close()
        End If
    End Sub
End Class
