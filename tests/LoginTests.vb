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
End Class
