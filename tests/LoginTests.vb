''' <summary>
''' Covers login through the Ui helper. Admin logs in with no message, enables every menu in
''' Menu_info and logout, and fills _MEMBER_INFO. An empty account, a wrong password, an account
''' without rights and a disabled account each give their own message, and the user SN stays -1 or
''' POS stays disabled.
''' </summary>
Public Class LoginTests
    <Fact>
    Public Sub AdminLogsInAndTheGrantedMenusEnable()
        Ui.Run(Sub()
                   Ui.Begin()
                   Dim main = App.main_win
                   Assert.False(main.ToolStripMenuItem_sys.Enabled)
                   Ui.Login("admin", "admin")
                   Assert.Empty(Ui.Messages)
                   For Each m In Menu_info
                       Assert.True(m.Value.Enabled, m.Key)
                   Next
                   Assert.True(main.ToolStripMenuItem_logout.Enabled)
                   Assert.Equal("admin", _MEMBER_INFO("NAME"))
               End Sub)
    End Sub

    <Fact>
    Public Sub AnEmptyAccountAndAWrongPasswordAreRefused()
        Ui.Run(Sub()
                   Ui.Begin()
                   Ui.Login("", "admin")
                   Ui.Login("admin", "nope")
                   Assert.Equal({_LANGDATA("PLEASEINPUT") & _LANGDATA("ACCOUNTID"), _LANGDATA("FORM_LOGIN_MSG_1")}, Ui.Messages)
                   Assert.False(App.main_win.ToolStripMenuItem_POS.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub AnAccountWithoutRightsOrDisabledIsRefused()
        Ui.Run(Sub()
                   Ui.Begin()
                   ' 'none' has an empty ur_power and 'gone' has ur_quit 1. Each is refused with
                   ' its own message, and no user SN is set, so it stays -1.
                   Ui.Exec("INSERT INTO pos_user (ur_id, ur_name, ur_pwd, ur_power, ur_quit) VALUES ('none', 'None', 'pw', '', 0), ('gone', 'Gone', 'pw', 'pos', 1)")
                   Ui.Login("none", "pw")
                   Ui.Login("gone", "pw")
                   Assert.Equal({_LANGDATA("FORM_LOGIN_MSG_2"), _LANGDATA("FORM_LOGIN_MSG_3")}, Ui.Messages)
                   Assert.Equal("-1", _MEMBER_INFO("SN"))
               End Sub)
    End Sub
End Class
