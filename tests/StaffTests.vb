''' <summary>Logout, staff and their rights (Form_member, Form_member_mdi) and the login reading them.</summary>
Public Class StaffTests
    ''' <summary>
    ''' A fresh database, admin logged in, and the staff list opened from the menu.
    ''' </summary>
    Private Shared Sub OpenStaff()
        Ui.Begin()
        Ui.Login("admin", "admin")
        App.main_win.ToolStripMenuItem_member.PerformClick()
    End Sub

    ''' <summary>
    ''' Selects the row by making its ur_id cell current, then queues handler before Button_mdi
    ''' opens the edit dialog, because the dialog is modal and the click does not return until it
    ''' closes.
    ''' </summary>
    Private Shared Sub EditRow(ByVal row As Integer, ByVal handler As Action(Of Form_member_mdi))
        Dim grid = App.Form_member.DataGridView_member
        grid.CurrentCell = grid.Rows(row).Cells("ur_id")
        Ui.OnDialog(Of Form_member_mdi)(handler)
        App.Form_member.Button_mdi.PerformClick()
    End Sub

    <Fact>
    Public Sub LogoutClearsTheRightsAndShowsTheLogin()
        Ui.Run(Sub()
                   Ui.Begin()
                   Ui.Login("admin", "admin")
                   App.main_win.ToolStripMenuItem_logout.PerformClick()
                   ' Every entry in Menu_info is disabled, logout itself too, and the login form
                   ' is showing.
                   Assert.All(Menu_info.Values, Sub(m) Assert.False(m.Enabled))
                   Assert.False(App.main_win.ToolStripMenuItem_logout.Enabled)
                   Assert.True(App.Form_login.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub ANewMembersTickedRightsAreStoredAndEnableTheirMenusAtLogin()
        Ui.Run(Sub()
                   OpenStaff()
                   ' Opening someone else first ticks every right of the form's shared store.
                   EditRow(0, Sub(f) f.Button2.PerformClick())
                   ' The add dialog ticks only CheckBox4 and CheckBox5, and Button_add below opens
                   ' it.
                   Ui.OnDialog(Of Form_member_mdi)(Sub(f)
                                                       f.TextBox_ur_id.Text = "amy"
                                                       f.TextBox_ur_name.Text = "Amy"
                                                       f.TextBox_ur_pwd.Text = "pw"
                                                       f.CheckBox4.Checked = True
                                                       f.CheckBox5.Checked = True
                                                       f.Button1_save.PerformClick()
                                                   End Sub)
                   App.Form_member.Button_add.PerformClick()
                   ' Only the two ticked rights are stored, as comma-separated codes, even though
                   ' the shared store was fully ticked just before.
                   Assert.Equal("goods,pos", Ui.Sql("SELECT ur_power FROM pos_user WHERE ur_id='amy'"))
                   App.main_win.ToolStripMenuItem_logout.PerformClick()
                   Ui.Login("amy", "pw")
                   ' Logged in as the new account, exactly goods and pos are enabled in Menu_info.
                   Assert.Equal({"goods", "pos"}, Menu_info.Where(Function(m) m.Value.Enabled).Select(Function(m) m.Key))
                   ' A right counts only as a whole code, not inside another one.
                   Ui.Exec("UPDATE pos_user SET ur_power='possys,goods' WHERE ur_id='amy'")
                   ' With possys,goods stored, pos stays disabled even though possys begins with
                   ' it.
                   App.main_win.ToolStripMenuItem_logout.PerformClick()
                   Ui.Login("amy", "pw")
                   Assert.Equal({"goods"}, Menu_info.Where(Function(m) m.Value.Enabled).Select(Function(m) m.Key))
                   App.main_win.ToolStripMenuItem_logout.PerformClick()
                   Ui.Login("admin", "admin")
                   App.main_win.ToolStripMenuItem_member.PerformClick()
                   ' Row 1 is the new account; with possys,goods stored, CheckBox4 (goods) is
                   ' ticked and CheckBox5 (pos) is not.
                   EditRow(1, Sub(f)
                                  Assert.Equal({False, False, True, False}, {f.CheckBox1.Checked, f.CheckBox2.Checked, f.CheckBox4.Checked, f.CheckBox5.Checked})
                                  f.Button2.PerformClick()
                              End Sub)
                   ' No modal form went unanswered anywhere in the test.
                   Assert.Empty(Ui.Unexpected)
               End Sub)
    End Sub

    <Fact>
    Public Sub ADuplicateAccountIsRefusedAndAnEditIsSaved()
        Ui.Run(Sub()
                   OpenStaff()
                   ' Account id admin already exists, so Save is refused with a message box, and
                   ' Button2 then closes the dialog.
                   Ui.OnDialog(Of Form_member_mdi)(Sub(f)
                                                       f.TextBox_ur_id.Text = "admin"
                                                       f.TextBox_ur_name.Text = "Again"
                                                       f.TextBox_ur_pwd.Text = "pw"
                                                       f.Button1_save.PerformClick()
                                                       f.Button2.PerformClick()
                                                   End Sub)
                   App.Form_member.Button_add.PerformClick()
                   ' The refusal text is ACCOUNTID followed by HASEXISTED, and it is the only
                   ' message shown.
                   Assert.Equal({_LANGDATA("ACCOUNTID") & _LANGDATA("HASEXISTED")}, Ui.Messages)
                   EditRow(0, Sub(f)
                                  f.TextBox_ur_name.Text = "Boss"
                                  f.CheckBox_quit.Checked = True
                                  f.Button1_save.PerformClick()
                              End Sub)
                   ' Name Boss, ur_quit 1 and still a single user: the refused add left no row,
                   ' and the edit changed admin's row in place.
                   Assert.Equal("Boss 1 1", Ui.Sql("SELECT concat(ur_name,' ',ur_quit,' ',count(*)) FROM pos_user"))
               End Sub)
    End Sub

    <Fact>
    Public Sub AMemberWithSalesOrStockChangesIsNotDeleted()
        Ui.Run(Sub()
                   Ui.Begin()
                   ' Accounts 2 and 3 join admin (1); admin has a docket, account 2 has a stock
                   ' change, and account 3 has neither.
                   Ui.Exec("INSERT INTO pos_user (ur_sn, ur_id, ur_name, ur_pwd, ur_power) VALUES (2, 'bob', 'Bob', 'pw', 'pos'), (3, 'carl', 'Carl', 'pw', 'pos')")
                   Ui.Exec("INSERT INTO goods_out_main (om_no, om_ur_no) VALUES (1, 1)")
                   Ui.Exec("INSERT INTO goods_stock (gs_sn, upd_ur_sn) VALUES (1, 2)")
                   Ui.Login("admin", "admin")
                   App.main_win.ToolStripMenuItem_member.PerformClick()
                   ' Rows 0 and 1 are accounts 1 and 2; each delete is refused through Dialog1
                   ' showing DELMSG1, queued before Button_del because it is modal, and Button2
                   ' then closes the edit dialog.
                   For Each row In {0, 1}
                       EditRow(row, Sub(f)
                                        Ui.OnDialog(Of Dialog1)(Sub(d)
                                                                    Assert.Equal(_LANGDATA("DELMSG1"), d.Label_msg.Text)
                                                                    d.OK_Button.PerformClick()
                                                                End Sub)
                                        f.Button_del.PerformClick()
                                        f.Button2.PerformClick()
                                    End Sub)
                   Next
                   ' Account 3 has no sales or stock rows, so its delete asks for confirmation in
                   ' Dialog2 and goes ahead after OK.
                   EditRow(2, Sub(f)
                                  Ui.OnDialog(Of Dialog2)(Sub(d) d.OK_Button.PerformClick())
                                  f.Button_del.PerformClick()
                              End Sub)
                   ' Only the account with neither sales nor stock changes is gone.
                   Assert.Equal("admin,bob", Ui.Sql("SELECT GROUP_CONCAT(ur_id ORDER BY ur_sn) FROM pos_user"))
                   Assert.Empty(Ui.Unexpected)
               End Sub)
    End Sub

    <Fact>
    Public Sub PagingStaysWithinThePages()
        Ui.Run(Sub()
                   Ui.Begin()
                   ' Eleven accounts plus admin make 12 rows; @p0 fills both the id and the name.
                   For i = 1 To 11
                       Ui.Exec("INSERT INTO pos_user (ur_id, ur_name, ur_pwd, ur_power) VALUES (@p0, @p0, 'pw', 'pos')", "user" & i)
                   Next
                   Ui.Login("admin", "admin")
                   App.main_win.ToolStripMenuItem_member.PerformClick()
                   Dim list = App.Form_member
                   ' Twelve rows at ten a page give 2 pages.
                   Assert.Equal(2, list.now_Total_Page)
                   list.Button_np.PerformClick()
                   ' Page 2 holds the remaining 2 rows.
                   Assert.Equal({2, 2}, {list.now_Page, list.DataGridView_member.Rows.Count})
                   ' Next from the last page lands on page 1, and previous from page 1 stays on
                   ' page 1 with its 10 rows.
                   list.Button_np.PerformClick()
                   Assert.Equal(1, list.now_Page)
                   list.Button_up.PerformClick()
                   Assert.Equal({1, 10}, {list.now_Page, list.DataGridView_member.Rows.Count})
                   ' The password column stays hidden in the list.
                   Assert.False(list.DataGridView_member.Columns("ur_pwd").Visible)
               End Sub)
    End Sub
End Class
