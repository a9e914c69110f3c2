''' <summary>Customers (Form_cust, Form_cust_mdi) with county and district from post_a1 / post_a2.</summary>
Public Class CustomerTests
    ''' <summary>
    ''' Starts the program, logs in as admin and opens the customer list from the main menu, so
    ''' Form_cust is open for the helpers and tests below.
    ''' </summary>
    Private Shared Sub OpenCustomers()
        Ui.Begin()
        Ui.Login("admin", "admin")
        App.main_win.ToolStripMenuItem_cust.PerformClick()
    End Sub

    ''' <summary>
    ''' Queues a handler for the next Form_cust_mdi and then presses the list's add button to open
    ''' it. The handler types the number, name and phone, picks entry 1 of both address combos and
    ''' saves.
    ''' </summary>
    Private Shared Sub AddCustomer(ByVal no As String, ByVal name As String)
        Ui.OnDialog(Of Form_cust_mdi)(Sub(f)
                                          f.TextBox_ct_no.Text = no
                                          f.TextBox_ct_name.Text = name
                                          f.TextBox_ct_tel.Text = "0911"
                                          f.ComboBox_a1.SelectedIndex = 1
                                          f.ComboBox_a2.SelectedIndex = 1
                                          f.Button1_save.PerformClick()
                                          ' A refused save leaves the dialog visible. Button1 then
                                          ' closes it, so the next handler finds no edit form
                                          ' still open.
                                          If f.Visible Then f.Button1.PerformClick()
                                      End Sub)
        App.Form_cust.Button_add.PerformClick()
    End Sub

    <Fact>
    Public Sub ACustomerIsAddedWithCountyAndDistrictAndADuplicateNumberIsRefused()
        Ui.Run(Sub()
                   OpenCustomers()
                   AddCustomer("C001", "Wang")
                   AddCustomer("C001", "Lee")
                   ' Only the first C001 is stored. Its county and district come from entry 1 of
                   ' each combo.
                   Assert.Equal("C001 Wang 新北市 三重區", Ui.Sql("SELECT GROUP_CONCAT(ct_no,' ',ct_name,' ',ct_add_a1,' ',ct_add_a2) FROM cust"))
                   ' The second save, with the same number, yields exactly this one
                   ' duplicate-number message.
                   Assert.Equal({_LANGDATA("ID") & _LANGDATA("HASEXISTED")}, Ui.Messages)
                   Assert.Equal("Wang", App.Form_cust.DataGridView_cust.Rows(0).Cells("ct_name").Value)
                   ' The modify button opens the current grid row, the first customer, with its
                   ' stored address selected in the combos. Saving there updates that row, so the
                   ' table still holds one customer.
                   Ui.OnDialog(Of Form_cust_mdi)(Sub(f)
                                                     Assert.Equal({"新北市", "三重區"}, {f.ComboBox_a1.Text, f.ComboBox_a2.Text})
                                                     f.TextBox_ct_name.Text = "Wang Da"
                                                     f.Button1_save.PerformClick()
                                                 End Sub)
                   App.Form_cust.Button_mdi.PerformClick()
                   Assert.Equal("Wang Da", Ui.Sql("SELECT ct_name FROM cust"))
               End Sub)
    End Sub

    <Fact>
    Public Sub ACustomerIsDeletedOnlyWhileNoSaleUsesIt()
        Ui.Run(Sub()
                   Ui.Begin()
                   Ui.Exec("INSERT INTO cust (ct_sn, ct_no, ct_name) VALUES (1, 'C001', 'Wang'), (2, 'C002', 'Lee')")
                   Ui.Exec("INSERT INTO goods_out_main (om_no, ct_sn) VALUES (1, 1)")
                   Ui.Login("admin", "admin")
                   App.main_win.ToolStripMenuItem_cust.PerformClick()
                   Dim grid = App.Form_cust.DataGridView_cust
                   ' Row 0 (C001) is used by a goods_out_main row, so its delete is refused
                   ' through Dialog1. Row 1 (C002) is unused, so Dialog2 asks for confirmation and
                   ' OK deletes it.
                   For Each row In {0, 1}
                       grid.CurrentCell = grid.Rows(row).Cells("ct_no")
                       Ui.OnDialog(Of Form_cust_mdi)(Sub(f)
                                                         If row = 0 Then
                                                             Ui.OnDialog(Of Dialog1)(Sub(d) d.OK_Button.PerformClick())
                                                         Else
                                                             Ui.OnDialog(Of Dialog2)(Sub(d) d.OK_Button.PerformClick())
                                                         End If
                                                         f.Button_del.PerformClick()
                                                         If f.Visible Then f.Button1.PerformClick()
                                                     End Sub)
                       App.Form_cust.Button_mdi.PerformClick()
                   Next
                   ' Only the customer referenced by a sale remains.
                   Assert.Equal("C001", Ui.Sql("SELECT GROUP_CONCAT(ct_no) FROM cust"))
                   Assert.Empty(Ui.Unexpected)
               End Sub)
    End Sub
End Class
