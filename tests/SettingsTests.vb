''' <summary>
''' The connection dialog and my.ini, system settings (Form_sys) with the language, the POS keys
''' (Form_PosKeySet) and About.
''' </summary>
Public Class SettingsTests
    <Fact>
    Public Sub Cod64DecodesWhatItEncoded()
        ' Each value round-trips: encoding with an empty mode, then decoding with "decode", gives
        ' it back, including a non-ASCII shop name.
        Dim util As New _PelratecUtil
        For Each value In {"127.0.0.1", "Good Shop", "192.168.100.10", "中文商店", "localhost"}
            Assert.Equal(value, util.my_cod64V3(util.my_cod64V3(value, ""), "decode"))
        Next
        ' Fixed inputs: one decodes to "ab", and the same string with only its last character
        ' changed decodes to Nothing instead of some other text.
        Assert.Equal("ab", util.my_cod64V3("4:IWY01", "decode"))
        Assert.Null(util.my_cod64V3("4:IWY02", "decode"))
    End Sub

    ''' <summary>
    ''' The program started with /config in a folder of its own; the dialog is typed into as a user
    ''' does (xdotool) and its SAVE ends the program.
    ''' </summary>
    <Fact>
    Public Sub TheConnectionDialogWritesMyIniEncodedAndEnds()
        ' A unique folder with copies of my.ini and the lang files, so the program started here
        ' reads and rewrites those copies and never the tests' own my.ini.
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "seltavel-config-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(IO.Path.Combine(dir, "lang"))
        IO.File.Copy("my.ini", IO.Path.Combine(dir, "my.ini"))
        For Each f In IO.Directory.GetFiles("lang")
            IO.File.Copy(f, IO.Path.Combine(dir, "lang", IO.Path.GetFileName(f)))
        Next
        ' Runs under mono with the folder as working directory; /config makes the program open its
        ' connection dialog.
        Dim app = Process.Start(New ProcessStartInfo("mono", """" & IO.Path.GetFullPath("seltavel.exe") & """ /config") With {.WorkingDirectory = dir, .UseShellExecute = False})
        ' Focus starts on Save; Tab goes to Close, then host, port, database, account, password.
        Dim keys = Process.Start("timeout", "60 xdotool search --sync --name ^Form_config$ windowactivate --sync " &
                                 "key Tab Tab type 127.0.0.1")
        ' xdotool waits (--sync) for a window titled exactly Form_config and activates it, all
        ' under a 60 second timeout; waiting here lets the later keys reach a dialog that is
        ' ready. Tab Tab then reaches the host field.
        keys.WaitForExit()
        ' From host, two Tabs skip the port and reach the database field.
        Process.Start("xdotool", "key Tab Tab type pos").WaitForExit()
        ' From database, three Tabs pass account and password and wrap round to Save; space
        ' presses it, which ends the program.
        Process.Start("xdotool", "key Tab Tab Tab space").WaitForExit()
        ' Up to 30 seconds for the program to exit after Save.
        Assert.True(app.WaitForExit(30000), "the program did not end")
        Dim ini As New IniClass(IO.Path.Combine(dir, "my.ini"))
        Dim util As New _PelratecUtil
        ' Values are stored encoded under VER: HI is the host, HP the port, HD the database; the
        ' port was never typed, yet is stored as 3306.
        Assert.Equal("127.0.0.1", util.my_cod64V3(ini.GetIniValue("VER", "HI"), "decode"))
        Assert.Equal("3306", util.my_cod64V3(ini.GetIniValue("VER", "HP"), "decode"))
        Assert.Equal("pos", util.my_cod64V3(ini.GetIniValue("VER", "HD"), "decode"))
        IO.Directory.Delete(dir, True)
    End Sub

    ''' <summary>
    ''' Opens Form_sys from the menu, lets the caller change the default instance's controls, then
    ''' saves that same instance.
    ''' </summary>
    Private Shared Sub SaveSettings(ByVal change As Action(Of Form_sys))
        App.main_win.ToolStripMenuItem_sys.PerformClick()
        change(App.Form_sys)
        App.Form_sys.Button_sys_save.PerformClick()
    End Sub

    <Fact>
    Public Sub SystemSettingsAreStoredAndShownAgain()
        Ui.Run(Sub()
                   Ui.Begin()
                   Ui.Login("admin", "admin")
                   ' Ticked, left unsaved for another menu, then saved unticked as shown.
                   App.main_win.ToolStripMenuItem_sys.PerformClick()
                   App.Form_sys.CheckBox_inv.Checked = True
                   App.Form_sys.CheckBox_LP.Checked = True
                   ' Another menu is opened before saving; when Form_sys opens again the ticks
                   ' must be gone, and saving it as shown stores both flags as 0.
                   App.main_win.ToolStripMenuItem_member.PerformClick()
                   SaveSettings(Sub(f) Assert.False(f.CheckBox_inv.Checked Or f.CheckBox_LP.Checked))
                   Assert.Equal("0 0", _MyConfig.get_config("INVOICE_PRINT_YN", "cont1") & " " & _MyConfig.get_config("LABEL_PRINT_YN", "cont1"))
                   ' Logged in again after each save, before the menu is used.
                   Ui.Login("admin", "admin")
                   SaveSettings(Sub(f)
                                    f.CheckBox_inv.Checked = True
                                    f.ComboBox_inv.Text = "INVOICE"
                                    f.TextBox_CompTitle.Text = "Good Shop"
                                    f.TextBox_CompAdd.Text = "Taipei Rd 1"
                                    f.TextBox_CompTel.Text = "02-1234"
                                    f.TextBox_CompInvNo.Text = "12345678"
                                    f.TextBox_mac.Text = "7"
                                    f.CheckBox_LP.Checked = True
                                    f.ComboBox_LP.Text = "LABEL"
                                    f.TextBox_LB_TIL.Text = "MyShop"
                                End Sub)
                   ' Each setting is read back through get_config, with the print flags and the
                   ' label driver taken from cont1.
                   Assert.Equal("1", _MyConfig.get_config("INVOICE_PRINT_YN", "cont1"))
                   Assert.Equal("Good Shop", _MyConfig.get_config("INVOICE_PRINT_TITLE", ""))
                   Assert.Equal("Taipei Rd 1", _MyConfig.get_config("INVOICE_PRINT_ADD", ""))
                   Assert.Equal("LABEL", _MyConfig.get_config("LABEL_PRINT_DRIVE", "cont1"))
                   ' A fresh login and a newly opened Form_sys must show every saved value, not
                   ' only those checked above.
                   Ui.Login("admin", "admin")
                   App.main_win.ToolStripMenuItem_sys.PerformClick()
                   Dim sys = App.Form_sys
                   Assert.True(sys.CheckBox_inv.Checked)
                   Assert.True(sys.CheckBox_LP.Checked)
                   Assert.Equal({"INVOICE", "Good Shop", "Taipei Rd 1", "02-1234", "12345678", "7", "LABEL", "MyShop"},
                                {sys.ComboBox_inv.Text, sys.TextBox_CompTitle.Text, sys.TextBox_CompAdd.Text, sys.TextBox_CompTel.Text, sys.TextBox_CompInvNo.Text, sys.TextBox_mac.Text, sys.ComboBox_LP.Text, sys.TextBox_LB_TIL.Text})
               End Sub)
    End Sub

    <Fact>
    Public Sub ALanguageSwitchReloadsTheMainWindowInThatLanguage()
        Ui.Run(Sub()
                   Ui.Begin()
                   Ui.Login("admin", "admin")
                   ' The Finally switches back to the RadioButton_tw language even if an assertion
                   ' fails, so later tests see the default texts.
                   Try
                       SaveSettings(Sub(f) f.RadioButton_en.Checked = True)
                       ' Saving the language reloads the main window and the login form in
                       ' English.
                       Assert.Equal("Settings", App.main_win.ToolStripMenuItem_sys.Text)
                       Assert.Equal("Login", App.Form_login.Button1.Text)
                   Finally
                       Ui.Login("admin", "admin")
                       SaveSettings(Sub(f) f.RadioButton_tw.Checked = True)
                   End Try
                   ' Back in the RadioButton_tw language, the settings menu reads 系統設定 again.
                   Assert.Equal("系統設定", App.main_win.ToolStripMenuItem_sys.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub APosKeySlotIsSavedAndBuiltOnThePosKeyboard()
        Ui.Run(Sub()
                   Ui.Begin()
                   Ui.Login("admin", "admin")
                   App.main_win.ToolStripMenuItem_sys.PerformClick()
                   ' Form_PosKeySet is opened modally by Button_poskeyset below, so its handler is
                   ' queued first.
                   Ui.OnDialog(Of Form_PosKeySet)(Sub(f)
                                                      Dim slot29 = DirectCast(f.tbl.Controls.Item("CMBX_29"), ComboBox)
                                                      ' Slot 29 gets the item whose value is DAYCHECKOUT,
                                                      ' located by its index among the combo's items; slot
                                                      ' 0 gets its first item.
                                                      slot29.SelectedIndex = slot29.Items.Cast(Of MyChkbItem)().ToList().FindIndex(Function(i) i.value = "DAYCHECKOUT")
                                                      DirectCast(f.tbl.Controls.Item("CMBX_0"), ComboBox).SelectedIndex = 0
                                                      f.Button_s.PerformClick()
                                                  End Sub)
                   App.Form_sys.Button_poskeyset.PerformClick()
                   ' The choice is stored as rank 29 of the MAIN key class.
                   Assert.Equal("DAYCHECKOUT", Ui.Sql("SELECT ki_str FROM pos_key_info WHERE ki_class='MAIN' AND ki_rank=29"))
                   Dim keys As New Panel With {.Width = 900, .Height = 220}
                   ' CreKeyBtn builds the MAIN keys into the panel, with buttons numbered from 1:
                   ' rank 29 becomes KeyBtn30, and rank 0 becomes KeyBtn1, which has no text here.
                   Dim built As New CreKeyBtn(New Form, keys, "MAIN")
                   ' The button carries the function code as its Tag and its localized name as its
                   ' text.
                   Assert.Equal("DAYCHECKOUT", keys.Controls.Item("KeyBtn30").Tag)
                   Assert.Equal(_LANGDATA("DAYCHECKOUT"), keys.Controls.Item("KeyBtn30").Text)
                   Assert.Equal("", keys.Controls.Item("KeyBtn1").Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub AboutOpensFromTheMenuAndCloses()
        Ui.Run(Sub()
                   Ui.Begin()
                   ' The menu item shows AboutBox1 modally, so the handler is queued before the
                   ' click; the dialog's title must be the ABOUTPROG text.
                   Ui.OnDialog(Of AboutBox1)(Sub(f)
                                                 Assert.Equal(_LANGDATA("ABOUTPROG"), f.Text)
                                                 f.OKButton.PerformClick()
                                             End Sub)
                   App.main_win.ToolStripMenuItem_about.PerformClick()
                   ' After OK, the default instance is hidden.
                   Assert.False(App.AboutBox1.Visible)
               End Sub)
    End Sub
End Class
