''' <summary>
''' The point of sale (menu POS, Form_pos) with its on-screen keyboard, as a cashier uses it.
''' </summary>
Public Class PosTests
    ''' <summary>Category 1 with its open-price item, and two goods in it.</summary>
    Private Shared Sub Shop()
        ' Logs in as admin and creates Drinks (ca_sn 1) with its hidden MONEYTODEP item, gs_sn -3
        ' in placeholder sub-category -1. This matches what adding a category creates.
        Ui.Begin()
        Ui.Login("admin", "admin")
        Ui.Exec("INSERT INTO goods_cat_main (ca_sn, ca_idx, ca_name, ca_id) VALUES (1, 1, @p0, 1)", "Drinks")
        Ui.Exec("INSERT INTO goods (gs_sn, gs_id, gs_name, ca_sn, c2_sn, gs_show) VALUES (-3, 'DEP_3', 'MONEYTODEP', 1, -1, 0)")
        ' Green tea (25, stock 100) has barcode 4710001 and prints labels. Black tea (20, stock
        ' 50) has neither. @p0 and @p1 take the extra arguments in order.
        Ui.Exec("INSERT INTO goods (gs_sn, gs_id, gs_bcode, gs_name, gs_price0, gs_stock, ca_sn, c2_sn, gs_print_lb) VALUES " &
                "(1, '201010001', '4710001', @p0, 25, 100, 1, 1, 1), (2, '201010002', '', @p1, 20, 50, 1, 1, 0)", "Green tea", "Black tea")
    End Sub

    ''' <summary>Opens the POS from the main menu and runs scenario in it, then closes it.</summary>
    Private Shared Sub AtPos(ByVal scenario As Action(Of Form_pos))
        ' The handler is registered before the menu click that shows the POS. Closing the POS at
        ' the end of the scenario lets the test carry on with the window gone.
        Ui.OnDialog(Of Form_pos)(Sub(pos)
                                     scenario(pos)
                                     pos.Close()
                                 End Sub)
        App.main_win.ToolStripMenuItem_POS.PerformClick()
    End Sub

    ''' <summary>A key of the on-screen keyboard: its function (Tag) or its caption.</summary>
    Private Shared Function Key(ByVal pos As Form_pos, ByVal name As String) As Button
        ' Matches a key by its Tag or its caption. First throws when no key matches, which fails
        ' the test at once.
        Return pos.Panel_main_kb.Controls.OfType(Of Button)().First(Function(b) CStr(b.Tag) = name OrElse b.Text = name)
    End Function

    ''' <summary>The keypad types through the X server into the focused window: the POS's.</summary>
    Private Shared Sub Focus(ByVal pos As Form_pos)
        pos.Activate()
        ' Waits until the activation has taken effect, so no keystroke arrives while another
        ' window is active.
        Ui.WaitFor(Function() Form.ActiveForm Is pos)
    End Sub

    Private Shared Sub Press(ByVal pos As Form_pos, ByVal ParamArray names() As String)
        For Each n In names
            Key(pos, n).PerformClick()
            ' Processes pending messages after each click, so the input each key produced reaches
            ' the POS before the next key.
            Application.DoEvents()
        Next
    End Sub

    Private Shared Function Lines(ByVal pos As Form_pos) As String()
        ' Subitems 1, 2 and 5 are name, quantity and amount, for example "Green tea 3 75".
        Return pos.ListView_buy.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text & " " & i.SubItems(2).Text & " " & i.SubItems(5).Text).ToArray()
    End Function

    <Fact>
    Public Sub OpensOnTheShippedDataWithNoCategories()
        Ui.Run(Sub()
                   Ui.Begin()
                   Ui.Login("admin", "admin")
                   Dim opened = False
                   ' Only admin and the shipped data are present, with no categories. The flag is
                   ' read inside the handler because AtPos closes the window afterwards.
                   AtPos(Sub(pos) opened = pos.Visible)
                   Assert.True(opened)
               End Sub)
    End Sub

    <Fact>
    Public Sub KeypadTypesIntoTheInput()
        Ui.Run(Sub()
                   Shop()
                   AtPos(Sub(pos)
                             Dim input = pos.TextBox_input
                             ' A key that the X server handed elsewhere (the focus moving) is pressed once more.
                             Dim keyIn = Sub(keys As String(), expected As String)
                                             ' Makes at most two attempts. Each refocuses, presses
                                             ' all keys again and gives WaitFor a limit of 3
                                             ' before the text is checked.
                                             For attempt = 1 To 2
                                                 Focus(pos)
                                                 Press(pos, keys)
                                                 Ui.WaitFor(Function() input.Text = expected, 3)
                                                 If input.Text = expected Then Exit For
                                             Next
                                             Assert.Equal(expected, input.Text)
                                         End Sub
                             ' The 00 key appends two zeros, so 1, 2, ., 5 and 00 give 12.500.
                             keyIn({"1", "2", ".", "5", "00"}, "12.500")
                             ' BACKSPACE removes the last character; CLEAN empties the input.
                             keyIn({"BACKSPACE"}, "12.50")
                             keyIn({"CLEAN"}, "")
                         End Sub)
               End Sub)
    End Sub

    <Fact>
    Public Sub GoodsAreAddedByCodeOrBarcodeAndEnterAndAnUnknownCodeIsNotFound()
        Ui.Run(Sub()
                   Shop()
                   AtPos(Sub(pos)
                             Focus(pos)
                             ' ENTER submits the input: the barcode 4710001 adds Green tea, and
                             ' the gs_id 201010002 adds Black tea.
                             pos.TextBox_input.Text = "4710001"
                             Press(pos, "ENTER")
                             Ui.WaitFor(Function() pos.ListView_buy.Items.Count = 1)
                             pos.TextBox_input.Text = "201010002"
                             Press(pos, "ENTER")
                             Ui.WaitFor(Function() pos.ListView_buy.Items.Count = 2)
                             ' 999 matches no code or barcode and raises the NOTFOUND message box,
                             ' which the wait below catches.
                             pos.TextBox_input.Text = "999"
                             Press(pos, "ENTER")
                             Ui.WaitFor(Function() Ui.Messages.Count > 0)
                             ' New lines go on top, so Black tea, added last, is first. The total
                             ' is 25 + 20 = 45.
                             Assert.Equal({"Black tea 1 20", "Green tea 1 25"}, Lines(pos))
                             Assert.Equal("45", pos.Label_paymoney_val.Text)
                         End Sub)
                   Assert.Equal({_LANGDATA("NOTFOUND")}, Ui.Messages)
               End Sub)
    End Sub

    ''' <summary>The line gets focus and selection, as a click on it gives.</summary>
    Private Shared Sub PickLine(ByVal pos As Form_pos, ByVal index As Integer)
        pos.ListView_buy.Items(index).Selected = True
        pos.ListView_buy.Items(index).Focused = True
    End Sub

    Private Shared Sub GoodsButton(ByVal pos As Form_pos, ByVal cell As Integer)
        ' Cell N of the goods panel is a control btnN holding btnNL1. Clicking that inner control
        ' adds the goods, and Ui.Click is used because it is not a Button.
        Ui.Click(pos.TableLayoutPanel_gs.Controls.Item("btn" & cell).Controls.Item("btn" & cell & "L1"))
    End Sub

    <Fact>
    Public Sub CartKeysChangeTheLinesAndTheTotal()
        Ui.Run(Sub()
                   Shop()
                   AtPos(Sub(pos)
                             ' Cell 1 is Green tea. Typing 3 and then clicking the picked line
                             ' sets its quantity, giving 3 × 25 = 75.
                             GoodsButton(pos, 1)
                             pos.TextBox_input.Text = "3"
                             PickLine(pos, 0)
                             Ui.Click(pos.ListView_buy)
                             Assert.Equal({"Green tea 3 75"}, Lines(pos))
                             Assert.Equal("75", pos.Label_paymoney_val.Text)
                             GoodsButton(pos, 2)
                             PickLine(pos, 0)
                             ' Black tea, the newest line, is row 0. RETURN_GOODS turns it into a
                             ' return of −20, so the total is 75 − 20 = 55.
                             Press(pos, "RETURN_GOODS")
                             Assert.Equal({"Black tea 1 -20", "Green tea 3 75"}, Lines(pos))
                             Assert.Equal("55", pos.Label_paymoney_val.Text)
                             PickLine(pos, 1)
                             ' The first SHOPING_DISCOUNT, with an empty input, gives the message
                             ' checked at the end. With 80, Green tea becomes 75 × 80% = 60, and
                             ' the total becomes 60 − 20 = 40.
                             Press(pos, "SHOPING_DISCOUNT")
                             pos.TextBox_input.Text = "80"
                             Press(pos, "SHOPING_DISCOUNT")
                             Assert.Equal("40", pos.Label_paymoney_val.Text)
                             pos.TextBox_input.Text = "50"
                             ' ALL_DISCOUNT 50 halves Black tea to −10 and leaves the already
                             ' discounted Green tea at 60, so the total is 50.
                             Press(pos, "ALL_DISCOUNT")
                             Assert.Equal({"Black tea 1 -10", "Green tea 3 60"}, Lines(pos))
                             pos.TextBox_input.Text = "5"
                             ' DISCOUNT_INPUT takes the typed 5 off the total: 50 − 5 = 45.
                             Press(pos, "DISCOUNT_INPUT")
                             Assert.Equal("45", pos.Label_paymoney_val.Text)
                             PickLine(pos, 0)
                             ' Deleting Black tea leaves 60. The 5 off still applies, so the total
                             ' is 55.
                             Press(pos, "DEL")
                             Assert.Equal({"Green tea 3 60"}, Lines(pos))
                             Assert.Equal("55", pos.Label_paymoney_val.Text)
                             ' DEL_DOCKET empties the cart and resets the total to 0.
                             Press(pos, "DEL_DOCKET")
                             Assert.Empty(Lines(pos))
                             Assert.Equal("0", pos.Label_paymoney_val.Text)
                         End Sub)
                   Assert.Equal({_LANGDATA("PLEASEINPUT") & "[" & _LANGDATA("DISCOUNT_NUM") & "]"}, Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub CheckoutSavesTheDocketLowersStockAndClearsTheCart()
        Ui.Run(Sub()
                   Shop()
                   AtPos(Sub(pos)
                             ' Checking out an empty cart only raises SHOPCARISNULL.
                             Press(pos, "MONEYCHECKOUT")
                             GoodsButton(pos, 1)
                             ' Two Green tea make 50, and the button adds Black tea for 20, a
                             ' total of 70. The 100 typed before checkout becomes the amount paid,
                             ' so the change is 30.
                             pos.TextBox_input.Text = "2"
                             PickLine(pos, 0)
                             Ui.Click(pos.ListView_buy)
                             GoodsButton(pos, 2)
                             pos.TextBox_input.Text = "100"
                             Ui.OnDialog(Of Form_checkout)(Sub(f)
                                                               Assert.Equal("70", f.Label11.Text)
                                                               Assert.Equal("30", f.Label_chg.Text)
                                                               f.Button_save.PerformClick()
                                                           End Sub)
                             Press(pos, "MONEYCHECKOUT")
                             Assert.Empty(Lines(pos))
                             ' The docket was saved with print rank 1, and the POS moves on to
                             ' P0002.
                             Assert.Equal("P0002", pos.TextBox_print_rank.Text)
                         End Sub)
                   Assert.Equal({_LANGDATA("SHOPCARISNULL")}, Ui.Messages)
                   Dim main = Ui.Sql("SELECT * FROM goods_out_main", "all")
                   Assert.Equal(1, main.Count)
                   ' Both amounts are 70. ct_sn −1 means no customer was set, om_ur_no 1 is admin,
                   ' and om_close 0 keeps the sale open until the day close.
                   Assert.Equal({"70", "70", "-1", "1", "1", "0"}, {main(0)("om_money"), main(0)("om_Smoney"), main(0)("ct_sn"), main(0)("om_ur_no"), main(0)("pos_print_rank"), main(0)("om_close")})
                   Assert.Equal("1 2 25;2 1 20", Ui.Sql("SELECT GROUP_CONCAT(gs_sn,' ',od_amt,' ',od_price ORDER BY gs_sn SEPARATOR ';') FROM goods_out_detail"))
                   ' Stock falls by the sold quantities: 100 − 2 = 98 and 50 − 1 = 49.
                   Assert.Equal("98", Ui.Sql("SELECT gs_stock FROM goods WHERE gs_sn=1"))
                   Assert.Equal("49", Ui.Sql("SELECT gs_stock FROM goods WHERE gs_sn=2"))
               End Sub)
    End Sub

    <Fact>
    Public Sub CategoryAndGoodsButtonsArePaged()
        Ui.Run(Sub()
                   Shop()
                   ' Categories 2 to 13 each get one item. Cat13 also gets Tea1 to Tea32 at price
                   ' 1, which makes 13 categories and 33 goods in Cat13.
                   For i = 2 To 13
                       Ui.Exec("INSERT INTO goods_cat_main (ca_sn, ca_idx, ca_name, ca_id) VALUES (@p0, @p0, @p1, @p0)", i, "Cat" & i)
                       Ui.Exec("INSERT INTO goods (gs_id, gs_name, ca_sn) VALUES (@p0, @p1, @p2)", "3" & i, "Item" & i, i)
                   Next
                   For i = 1 To 32
                       Ui.Exec("INSERT INTO goods (gs_id, gs_name, ca_sn, gs_price0) VALUES (@p0, @p1, 13, 1)", "313" & i.ToString("00"), "Tea" & i)
                   Next
                   AtPos(Sub(pos)
                             Assert.True(pos.Button_gc_np.Enabled)
                             ' The second category page holds only Cat13, with btn2 blank, so a
                             ' category page takes 12 of the 13 categories.
                             pos.Button_gc_np.PerformClick()
                             Assert.Equal("Cat13", pos.TableLayoutPanel_gc.Controls.Item("btn1").Text)
                             Assert.Equal("", pos.TableLayoutPanel_gc.Controls.Item("btn2").Text)
                             Ui.Click(pos.TableLayoutPanel_gc.Controls.Item("btn1"))
                             Assert.True(pos.Button_gs_np.Enabled)
                             ' Cat13's second goods page holds only Tea32, with btn2 empty, so a
                             ' goods page takes 32 of its 33 goods.
                             pos.Button_gs_np.PerformClick()
                             GoodsButton(pos, 1)
                             Assert.Equal({"Tea32 1 1"}, Lines(pos))
                             Assert.Equal(0, pos.TableLayoutPanel_gs.Controls.Item("btn2").Controls.Count)
                         End Sub)
               End Sub)
    End Sub

    <Fact>
    Public Sub AnAmountBeforeACategoryButtonAndTheSpecialGoodsKeysAddOpenPriceItems()
        Ui.Run(Sub()
                   Shop()
                   AtPos(Sub(pos)
                             ' An amount typed before a category button adds that category's
                             ' open-price item for 50. Its line shows as the category name, a dash
                             ' and the MONEYTODEP text.
                             pos.TextBox_input.Text = "50"
                             Ui.Click(pos.TableLayoutPanel_gc.Controls.Item("btn1"))
                             ' ADD_SPC_GOOD_Y with the emptied input is refused with PLEASEINPUT.
                             ' With 30 it adds an open-price line, and ADD_SPC_GOOD_N does the
                             ' same with 12.
                             Press(pos, "ADD_SPC_GOOD_Y")
                             pos.TextBox_input.Text = "30"
                             Press(pos, "ADD_SPC_GOOD_Y")
                             pos.TextBox_input.Text = "12"
                             Press(pos, "ADD_SPC_GOOD_N")
                             ' Newest first: the N item, then the Y item, then the category's
                             ' open-price item.
                             Assert.Equal({_LANGDATA("ADD_SPC_GOOD_N") & " 1 12", _LANGDATA("ADD_SPC_GOOD_Y") & " 1 30", "Drinks-" & _LANGDATA("MONEYTODEP") & " 1 50"}, Lines(pos))
                         End Sub)
                   Assert.Equal({_LANGDATA("PLEASEINPUT")}, Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub DocketDataSetsTheCustomerTheTaxNumberAndTheInvoiceNumber()
        Ui.Run(Sub()
                   Shop()
                   Ui.Exec("INSERT INTO cust (ct_no, ct_name) VALUES ('C001', @p0)", "Wang")
                   AtPos(Sub(pos)
                             pos.TextBox_input.Text = "C001"
                             ' SET_MEMBER looks the typed number up as ct_no and shows that
                             ' customer's name.
                             Press(pos, "SET_MEMBER")
                             Assert.Equal("Wang", pos.TextBox_ct_name.Text)
                             pos.TextBox_input.Text = "C404"
                             ' C404 is no customer. It raises NOTFOUND and puts back the default
                             ' customer name.
                             Press(pos, "SET_MEMBER")
                             Assert.Equal(_LANGDATA("DEFAULTCUST"), pos.TextBox_ct_name.Text)
                             pos.TextBox_input.Text = "12345678"
                             ' SET_OM_NSN copies the input into the tax-number box.
                             Press(pos, "SET_OM_NSN")
                             Assert.Equal("12345678", pos.TextBox_UNO.Text)
                             ' With INVOICE_PRINT_YN set to 1 and the cached config reloaded,
                             ' SET_INVOICE opens Form_EnKb to take the invoice number.
                             Ui.Exec("REPLACE INTO myconfig (id, cont1) VALUES ('INVOICE_PRINT_YN', '1')")
                             _MyConfig.reget_config("", "")
                             Ui.OnDialog(Of Form_EnKb)(Sub(kb)
                                                           Dim keys = kb.Panel_en_kb.Controls.OfType(Of Button)()
                                                           ' ESC empties the field. The letters and digits then
                                                           ' type AB12345678, and ENTER accepts it.
                                                           For Each k In {"ESC", "A", "B", "1", "2", "3", "4", "5", "6", "7", "8", "ENTER"}
                                                               keys.First(Function(b) CStr(b.Tag) = k).PerformClick()
                                                               ' A typed backspace on the emptied input.
                                                               If k = "ESC" Then GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(kb, {New KeyPressEventArgs(ChrW(8))})
                                                           Next
                                                       End Sub)
                             Press(pos, "SET_INVOICE")
                             Assert.Equal("AB12345678", pos.TextBox_invoice_sn.Text)
                         End Sub)
                   Assert.Equal({_LANGDATA("NOTFOUND")}, Ui.Messages)
                   ' The accepted invoice number is also saved in myconfig as INVOICE_SN.
                   Assert.Equal("AB12345678", Ui.Sql("SELECT cont1 FROM myconfig WHERE id='INVOICE_SN'"))
               End Sub)
    End Sub

    ''' <summary>Two open sales of 70 and 30 and a closed one of 500.</summary>
    Private Shared Sub Sales()
        ' Sales 1 and 2, for 70 and 30, stay open (om_close 0), and sale 3, for 500, is closed.
        ' The windows below therefore show an open total of 100.
        For Each v In {New Object() {1, 70, 0}, New Object() {2, 30, 0}, New Object() {3, 500, 1}}
            Ui.Exec("INSERT INTO goods_out_main (om_no, om_bill_sn, om_date, ct_sn, om_money, om_Smoney, om_ur_no, om_close) VALUES (@p0, @p1, now(), -1, @p2, @p2, 1, @p3)", v(0), "P" & v(0), v(1), v(2))
        Next
    End Sub

    <Fact>
    Public Sub PriceCheckAndOpenSalesTotalNeedingThePassword()
        Ui.Run(Sub()
                   Shop()
                   Sales()
                   AtPos(Sub(pos)
                             Ui.OnDialog(Of Form_QryPrice)(Sub(f)
                                                               f.TextBox_inp.Text = "4710001"
                                                               ' Sends a real Enter keypress (code 13, down then
                                                               ' up) to the focused window, the price window, which
                                                               ' runs the query for the typed barcode.
                                                               keybd_event(13, 0, 0, 0)
                                                               keybd_event(13, 0, KEYEVENTF_KEYUP, 0)
                                                               Ui.WaitFor(Function() f.Label_price.Text = "25")
                                                               Assert.Equal("Green tea", f.Label_name.Text)
                                                               Assert.Equal("25", f.Label_price.Text)
                                                               f.Button1.PerformClick()
                                                           End Sub)
                             Press(pos, "CHECK_PRICE")
                             ' A cancelled password closes CHECK_ACCOUNTS unshown, also once the window manager has given
                             ' the POS the focus back; a window left open is closed by Ui as unexpected.
                             Ui.OnDialog(Of Form_ChkPwd)(Sub(f)
                                                             ' Button_c cancels the password form, and the POS is
                                                             ' then focused again.
                                                             f.Button_c.PerformClick()
                                                             Focus(pos)
                                                         End Sub)
                             Press(pos, "CHECK_ACCOUNTS")
                             ' No window stayed open after the cancel.
                             Assert.Empty(Ui.Unexpected)
                             Ui.OnDialog(Of Form_ChkPwd)(Sub(f)
                                                             ' The wrong password raises the PWD error message
                                                             ' and keeps the form open. Admin's password then
                                                             ' opens the accounts window.
                                                             f.TextBox1.Text = "wrong"
                                                             f.Button_s.PerformClick()
                                                             f.TextBox1.Text = "admin"
                                                             f.Button_s.PerformClick()
                                                         End Sub)
                             Ui.OnDialog(Of Form_CHECK_ACCOUNTS)(Sub(f)
                                                                     ' Only the open sales count: 70 + 30 = 100, and the
                                                                     ' closed 500 is left out.
                                                                     Assert.Equal("100", f.Label_money.Text)
                                                                     f.Button1.PerformClick()
                                                                 End Sub)
                             Press(pos, "CHECK_ACCOUNTS")
                         End Sub)
                   Assert.Equal({"[" & _LANGDATA("PWD") & "]" & _LANGDATA("ERROR")}, Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub DayCloseClosesTheOpenSalesAndRestartsTheRank()
        Ui.Run(Sub()
                   Shop()
                   Sales()
                   AtPos(Sub(pos)
                             Ui.OnDialog(Of Form_BECOME_DOCKET)(Sub(f)
                                                                    ' The docket list holds the 2 open sales.
                                                                    Assert.Equal(2, f.DataGridView_list.Rows.Count)
                                                                    f.Button1.PerformClick()
                                                                End Sub)
                             Press(pos, "BECOME_DOCKET")
                             ' Cancelling the day close leaves both sales open.
                             Ui.OnDialog(Of Form_DAYCHECKOUT)(Sub(f) f.Button_c.PerformClick())
                             Press(pos, "DAYCHECKOUT")
                             Assert.Equal("2", Ui.Sql("SELECT count(*) FROM goods_out_main WHERE om_close=0"))
                             ' The rank is set to 7 first, so the P0001 shown after the day close
                             ' proves the rank was restarted.
                             _MyConfig.replace_config(New Dictionary(Of String, Object) From {{"id", "PosPrintRank"}, {"cont1", 7}})
                             Ui.OnDialog(Of Form_DAYCHECKOUT)(Sub(f)
                                                                  ' The day close offers the open total, 70 + 30 =
                                                                  ' 100, and saving it closes both sales.
                                                                  Assert.Equal("100", f.Label_money.Text)
                                                                  f.Button_s.PerformClick()
                                                              End Sub)
                             Press(pos, "DAYCHECKOUT")
                             Assert.Equal("0", Ui.Sql("SELECT count(*) FROM goods_out_main WHERE om_close=0"))
                             Assert.Equal("P0001", pos.TextBox_print_rank.Text)
                         End Sub)
               End Sub)
    End Sub

    <Fact>
    Public Sub ShiftChangeLogsInAnotherOperatorThenClosesTheDay()
        Ui.Run(Sub()
                   Shop()
                   Sales()
                   Ui.Exec("INSERT INTO pos_user (ur_id, ur_name, ur_pwd, ur_power) VALUES ('amy', 'Amy', 'pw', 'pos')")
                   AtPos(Sub(pos)
                             ' Amy, a POS user, logs in through CHG_OM_RANK. The POS then shows
                             ' her name, and no sale is left open.
                             Ui.OnDialog(Of Form_login)(Sub(f)
                                                            f.TextBox_lid.Text = "amy"
                                                            f.TextBox_lpwd.Text = "pw"
                                                            f.Button1.PerformClick()
                                                        End Sub)
                             Press(pos, "CHG_OM_RANK")
                             Assert.Equal("Amy", pos.TextBox_ur_name.Text)
                             Assert.Equal("0", Ui.Sql("SELECT count(*) FROM goods_out_main WHERE om_close=0"))
                             ' EXITPOS raises the CLOSEPOSWIN message, recorded in Ui.Messages,
                             ' and hides the POS.
                             Press(pos, "EXITPOS")
                             Assert.False(pos.Visible)
                         End Sub)
                   Assert.Equal({_LANGDATA("CLOSEPOSWIN") & vbCrLf & vbCrLf}, Ui.Messages)
               End Sub)
    End Sub

    ''' <summary>
    ''' The POS left with EXITPOS after CHECK_PRICE with an unknown code, and the sales report's print
    ''' window left after a preview, then collected: on Mono a window finalized while it owns dialogs
    ''' (the price window its message box) ends the process, and the run.
    ''' </summary>
    <Fact>
    Public Sub ClosedPosAndReportPrintWindowsAreCollectedWithTheProgramAlive()
        Ui.Run(Sub()
                   Shop()
                   Ui.OnDialog(Of Form_pos)(Sub(pos)
                                                ' The finalizer takes each price window and its message box in either order; ten pairs make
                                                ' the fatal order all but certain.
                                                For i = 1 To 10
                                                    ' shown copies i on each turn, so each handler waits
                                                    ' for exactly that many NOTFOUND messages.
                                                    Dim shown = i
                                                    Ui.OnDialog(Of Form_QryPrice)(Sub(f)
                                                                                      ' 8888 is no goods code, so each query raises a
                                                                                      ' NOTFOUND message box from the price window.
                                                                                      f.TextBox_inp.Text = "8888"
                                                                                      keybd_event(13, 0, 0, 0)
                                                                                      keybd_event(13, 0, KEYEVENTF_KEYUP, 0)
                                                                                      Ui.WaitFor(Function() Ui.Messages.Count = shown)
                                                                                      f.Button1.PerformClick()
                                                                                  End Sub)
                                                    Press(pos, "CHECK_PRICE")
                                                Next
                                                Press(pos, "EXITPOS")
                                            End Sub)
                   App.main_win.ToolStripMenuItem_POS.PerformClick()
                   ' The sales report's print button opens Form_SELLREPORT_PRINT. There the
                   ' preview is shown and closed at once, and Button4 then closes the window.
                   App.main_win.ToolStripMenuItem_SELLREPORT.PerformClick()
                   Dim previewed = False
                   Ui.OnDialog(Of Form_SELLREPORT_PRINT)(Sub(f)
                                                             Ui.OnDialog(Of PrintPreviewDialog)(Sub(p)
                                                                                                    previewed = True
                                                                                                    p.Close()
                                                                                                End Sub)
                                                             f.Button_preview.PerformClick()
                                                             f.Button4.PerformClick()
                                                         End Sub)
                   Ui.Click(App.Form_SELLREPORT.Button_print)
                   Assert.True(previewed)
                   ' Each of the ten price queries raised one NOTFOUND, and these came first.
                   Assert.Equal(Enumerable.Repeat(_LANGDATA("NOTFOUND"), 10), Ui.Messages.Take(10))
                   Ui.Forget()
               End Sub)
        ' The forced collection and the wait for finalizers run after Ui.Run has ended. The test
        ' passes only if the process survives finalizing the closed POS, price and print windows.
        GC.Collect()
        GC.WaitForPendingFinalizers()
    End Sub
End Class
