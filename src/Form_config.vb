''' <summary>
''' Collects database connection settings in text boxes. Saving passes each non-blank value through
''' PelratecUtil.my_cod64V3 to oIniInfo.MdiIniValue, and both buttons end the whole program.
''' </summary>
Public Class Form_config


    Private Sub Form_config_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        End
        Me.Close()
    End Sub

    Private Sub Button_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_save.Click
        ' Reused for each field. Each value is trimmed first, so an entry of only spaces counts as
        ' blank and makes no MdiIniValue call.
        Dim txtTmp

        txtTmp = Trim(TextBox_db_host.Text)
        If Not txtTmp = "" Then
            ' Every setting goes to section "VER"; only the second argument, the key, differs
            ' between fields.
            oIniInfo.MdiIniValue("VER", "HI", PelratecUtil.my_cod64V3(txtTmp, ""))
        End If

        txtTmp = Trim(TextBox_db_port.Text)
        If Not txtTmp = "" Then
            oIniInfo.MdiIniValue("VER", "HP", PelratecUtil.my_cod64V3(txtTmp, ""))
        End If

        txtTmp = Trim(TextBox_db_name.Text)
        If Not txtTmp = "" Then
            oIniInfo.MdiIniValue("VER", "HD", PelratecUtil.my_cod64V3(txtTmp, ""))
        End If

        txtTmp = Trim(TextBox_db_id.Text)
        If Not txtTmp = "" Then
            oIniInfo.MdiIniValue("VER", "UI", PelratecUtil.my_cod64V3(txtTmp, ""))
        End If

        txtTmp = Trim(TextBox_db_pwd.Text)
        If Not txtTmp = "" Then
            oIniInfo.MdiIniValue("VER", "UP", PelratecUtil.my_cod64V3(txtTmp, ""))
        End If

        End

    End Sub
End Class
