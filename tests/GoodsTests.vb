''' <summary>Categories (Form_goods_cat_main and its dialogs), goods (Form_goods, Form_goods_mdi) and stock.</summary>
Public Class GoodsTests
    ''' <summary>
    ''' Starts the program, logs in as admin and opens the category window from the main menu.
    ''' </summary>
    Private Shared Sub OpenCategories()
        Ui.Begin()
        Ui.Login("admin", "admin")
        App.main_win.類別管理ToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' With refused, the Dialog1 handler is registered before the save. It checks the
    ''' duplicate-code text and dismisses the box the save raises.
    ''' </summary>
    Private Shared Sub AddMain(ByVal name As String, ByVal code As String, Optional ByVal refused As Boolean = False)
        Ui.OnDialog(Of Form_gcm_mdi)(Sub(f)
                                         If refused Then
                                             Ui.OnDialog(Of Dialog1)(Sub(d)
                                                                         Assert.Equal("(" & _LANGDATA("CLASSID") & ")" & _LANGDATA("HASEXISTED"), d.Label_msg.Text)
                                                                         d.OK_Button.PerformClick()
                                                                     End Sub)
                                         End If
                                         f.TextBox_ca_name.Text = name
                                         f.TextBox_ca_id.Text = code
                                         f.Button1_save.PerformClick()
                                         ' After a refusal the form is still visible, and Button2
                                         ' closes it so the next add starts fresh.
                                         If f.Visible Then f.Button2.PerformClick()
                                     End Sub)
        App.Form_goods_cat_main.Button_add.PerformClick()
    End Sub

    <Fact>
    Public Sub AMainCategoryGetsItsPlaceholdersAndADuplicateCodeIsRefused()
        Ui.Run(Sub()
                   OpenCategories()
                   AddMain("Fruit", "1")
                   AddMain("Meat", "2")
                   ' Code 2 is already Meat's, so this add is refused and nothing is stored for
                   ' Fish.
                   AddMain("Fish", "2", True)
                   ' A taken name is refused; the corrected one is then added.
                   Ui.OnDialog(Of Form_gcm_mdi)(Sub(f)
                                                    ' The taken name Meat gives a message in Ui.Messages
                                                    ' and keeps the form open. Fish can then be typed
                                                    ' and saved in the same dialog, with the code the
                                                    ' dialog supplies itself.
                                                    f.TextBox_ca_name.Text = "Meat"
                                                    f.Button1_save.PerformClick()
                                                    f.TextBox_ca_name.Text = "Fish"
                                                    f.Button1_save.PerformClick()
                                                    If f.Visible Then f.Button2.PerformClick()
                                                End Sub)
                   App.Form_goods_cat_main.Button_add.PerformClick()
                   Assert.Empty(Ui.Unexpected)
                   Assert.Equal({"(" & _LANGDATA("NAME0") & ")" & _LANGDATA("HASEXISTED")}, Ui.Messages)
                   ' ca_idx numbers the categories 1 to 3 in the order they were added. Fish gets
                   ' code 3 although no code was typed in this dialog.
                   Assert.Equal("1 Fruit 1;2 Meat 2;3 Fish 3", Ui.Sql("SELECT GROUP_CONCAT(ca_idx,' ',ca_name,' ',ca_id ORDER BY ca_sn SEPARATOR ';') FROM goods_cat_main"))
                   ' Each main category also gets a DEP sub-category whose c2_sn is minus its
                   ' ca_sn. For example, ca_sn 3 gets c2_sn -3.
                   Assert.Equal("-1 1 DEP;-2 2 DEP;-3 3 DEP", Ui.Sql("SELECT GROUP_CONCAT(c2_sn,' ',ca_sn,' ',c2_name ORDER BY ca_sn SEPARATOR ';') FROM goods_cat_2"))
                   ' Each main category also gets a hidden goods row (gs_show 0) named MONEYTODEP
                   ' in that placeholder. Here these rows get gs_id DEP_3, DEP_4 and DEP_5 for
                   ' ca_sn 1 to 3.
                   Assert.Equal("DEP_3 1 -1 MONEYTODEP 0;DEP_4 2 -2 MONEYTODEP 0;DEP_5 3 -3 MONEYTODEP 0", Ui.Sql("SELECT GROUP_CONCAT(gs_id,' ',ca_sn,' ',c2_sn,' ',gs_name,' ',gs_show ORDER BY ca_sn SEPARATOR ';') FROM goods WHERE ca_sn>0"))
                   ' The grid shows the three real categories.
                   Assert.Equal(3, App.Form_goods_cat_main.DataGridView_gcm.Rows.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub CategoriesInUseAreNotDeleted()
        Ui.Run(Sub()
                   OpenCategories()
                   AddMain("Fruit", "1")
                   AddMain("Meat", "2")
                   Dim cats = App.Form_goods_cat_main
                   ' Adds sub-category Apple, through Button_add2, under the main category
                   ' selected in the grid.
                   Ui.OnDialog(Of Form_gcs_mdi)(Sub(f)
                                                    f.TextBox_c2_name.Text = "Apple"
                                                    f.Button1_save.PerformClick()
                                                End Sub)
                   cats.Button_add2.PerformClick()
                   ' A goods row in Apple, inserted directly, puts both Apple and its main
                   ' category Fruit (ca_sn 1) in use.
                   Ui.Exec("INSERT INTO goods (gs_id, gs_name, ca_sn, c2_sn) SELECT '201010001', 'Fuji', 1, c2_sn FROM goods_cat_2 WHERE c2_name='Apple'")
                   ' Selects the row and opens its edit dialog through the grid's modify button,
                   ' then presses delete. A refused delete answers with Dialog1; an allowed one
                   ' asks for confirmation through Dialog2. After a refusal the form stays open
                   ' and is closed with Button2.
                   Dim delete = Sub(grid As DataGridView, row As Integer, refused As Boolean)
                                    grid.CurrentCell = grid.Rows(row).Cells(If(grid Is cats.DataGridView_gcm, "ca_name", "c2_name"))
                                    Dim press = Sub(f As Form, del As Button, cancel As Button)
                                                    If refused Then
                                                        Ui.OnDialog(Of Dialog1)(Sub(d) d.OK_Button.PerformClick())
                                                    Else
                                                        Ui.OnDialog(Of Dialog2)(Sub(d) d.OK_Button.PerformClick())
                                                    End If
                                                    del.PerformClick()
                                                    If f.Visible Then cancel.PerformClick()
                                                End Sub
                                    If grid Is cats.DataGridView_gcm Then
                                        Ui.OnDialog(Of Form_gcm_mdi)(Sub(f) press(f, f.Button_del, f.Button2))
                                        cats.Button_mdi.PerformClick()
                                    Else
                                        Ui.OnDialog(Of Form_gcs_mdi)(Sub(f) press(f, f.Button_del, f.Button2))
                                        cats.Button_mdi2.PerformClick()
                                    End If
                                End Sub
                   ' Apple holds goods and Fruit holds Apple, so both deletes are refused. Meat,
                   ' row 1, has only its own placeholder item and is deleted.
                   delete(cats.DataGridView_gcs, 0, True)
                   delete(cats.DataGridView_gcm, 0, True)
                   delete(cats.DataGridView_gcm, 1, False)
                   Assert.Equal("Fruit", Ui.Sql("SELECT GROUP_CONCAT(ca_name) FROM goods_cat_main"))
                   ' Deleting Meat also removed its placeholder MONEYTODEP goods row, which was
                   ' the only goods row with ca_sn 2.
                   Assert.Equal("0", Ui.Sql("SELECT count(*) FROM goods WHERE ca_sn=2"))
                   Assert.Empty(Ui.Unexpected)
               End Sub)
    End Sub

    <Fact>
    Public Sub PagingTheMainCategoriesShowsTheSubCategoriesOfThePagesFirst()
        Ui.Run(Sub()
                   Ui.Begin()
                   ' Creates 23 main categories, C1 to C23, from a MariaDB sequence table. Only C1
                   ' and C23 get a sub-category.
                   Ui.Exec("INSERT INTO goods_cat_main (ca_sn, ca_idx, ca_name, ca_id) SELECT seq, seq, concat('C', seq), seq FROM seq_1_to_23")
                   Ui.Exec("INSERT INTO goods_cat_2 (ca_sn, c2_idx, c2_name, c2_id) VALUES (1, 1, 'First', 1), (23, 1, 'Last', 1)")
                   Ui.Login("admin", "admin")
                   App.main_win.類別管理ToolStripMenuItem.PerformClick()
                   Dim cats = App.Form_goods_cat_main
                   ' The sub-category grid follows the first main category on the page, C1.
                   Assert.Equal("First", cats.DataGridView_gcs.Rows(0).Cells("c2_name").Value)
                   ' The next page begins with C23, and the sub-category grid switches to C23's
                   ' sub-category.
                   cats.Button_np.PerformClick()
                   Assert.Equal("C23", cats.DataGridView_gcm.Rows(0).Cells("ca_name").Value)
                   Assert.Equal("Last", cats.DataGridView_gcs.Rows(0).Cells("c2_name").Value)
               End Sub)
    End Sub

    ''' <summary>Fruit (code 3) with Apple (code 1) and Pear (code 2), and goods in Apple.</summary>
    Private Shared Sub OpenGoods()
        Ui.Begin()
        ' Drinks has code 1 and Fruit has code 3; both are used in the goods codes checked below.
        Ui.Exec("INSERT INTO goods_cat_main (ca_sn, ca_idx, ca_name, ca_id) VALUES (1, 1, 'Drinks', 1), (3, 3, 'Fruit', 3)")
        Ui.Exec("INSERT INTO goods_cat_2 (c2_sn, ca_sn, c2_idx, c2_name, c2_id) VALUES (1, 3, 1, 'Apple', 1), (2, 3, 2, 'Pear', 2), (3, 1, 1, 'Tea', 1)")
        ' Fuji's gs_id 201030007 is the highest code in Fruit/Apple, which the suggested code
        ' counts on from. Green tea has an empty barcode.
        Ui.Exec("INSERT INTO goods (gs_sn, gs_id, gs_bcode, gs_name, gs_price0, gs_stock, ca_sn, c2_sn) VALUES " &
                "(1, '201030007', '4710001', 'Fuji', 30, 30, 3, 1), (2, '201010001', '', 'Green tea', 25, 10, 1, 3)")
        ' The category lists are cached; the program reloads them so whenever categories change.
        SetGcmSel("", "", "init")
        ' Both category caches are refreshed after the direct inserts above, before any window
        ' reads them.
        SetGcs("", "", "", "init")
        Ui.Login("admin", "admin")
        App.main_win.商品管理ToolStripMenuItem.PerformClick()
    End Sub

    <Fact>
    Public Sub TheGoodsCodeIsSuggestedFromTheCategoriesAndTheRulesAreChecked()
        Ui.Run(Sub()
                   OpenGoods()
                   Ui.OnDialog(Of Form_goods_mdi)(Sub(f)
                                                      ' Choosing Fruit selects its first sub-category,
                                                      ' Apple, and suggests 201030008, one past Fuji's
                                                      ' 201030007.
                                                      f.ComboBox_gcm.SelectedIndex = f.ComboBox_gcm.Items.Cast(Of MyChkbItem)().ToList().FindIndex(Function(i) i.text = "Fruit")
                                                      Assert.Equal("Apple", f.ComboBox_gcs.Text)
                                                      Assert.Equal("201030008", f.TextBox_gs_id.Text)
                                                      ' Pear has no goods, so its first code, 202030001,
                                                      ' is suggested. After the leading 2 come the
                                                      ' sub-category code (02), the main code (03) and a
                                                      ' four-digit counter (0001).
                                                      f.ComboBox_gcs.SelectedIndex = 1
                                                      Assert.Equal("202030001", f.TextBox_gs_id.Text)
                                                      f.TextBox_gs_name.Text = "Nashi"
                                                      ' Label printing with no barcode makes this first
                                                      ' save fail with LABEL_PRINT_ERR1, and the form
                                                      ' stays open.
                                                      f.RadioButton_print_lb_1.Checked = True
                                                      f.Button1_save.PerformClick()
                                                      ' 201010001 is Green tea's code, so this save is
                                                      ' refused as a duplicate even with a barcode set.
                                                      f.TextBox_gs_id.Text = "201010001"
                                                      f.TextBox_gs_bcode.Text = "4710008"
                                                      f.Button1_save.PerformClick()
                                                      ' With its own free code restored, Nashi is saved
                                                      ' with the barcode typed above.
                                                      f.TextBox_gs_id.Text = "202030001"
                                                      f.Button1_save.PerformClick()
                                                  End Sub)
                   App.Form_goods.Button_add.PerformClick()
                   Assert.Equal({_LANGDATA("LABEL_PRINT_ERR1"), _LANGDATA("ID") & _LANGDATA("HASEXISTED")}, Ui.Messages)
                   ' Nashi is stored in Fruit (ca_sn 3) and Pear (c2_sn 2) with label option 1.
                   Assert.Equal("Nashi 4710008 3 2 1", Ui.Sql("SELECT concat(gs_name,' ',gs_bcode,' ',ca_sn,' ',c2_sn,' ',gs_print_lb) FROM goods WHERE gs_id='202030001'"))
               End Sub)
    End Sub

    <Fact>
    Public Sub TheGoodsListFiltersByCategoryAndKeyword()
        Ui.Run(Sub()
                   OpenGoods()
                   Dim list = App.Form_goods
                   ' Reads the gs_name column of the grid, in row order, as a comma-joined string.
                   Dim names = Function() String.Join(",", list.DataGridView_goods.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells("gs_name").Value))
                   Assert.Equal("Fuji,Green tea", names())
                   ' Choosing Fruit filters the list to Fuji.
                   list.ComboBox_gcm.SelectedIndex = list.ComboBox_gcm.Items.Cast(Of MyChkbItem)().ToList().FindIndex(Function(i) i.text = "Fruit")
                   Assert.Equal("Fuji", names())
                   ' Entry 2 of the sub-category combo is Pear, which has no goods, so the list is
                   ' empty.
                   list.ComboBox_gcs.SelectedIndex = 2
                   Assert.Equal("", names())
                   ' With main entry 0 and the keyword tea, the search shows only Green tea.
                   list.ComboBox_gcm.SelectedIndex = 0
                   list.TextBox_sch.Text = "tea"
                   list.ButtonSch.PerformClick()
                   Assert.Equal("Green tea", names())
                   ' Fruit again offers the sub-category chosen before.
                   list.ComboBox_gcm.SelectedIndex = list.ComboBox_gcm.Items.Cast(Of MyChkbItem)().ToList().FindIndex(Function(i) i.text = "Fruit")
                   ' Fruit again brings back Pear, the sub-category chosen before, not its first
                   ' one, Apple.
                   Assert.Equal("Pear", list.ComboBox_gcs.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub SoldGoodsAreNotDeleted()
        Ui.Run(Sub()
                   OpenGoods()
                   ' One sold line for Fuji (gs_sn 1) makes it undeletable. Row 0 (Fuji) is
                   ' refused through Dialog1, and row 1 (Green tea) is confirmed through Dialog2.
                   Ui.Exec("INSERT INTO goods_out_detail (om_no, gs_sn, od_amt) VALUES (1, 1, 1)")
                   Dim list = App.Form_goods
                   For Each row In {0, 1}
                       list.DataGridView_goods.CurrentCell = list.DataGridView_goods.Rows(row).Cells("gs_name")
                       Ui.OnDialog(Of Form_goods_mdi)(Sub(f)
                                                          If row = 0 Then
                                                              Ui.OnDialog(Of Dialog1)(Sub(d) d.OK_Button.PerformClick())
                                                          Else
                                                              Ui.OnDialog(Of Dialog2)(Sub(d) d.OK_Button.PerformClick())
                                                          End If
                                                          f.Button_del.PerformClick()
                                                          If f.Visible Then f.Button2.PerformClick()
                                                      End Sub)
                       list.Button_mdi.PerformClick()
                   Next
                   ' gs_sn>0 leaves out rows with gs_sn zero or below, such as placeholder goods.
                   ' Only the sold Fuji remains.
                   Assert.Equal("Fuji", Ui.Sql("SELECT GROUP_CONCAT(gs_name) FROM goods WHERE gs_sn>0"))
                   Assert.Empty(Ui.Unexpected)
               End Sub)
    End Sub

    <Fact>
    Public Sub AStockChangeIsAddedAndRecordedWithItsUser()
        Ui.Run(Sub()
                   OpenGoods()
                   Dim list = App.Form_goods
                   list.DataGridView_goods.CurrentCell = list.DataGridView_goods.Rows(0).Cells("gs_name")
                   ' Fuji's stock starts at 30. Adding +5 records old 30 and change 5; adding -7
                   ' records old 35 and change -7. The stock ends at 30 + 5 − 7 = 28, each change
                   ' by user SN 1, admin.
                   For Each change In {"5", "-7"}
                       Ui.OnDialog(Of Form_stock)(Sub(f)
                                                      f.TextBox1.Text = change
                                                      f.Button_s.PerformClick()
                                                  End Sub)
                       list.Button_STOCK.PerformClick()
                   Next
                   Assert.Equal("28", Ui.Sql("SELECT gs_stock FROM goods WHERE gs_sn=1"))
                   Assert.Equal("30 5 1;35 -7 1", Ui.Sql("SELECT GROUP_CONCAT(old_amt,' ',upd_amt,' ',upd_ur_sn ORDER BY old_amt SEPARATOR ';') FROM goods_stock WHERE gs_sn=1"))
                   ' The list shows the new stock without being reopened.
                   Assert.Equal("28", list.DataGridView_goods.Rows(0).Cells("gs_stock").Value.ToString())
               End Sub)
    End Sub
End Class
