''' <summary>
''' Shows a login form that checks the entered account ID and password against the pos_user table.
''' On a match with a non-empty ur_power and ur_quit not 1, it sets Power_info for every Menu_info
''' key from the comma-separated rights and fills _MEMBER_INFO, then calls main_win.upd_menu(1). The
''' config value LogMode picks the layout: 0 makes a borderless, maximized MDI child of main_win,
''' and any other value centers the form over Form_pos. Tag starts at 0 and becomes 1 only after a
''' successful login, so a caller can tell a login from a plain close.
''' </summary>
Public Class Form_login
    ''' <summary>
    ''' Read on load and checked again after login, so the form is hidden only in the MDI layout.
    ''' </summary>
    Public LogMode
    Private Sub Form_login_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Tag = 0
        Me.Text = _LANGDATA("LOGIN")

        LogMode = _MyConfig.get_config("LogMode", "")
        If LogMode = 0 Then
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            Me.MdiParent = main_win
            Me.WindowState = Windows.Forms.FormWindowState.Maximized
        Else
            ' The `/` gives a Double that is rounded to Integer. For example, a Form_pos width of
            ' 1024 and a form width of 400 give x = 312.
            Me.Location = New Point((Form_pos.Size.Width - Me.Width) / 2, (Form_pos.Size.Height - Me.Height) / 2)
        End If
        Label1.Text = _LANGDATA("ACCOUNTID")
        Label2.Text = _LANGDATA("PWD")
        GroupBox_login.Text = _LANGDATA("MEMB_MENU")
        Button1.Text = _LANGDATA("LOGIN")
        Button2.Text = _LANGDATA("GIVE_UP")
        GroupBox_login.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        GroupBox_login.Location = New Point((Me.Size.Width - GroupBox_login.Width) / 2, (Me.Size.Height - GroupBox_login.Height) / 2)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Trim makes an ID of only spaces count as empty, but the untrimmed text is what goes into
        ' the query.
        If Trim(TextBox_lid.Text) = "" Then
            MsgBox(_LANGDATA("PLEASEINPUT") & _LANGDATA("ACCOUNTID"))
            TextBox_lid.Focus()
            Exit Sub
        End If
        If Trim(TextBox_lpwd.Text) = "" Then
            MsgBox(_LANGDATA("PLEASEINPUT") & _LANGDATA("PWD"))
            TextBox_lpwd.Focus()
            Exit Sub
        End If
        Dim SQL As Object = "", USERDATA As Object
        Dim udid As Object = objMysql.check_text(TextBox_lid.Text), pwd As Object = objMysql.check_text(TextBox_lpwd.Text)
        Dim WHERE_WORD As Object = "", tablename As String = "pos_user"
        Dim power As Object = "", uname As Object = "", sn As Object = ""
        Dim _MENU As Object, AUTH_FOUND As Object
        WHERE_WORD = " WHERE ur_id=" & udid & " and ur_pwd = " & pwd & " "
        SQL = "SELECT * FROM " & tablename & WHERE_WORD
        USERDATA = objMysql.query_mysql(SQL, "all", MsgBoxResult.No)
        ' No rows means no user has this ID and password pair.
        If USERDATA.count < 1 Then
            MsgBox(_LANGDATA("FORM_LOGIN_MSG_1"))
            TextBox_lid.Focus()
            Exit Sub
        End If

        ' Only the first returned row is used.
        power = Trim(USERDATA(0)("ur_power"))
        uname = Trim(USERDATA(0)("ur_name"))
        sn = Trim(USERDATA(0)("ur_sn"))
        If power = "" Then
            MsgBox(_LANGDATA("FORM_LOGIN_MSG_2"))
            TextBox_lid.Focus()
            Exit Sub
        End If
        If USERDATA(0)("ur_quit") = 1 Then
            MsgBox(_LANGDATA("FORM_LOGIN_MSG_3"))
            TextBox_lid.Focus()
            Exit Sub
        End If
        ' Matching ignores case, so a right "menu1" turns on key "MENU1". Every key is reset, so
        ' rights from an earlier login do not carry over.
        Dim AUTH As String() = Split(power, ",")
        For Each _MENU In Menu_info
            ' A right counts only where it is the whole key, not a part of another code.
            AUTH_FOUND = Array.FindAll(AUTH, Function(a) StrComp(a, _MENU.key, CompareMethod.Text) = 0)
            If AUTH_FOUND.Length > 0 Then
                Power_info(_MENU.key) = True
            Else
                Power_info(_MENU.key) = False
            End If
        Next
        ' Cleared first so the entries from a previous user are replaced, not added to.
        _MEMBER_INFO.Clear()
        _MEMBER_INFO.Add("SN", sn)
        _MEMBER_INFO.Add("NAME", uname)
        _MEMBER_INFO.Add("PWD", USERDATA(0)("ur_pwd"))
        ' Runs after Power_info is filled, so the menu update sees the new rights.
        main_win.upd_menu(1)
        If LogMode = 0 Then
            Me.Hide()
        End If
        TextBox_lid.Text = ""
        TextBox_lpwd.Text = ""
        ' Set just before Close so the caller reads 1 only on success.
        Me.Tag = 1
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Giving up closes the main window too, not only this form.
        Me.Close()
        main_win.Close()
    End Sub

    Private Sub TextBox_lid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_lid.KeyPress
        ' vbNarrow turns a full-width character into its narrow form before Asc, so the comparison
        ' with 13 for Enter is made on the narrow form.
        Dim KeyAsc = Asc(StrConv(e.KeyChar, vbNarrow))
        If KeyAsc = 13 Then
            TextBox_lpwd.Focus()
        End If
    End Sub

    Private Sub TextBox_lpwd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_lpwd.KeyPress
        Dim KeyAsc = Asc(StrConv(e.KeyChar, vbNarrow))
        If KeyAsc = 13 Then
            Button1.Focus()
            ' Passes the KeyPress arguments as the click's EventArgs, which Button1_Click does not
            ' read.
            Button1_Click(sender, e)
        End If
    End Sub

End Class
