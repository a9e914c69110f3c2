''' <summary>
''' The sales, department and goods reports (menu ALLREPORT) over sales made for each test, with the
''' detail, the export through the Excel stand-in and the range delete.
''' </summary>
Public Class ReportTests
    ''' <summary>Drinks with tea and its open-price item; two sales today and one yesterday.</summary>
    Private Shared Sub Sales()
        ' Every test in this class calls this first, so each one starts from the same fresh
        ' database, and the rows below are the only sales the reports can see.
        Ui.Begin()
        Ui.Exec("INSERT INTO goods_cat_main (ca_sn, ca_idx, ca_name, ca_id) VALUES (1, 1, 'Drinks', 1), (2, 2, 'Snacks', 2)")
        ' Goods row -3 sits in category 1 (Drinks) with gs_show 0; it carries the open-price line
        ' of docket 1, which the reports name through MONEYTODEP.
        Ui.Exec("INSERT INTO goods (gs_sn, gs_id, gs_name, ca_sn, c2_sn, gs_show) VALUES (-3, 'DEP_3', 'MONEYTODEP', 1, -1, 0)")
        Ui.Exec("INSERT INTO goods (gs_sn, gs_id, gs_bcode, gs_name, gs_price0, ca_sn) VALUES (1, '201010001', '4710001', 'Tea', 25, 1), (2, '202010001', '4710002', 'Chips', 35, 2)")
        ' Dockets 1 and 2 are dated now and docket 3 one day earlier; their money, discount and
        ' collected amounts are 100/0/100, 35/5/30 and 25/0/25, and ct_sn -1 is the customer the
        ' list shows as DEFAULTCUST.
        Ui.Exec("INSERT INTO goods_out_main (om_no, om_bill_sn, om_date, ct_sn, om_money, om_Sdiscount, om_Smoney, om_ur_no, pos_print_rank) VALUES " &
                "(1, 'P1', now(), -1, 100, 0, 100, 1, 1), (2, 'P2', now(), -1, 35, 5, 30, 1, 2), (3, 'P0', now() - interval 1 day, -1, 25, 0, 25, 1, 1)")
        ' Lines per docket: 1 has Tea 2×25 and the open-price item 1×50, 2 has Chips 1×35, and 3
        ' has Tea 1×25; every per-category and per-goods sum asserted below comes from these four
        ' rows.
        Ui.Exec("INSERT INTO goods_out_detail (om_no, gs_sn, od_amt, od_price) VALUES (1, 1, 2, 25), (1, -3, 1, 50), (2, 2, 1, 35), (3, 1, 1, 25)")
        Ui.Login("admin", "admin")
    End Sub

    ''' <summary>
    ''' Joins the formatted text of one column over all rows, in grid order, with commas, so one
    ''' assertion checks both contents and order; an empty grid gives an empty string.
    ''' </summary>
    Private Shared Function Cells(ByVal grid As DataGridView, ByVal column As String) As String
        Return String.Join(",", grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(column).FormattedValue)))
    End Function

    <Fact>
    Public Sub TheSalesReportListsTheRangeWithTotalsAndDetails()
        Ui.Run(Sub()
                   Sales()
                   ' The report opens on today's range, so only P1 and P2 are listed and the
                   ' totals are 100+35=135, 0+5=5 and 100+30=130.
                   App.main_win.ToolStripMenuItem_SELLREPORT.PerformClick()
                   Dim report = App.Form_SELLREPORT
                   Assert.Equal("P1,P2", Cells(report.DataGridView_list, "om_bill_sn"))
                   Assert.Equal({"135", "5", "130"}, {report.Label_om_money.Text, report.Label_om_Sdiscount.Text, report.Label_om_Smoney.Text})
                   Assert.Equal(_LANGDATA("DEFAULTCUST"), report.DataGridView_list.Rows(0).Cells("ct_name").Value)
                   ' A full page's last row ends above the totals panel.
                   Dim grid = report.DataGridView_list
                   ' The grid's top plus one pixel, its header height and list_PageRec rows of
                   ' template height must end at or above the totals panel's top.
                   Assert.True(grid.Top + 1 + grid.ColumnHeadersHeight + report.list_PageRec * grid.RowTemplate.Height <= report.Panel_count.Top, "the totals cover the last row")
                   ' Moving the start back a day refreshes the list at once: P0 joins and money
                   ' becomes 135+25=160.
                   report.DateTimePicker_S.Value = Date.Today.AddDays(-1)
                   Assert.Equal("P1,P2,P0", Cells(report.DataGridView_list, "om_bill_sn"))
                   Assert.Equal("160", report.Label_om_money.Text)
                   ' Row 0 is docket P1, so the detail dialog must show its two lines and the
                   ' collected 100.
                   report.DataGridView_list.CurrentCell = report.DataGridView_list.Rows(0).Cells("om_bill_sn")
                   ' The handler is queued before the click because Button_mdi shows the dialog
                   ' modally, and PerformClick returns only after the dialog closes.
                   Ui.OnDialog(Of Form_SELLREPORT_mdi)(Sub(f)
                                                           ' Each line is the item's sub-items after the first,
                                                           ' joined by spaces: name, amount, price and
                                                           ' subtotal, e.g. Tea 2×25=50.
                                                           Dim lines = f.ListView_buy.Items.Cast(Of ListViewItem)().Select(Function(i) String.Join(" ", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Skip(1).Select(Function(s) s.Text)))
                                                           Assert.Equal({"Tea 2 25 50", _LANGDATA("MONEYTODEP") & " 1 50 50"}, lines)
                                                           Assert.Equal("100", f.Label_paymoney_val.Text)
                                                           f.Button2.PerformClick()
                                                       End Sub)
                   report.Button_mdi.PerformClick()
                   Assert.True(report.GroupBox_goods.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub TheSalesExportWritesTheListIntoTheChosenFile()
        ' A unique name in the temp folder, so a file left by another run cannot satisfy the wait
        ' for the file to exist.
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "seltavel-export-" & Guid.NewGuid().ToString("N") & ".xls")
        Ui.Run(Sub()
                   Sales()
                   App.main_win.ToolStripMenuItem_SELLREPORT.PerformClick()
                   ' The framework's save dialog, filled in as a user does.
                   Ui.OnDialog(Function(f) f.GetType().Name = "DialogForm",
                               Sub(f)
                                   ' The dialog's controls are nested, so all of them are
                                   ' collected depth-first; the editable combo box is taken as the
                                   ' file-name field, and the button whose text without its
                                   ' mnemonic ampersand is Save confirms it.
                                   Dim all = Descendants(f).ToList()
                                   all.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                                   all.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Save").PerformClick()
                               End Sub)
                   ' The export blocks on the modal save dialog, which is why that dialog's
                   ' handler was queued before this click.
                   App.Form_SELLREPORT.Button_export.PerformClick()
                   ' The file may appear after the click returns, so the UI is pumped for up to
                   ' the default five seconds until it exists.
                   Ui.WaitFor(Function() IO.File.Exists(file))
                   Assert.Empty(Ui.Unexpected)
               End Sub)
        ' Three lines: the header, then P1 and P2; P0 is absent because the export follows the
        ' list's range of today.
        Dim rows = IO.File.ReadAllLines(file)
        IO.File.Delete(file)
        Assert.Equal(3, rows.Length)
        ' Cells are tab-separated; the first five header cells are the localized titles for time,
        ' docket number, amount, discount and collected.
        Assert.Equal({_LANGDATA("TRADETIME"), _LANGDATA("DOCKETSN"), _LANGDATA("AMOUNT1"), _LANGDATA("DISCOUNT_INPUT"), _LANGDATA("COLLECTIONSS")}, rows(0).Split(ControlChars.Tab).Take(5))
        ' Skip(1) drops the trade-time cell, whose value follows the clock; the next four are
        ' docket, amount, discount and collected.
        Assert.Equal({"P1", "100", "0", "100"}, rows(1).Split(ControlChars.Tab).Skip(1).Take(4))
        Assert.Equal({"P2", "35", "5", "30"}, rows(2).Split(ControlChars.Tab).Skip(1).Take(4))
    End Sub

    ''' <summary>
    ''' Yields each child before that child's own children, recursing, so every nested control under
    ''' parent is visited exactly once.
    ''' </summary>
    Private Shared Iterator Function Descendants(ByVal parent As Control) As IEnumerable(Of Control)
        For Each c As Control In parent.Controls
            Yield c
            For Each d In Descendants(c)
                Yield d
            Next
        Next
    End Function

    <Fact>
    Public Sub ARangeDeleteRemovesTheDocketsOfTheRangeOnly()
        Ui.Run(Sub()
                   Sales()
                   App.main_win.ToolStripMenuItem_SELLREPORT.PerformClick()
                   ' Queued before the click because Button_dela asks for confirmation through a
                   ' modal Dialog2, answered here with OK.
                   Ui.OnDialog(Of Dialog2)(Sub(d) d.OK_Button.PerformClick())
                   App.Form_SELLREPORT.Button_dela.PerformClick()
                   ' Only today's range is deleted: P1 and P2 go with their detail lines, leaving
                   ' docket P0 and the single detail row of docket 3.
                   Assert.Equal("P0", Ui.Sql("SELECT GROUP_CONCAT(om_bill_sn) FROM goods_out_main"))
                   Assert.Equal("3", Ui.Sql("SELECT GROUP_CONCAT(om_no) FROM goods_out_detail"))
                   Assert.Equal(0, App.Form_SELLREPORT.DataGridView_list.Rows.Count)
                   ' The only message box shown is the completion notice, which Ui read and
                   ' answered.
                   Assert.Equal({_LANGDATA("COMPLETE")}, Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub TheDepartmentReportSumsByMainCategoryOnceFiltersAndDeletesARangeAndEmptiesItsTableOnClose()
        Ui.Run(Sub()
                   Sales()
                   App.main_win.DEPREORTToolStripMenuItem.PerformClick()
                   Dim report = App.Form_DEPREORT
                   ' Rows are main categories, and this report's opening range takes in
                   ' yesterday's sale too: Drinks 2+1+1=4 (Tea today, the open-price item, Tea
                   ' yesterday) worth 50+50+25=125, and Snacks 1 worth 35.
                   Assert.Equal("Drinks,Snacks", Cells(report.DataGridView_list, "quy_name"))
                   Assert.Equal("4,1", Cells(report.DataGridView_list, "quy_amt"))
                   Assert.Equal("125,35", Cells(report.DataGridView_list, "quy_money"))
                   ' Load again, as Mono does when a child's parent is set in its own Load.
                   GetType(Form).GetMethod("OnLoad", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(report, {EventArgs.Empty})
                   ' After the second Load, the temp table must hold 3 rows and not a doubled set.
                   Assert.Equal("3", Ui.Sql("SELECT count(*) FROM temp_depreort"))
                   ' A range of dates (yesterday) with its totals, then DEL_AREA over it.
                   report.DateTimePicker_S.Value = Date.Today.AddDays(-1)
                   report.DateTimePicker_E.Value = Date.Today.AddDays(-1)
                   ' Yesterday to yesterday leaves only docket 3: Drinks, one Tea, 25.
                   Assert.Equal("Drinks 1 25", Cells(report.DataGridView_list, "quy_name") & " " & Cells(report.DataGridView_list, "quy_amt") & " " & Cells(report.DataGridView_list, "quy_money"))
                   ' This call fills the totals panel from PcountInfo; the collected label then
                   ' shows docket 3's 25.
                   report.SetPanel_count(report.PcountInfo)
                   Assert.Equal("25", report.Label_om_Smoney.Text)
                   Ui.OnDialog(Of Dialog2)(Sub(d) d.OK_Button.PerformClick())
                   ' Confirms and deletes the chosen range, yesterday only, after which the list
                   ' for that range is empty.
                   report.Button_dela.PerformClick()
                   Assert.Equal(0, report.DataGridView_list.Rows.Count)
                   ' Widening the end to today brings back only today's sales: Drinks 2+1=3 and
                   ' Snacks 1.
                   report.DateTimePicker_E.Value = Date.Today
                   Assert.Equal("3,1", Cells(report.DataGridView_list, "quy_amt"))
                   ' Closing the form must leave temp_depreort empty.
                   report.Close()
                   Assert.Equal("0", Ui.Sql("SELECT count(*) FROM temp_depreort"))
               End Sub)
    End Sub

    <Fact>
    Public Sub TheGoodsReportNamesOpenPriceSalesByCategoryAndDeletesItsRange()
        Ui.Run(Sub()
                   Sales()
                   App.main_win.DETAILREORTToolStripMenuItem.PerformClick()
                   Dim report = App.Form_DETAIL_REORT
                   ' The open-price item is named after its category joined to MONEYTODEP; Tea's 3
                   ' covers both days (2+1), and money is 50+75+35=160.
                   Assert.Equal("Drinks-" & _LANGDATA("MONEYTODEP") & ",Tea,Chips", Cells(report.DataGridView_list, "quy_name"))
                   Assert.Equal("1,3,1", Cells(report.DataGridView_list, "quy_amt"))
                   report.SetPanel_count(report.PcountInfo)
                   Assert.Equal("160", report.Label_om_money.Text)
                   ' DEL_AREA over the range it names, today, leaves yesterday's row.
                   Ui.OnDialog(Of Dialog2)(Sub(d)
                                               ' The confirmation text must begin with today's date
                                               ' as both ends of the bracketed range.
                                               Assert.StartsWith(Format(Date.Today, "[yyyy/MM/dd~yyyy/MM/dd]"), d.Label_msg.Text)
                                               d.OK_Button.PerformClick()
                                           End Sub)
                   report.Button_dela.PerformClick()
                   ' After the delete, the list over today is empty; moving the start to yesterday
                   ' shows yesterday's Tea 1 still there.
                   Assert.Equal(0, report.DataGridView_list.Rows.Count)
                   report.DateTimePicker_S.Value = Date.Today.AddDays(-1)
                   Assert.Equal("Tea 1", Cells(report.DataGridView_list, "quy_name") & " " & Cells(report.DataGridView_list, "quy_amt"))
                   ' goods_out_detail still holds all four rows inserted by Sales.
                   Assert.Equal("4", Ui.Sql("SELECT count(*) FROM goods_out_detail"))
               End Sub)
    End Sub
End Class
