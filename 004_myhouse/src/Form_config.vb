''' <summary>
''' Reads database connection settings from five text boxes and, on save, passes each trimmed
''' non-blank value through my_cod64V3 to oIniInfo.MdiIniValue under section "VER" with its own
''' short key, then ends the whole program.
''' </summary>
Public Class Form_config

    Private Sub Form_config_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Closes only this form and makes no settings call.
        Me.Close()
    End Sub

    Private Sub Button_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_save.Click

        Dim fieldText

        fieldText = Trim(TextBox_db_host.Text)
        ' A blank or whitespace-only field makes no call, so this handler leaves that key alone.
        If fieldText <> "" Then
            oIniInfo.MdiIniValue("VER", "HI", PelratecUtil.my_cod64V3(fieldText, ""))
        End If

        fieldText = Trim(TextBox_db_port.Text)
        If fieldText <> "" Then
            oIniInfo.MdiIniValue("VER", "HP", PelratecUtil.my_cod64V3(fieldText, ""))
        End If

        fieldText = Trim(TextBox_db_name.Text)
        If fieldText <> "" Then
            oIniInfo.MdiIniValue("VER", "HD", PelratecUtil.my_cod64V3(fieldText, ""))
        End If

        fieldText = Trim(TextBox_db_id.Text)
        If fieldText <> "" Then
            oIniInfo.MdiIniValue("VER", "UI", PelratecUtil.my_cod64V3(fieldText, ""))
        End If

        fieldText = Trim(TextBox_db_pwd.Text)
        If fieldText <> "" Then
            oIniInfo.MdiIniValue("VER", "UP", PelratecUtil.my_cod64V3(fieldText, ""))
        End If


        End

    End Sub

End Class
