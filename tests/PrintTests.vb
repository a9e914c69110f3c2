''' <summary>
''' The invoice (Form_PrintINV, InvCPU) and the labels (_MYLABLE_PRINT through the TSC driver's
''' stand-in, which writes into a file named after the printer), on the CUPS PDF queues INVOICE and
''' LABEL that test.sh makes.
''' </summary>
Imports System.Drawing

Public Class PrintTests
    Private Shared Sub Config(ByVal id As String, ByVal value As String)
        Ui.Exec("REPLACE INTO myconfig (id, cont1) VALUES (@p0, @p1)", id, value)
    End Sub

    ''' <summary>
    ''' Returns an empty string when no label output file exists, so a test that expects nothing
    ''' printed can compare against "" instead of failing on a missing file.
    ''' </summary>
    Private Shared Function LabelFile() As String
        Return If(IO.File.Exists("LABEL"), IO.File.ReadAllText("LABEL"), "")
    End Function

    ''' <summary>
    ''' Counts the PDFs in $HOME/PDF, or returns zero if that directory is absent. The tests compare
    ''' this count before and after printing because file names are not known in advance.
    ''' </summary>
    Private Shared Function Pdfs() As Integer
        Dim dir = IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
        Return If(IO.Directory.Exists(dir), IO.Directory.GetFiles(dir, "*.pdf").Length, 0)
    End Function

    <Fact>
    Public Sub ACheckoutPrintsTheInvoiceAndTheLabelsOfLabelledGoods()
        Ui.Run(Sub()
                   Ui.Begin()
                   Ui.Login("admin", "admin")
                   Ui.Exec("INSERT INTO goods_cat_main (ca_sn, ca_idx, ca_name, ca_id) VALUES (1, 1, 'Drinks', 1)")
                   ' Only 201 has a barcode and gs_print_lb set to 1. Water has neither, so the
                   ' label assertions below expect Green tea on the label and no Water.
                   Ui.Exec("INSERT INTO goods (gs_id, gs_bcode, gs_name, gs_price0, ca_sn, gs_print_lb) VALUES ('201', '4710001', @p0, 25, 1, 1), ('202', '', 'Water', 10, 1, 0)", "Green tea")
                   ' Each entry is split on ':' and only the first two pieces are used, so a value
                   ' must not contain a colon. Each test reloads with reget_config after writing
                   ' settings.
                   For Each c In {"INVOICE_PRINT_YN:1", "INVOICE_PRINT_DRIVE:INVOICE", "INVOICE_SN:AB00000247", "LABEL_PRINT_YN:1", "LABEL_PRINT_DRIVE:LABEL", "LABEL_PRINT_TITLE:MyShop"}
                       Config(c.Split(":"c)(0), c.Split(":"c)(1))
                   Next
                   _MyConfig.reget_config("", "")
                   ' Removes any label file left by an earlier run, so the label assertions only
                   ' see output from this checkout.
                   IO.File.Delete("LABEL")
                   Dim before = Pdfs()
                   ' The POS handler is registered before the POS menu item is clicked below,
                   ' which is the click that opens the form. Everything inside runs while that
                   ' form is up.
                   Ui.OnDialog(Of Form_pos)(Sub(pos)
                                                For Each code In {"201", "202"}
                                                    pos.TextBox_input.Text = code
                                                    ' ChrW(13) is Enter, so each code is submitted
                                                    ' through the form's own key handler, as if it had
                                                    ' been typed.
                                                    pos.Form_pos_KeyPress(pos.TextBox_input, New KeyPressEventArgs(ChrW(13)))
                                                Next
                                                ' The checkout handler is registered first, so the
                                                ' save click runs when the checkout form appears
                                                ' during the MONEYCHECKOUT step below.
                                                Ui.OnDialog(Of Form_checkout)(Sub(f) f.Button_save.PerformClick())
                                                pos.setShoping("MONEYCHECKOUT", "")
                                                pos.Close()
                                            End Sub)
                   App.main_win.ToolStripMenuItem_POS.PerformClick()
                   ' The invoice print record must carry order 1, the configured serial AB00000247
                   ' and user 1.
                   Assert.Equal("1 AB00000247 1", Ui.Sql("SELECT concat(om_no,' ',om_invoice_sn,' ',ur_no) FROM inv_print"))
                   Assert.Equal("AB00000247", Ui.Sql("SELECT om_invoice_sn FROM goods_out_main"))
                   ' After one invoice, the stored serial moves on by one: AB00000247 becomes
                   ' AB00000248.
                   Assert.Equal("AB00000248", Ui.Sql("SELECT cont1 FROM myconfig WHERE id='INVOICE_SN'"))
                   Dim label = LabelFile()
                   Assert.Contains("""MyShop""", label)
                   ' The label text holds quoted fields. The price 25 appears as "$25", and there
                   ' is no BARCODE line even though Green tea has a barcode.
                   Assert.Contains("""$25""", label)
                   Assert.Contains("""Green tea""", label)
                   Assert.DoesNotContain("Water", label)
                   Assert.DoesNotContain("BARCODE", label)
                   ' The PDF queue writes its file apart from this thread, so the count is polled
                   ' with a limit of 30. The assertion that follows fails the test if the count
                   ' never rose.
                   Ui.WaitFor(Function() Pdfs() > before, 30)
                   Assert.True(Pdfs() > before, "no receipt PDF")
               End Sub)
    End Sub

    <Fact>
    Public Sub AnUninstalledInvoicePrinterIsChosenInTheDialogAndTheTaxIsTheTotalsShare()
        Ui.Run(Sub()
                   Ui.Begin()
                   Ui.Login("admin", "admin")
                   Ui.Exec("INSERT INTO goods (gs_id, gs_name, gs_price0, ca_sn) VALUES ('201', 'Kettle', 1050, 1)")
                   ' The invoice drive is set to GONE, a name that no CUPS queue created for the
                   ' tests uses.
                   For Each c In {"INVOICE_PRINT_YN:1", "INVOICE_PRINT_DRIVE:GONE", "INVOICE_SN:AB00000001"}
                       Config(c.Split(":"c)(0), c.Split(":"c)(1))
                   Next
                   _MyConfig.reget_config("", "")
                   Dim before = Pdfs()
                   Dim money As String() = Nothing
                   Ui.OnDialog(Of Form_pos)(Sub(pos)
                                                pos.TextBox_input.Text = "201"
                                                pos.Form_pos_KeyPress(pos.TextBox_input, New KeyPressEventArgs(ChrW(13)))
                                                Ui.OnDialog(Of Form_checkout)(Sub(f) f.Button_save.PerformClick())
                                                ' This handler matches the dialog by its type name.
                                                ' While the invoice form is still open, it reads the
                                                ' trimmed texts of every Label_GP label on the
                                                ' invoice panel, then accepts the dialog.
                                                Ui.OnDialog(Function(d) d.GetType().Name = "DialogForm",
                                                            Sub(d)
                                                                Dim inv = Application.OpenForms.OfType(Of Form_PrintINV)().First()
                                                                ' The texts are captured inside the handler because
                                                                ' the invoice form and its labels are gone once the
                                                                ' checkout finishes.
                                                                money = inv.Panel_list.Controls.OfType(Of Label)().Where(Function(l) l.Name.StartsWith("Label_GP")).Select(Function(l) l.Text.Trim()).ToArray()
                                                                d.AcceptButton.PerformClick()
                                                            End Sub)
                                                pos.setShoping("MONEYCHECKOUT", "")
                                                pos.Close()
                                            End Sub)
                   App.main_win.ToolStripMenuItem_POS.PerformClick()
                   ' Sales 1000 and 5% tax 50 of the 1050 paid.
                   Assert.Equal({"1000", "50", "1050"}, money.Skip(1).Take(3))
                   ' Order 1 gets serial AB00000001 even though the configured drive was not a
                   ' real printer.
                   Assert.Equal("1 AB00000001", Ui.Sql("SELECT concat(om_no,' ',om_invoice_sn) FROM inv_print"))
                   Ui.WaitFor(Function() Pdfs() > before, 30)
                   Assert.True(Pdfs() > before, "no receipt PDF")
               End Sub)
    End Sub

    <Fact>
    Public Sub InvoiceNumbersAdvanceAndWarnNearTheEndOfARoll()
        Ui.Run(Sub()
                   Ui.Begin()
                   Config("INVOICE_SN", "TE00000009")
                   _MyConfig.reget_config("", "")
                   Dim inv As New InvCPU
                   ' GetNewSn keeps the prefix and the zero-padded width and adds one: TE00000009
                   ' gives TE00000010.
                   Assert.Equal("TE00000010", inv.GetNewSn())
                   ' For TE00000243, GetRank returns 244 and adds no message.
                   Assert.Equal(244, inv.GetRank("TE00000243"))
                   Assert.Empty(Ui.Messages)
                   ' For TE00000247 it returns 248. For TE00000250 it returns 1. Across these
                   ' calls exactly one message is added, with the count 2 between the two language
                   ' strings.
                   Assert.Equal(248, inv.GetRank("TE00000247"))
                   Assert.Equal(1, inv.GetRank("TE00000250"))
                   Assert.Equal({_LANGDATA("INV_MSG2_1") & " 2 " & _LANGDATA("INV_MSG2_2")}, Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub BarcodeLabelsPrintForTheCheckedGoodsOnlyWithLabelPrintingOn()
        Ui.Run(Sub()
                   Ui.Begin()
                   Ui.Login("admin", "admin")
                   ' Water has an empty barcode. The selection dialog below expects two items, so
                   ' it lists only Tea and Cola, in this order.
                   Ui.Exec("INSERT INTO goods (gs_id, gs_bcode, gs_name, gs_price0, ca_sn) VALUES ('201', '4710001', 'Tea', 25, 1), ('202', '4710002', 'Cola', 30, 1), ('203', '', 'Water', 10, 1)")
                   IO.File.Delete("LABEL")
                   App.main_win.商品管理ToolStripMenuItem.PerformClick()
                   ' The handler checks item 1 (Cola), prints and presses Button_c. Button_pnt on
                   ' the goods form then opens the dialog the handler was registered for. The
                   ' check argument is not read.
                   Dim pick = Sub(check As Boolean)
                                  Ui.OnDialog(Of Form_print_select)(Sub(f)
                                                                        Assert.Equal(2, f.CheckedListBox_goods.Items.Count)
                                                                        f.CheckedListBox_goods.SetItemChecked(1, True)
                                                                        f.Button_print.PerformClick()
                                                                        f.Button_c.PerformClick()
                                                                    End Sub)
                                  App.Form_goods.Button_pnt.PerformClick()
                              End Sub
                   ' Label printing has not been switched on yet. The expected result is no label
                   ' file and a single label-print error message.
                   pick(True)
                   Assert.Equal("", LabelFile())
                   Assert.Equal({_LANGDATA("LABEL_PRINT") & " " & _LANGDATA("ERROR")}, Ui.Messages)
                   Config("LABEL_PRINT_YN", "1")
                   Config("LABEL_PRINT_DRIVE", "LABEL")
                   Config("LABEL_PRINT_TITLE", "MyShop")
                   _MyConfig.reget_config("", "")
                   ' With the label settings on, only the checked good is printed: Cola's barcode
                   ' 4710002 and name appear, and Tea does not.
                   pick(True)
                   Dim label = LabelFile()
                   Assert.Contains("BARCODE 10,55,""39"",96,1,0,2,4,""4710002""", label)
                   Assert.Contains("""Cola""", label)
                   Assert.DoesNotContain("Tea", label)
               End Sub)
    End Sub

    <Fact>
    Public Sub ThePrintedSalesReportCarriesItsRows()
        Ui.Run(Sub()
                   Ui.Begin()
                   ' Two pages: 39 rows, then 2.
                   Ui.Exec("INSERT INTO goods_out_main (om_no, om_bill_sn, om_date, ct_sn, om_money, om_Smoney, om_ur_no) SELECT seq, concat('P', seq), now(), -1, 100, 100, 1 FROM seq_1_to_41")
                   Ui.Login("admin", "admin")
                   App.main_win.ToolStripMenuItem_SELLREPORT.PerformClick()
                   ' These counters are filled inside the dialog handler and checked only after
                   ' the dialog has closed.
                   Dim dark = 0, firstRow = 0, lastRow = 0
                   Ui.OnDialog(Of Form_SELLREPORT_PRINT)(Sub(f)
                                                             Dim panel = f.Panel_center
                                                             ' The bitmap reaches 10 pixels past the panel's
                                                             ' right and bottom edges. MyDraw renders the panel
                                                             ' into it through a PrintPageEventArgs, the same way
                                                             ' a printed page is drawn.
                                                             Using page As New Bitmap(panel.Right + 10, panel.Bottom + 10)
                                                                 Using g = Graphics.FromImage(page)
                                                                     g.Clear(Color.White)
                                                                     PelratecUtil.MyDraw(panel, New Printing.PrintPageEventArgs(g, Rectangle.Empty, Rectangle.Empty, New Printing.PageSettings()))
                                                                 End Using
                                                                 ' Dark pixels of count rows from row first, as far as the page shows them inside the grid.
                                                                 Dim grid = f.DataGridView_list
                                                                 ' Counts dark pixels across the grid's full width
                                                                 ' for count rows, starting at row first. Rows are
                                                                 ' found below the grid top, one pixel and the column
                                                                 ' header. For example, ink(0, 3) scans from the
                                                                 ' first row's top through three RowTemplate heights.
                                                                 Dim ink = Function(first As Integer, count As Integer) As Integer
                                                                               Dim n = 0
                                                                               Dim top = panel.Top + grid.Top + 1 + grid.ColumnHeadersHeight + first * grid.RowTemplate.Height
                                                                               For x = panel.Left + grid.Left To panel.Left + grid.Right - 1
                                                                                   ' The scan is clipped at the grid's bottom edge, so
                                                                                   ' a row drawn below the visible grid adds nothing.
                                                                                   For y = top To Math.Min(top + count * grid.RowTemplate.Height, panel.Top + grid.Bottom - 1) - 1
                                                                                       ' Only pixels with brightness under 0.3 count as
                                                                                       ' ink, so white background and light grid lines are
                                                                                       ' left out.
                                                                                       If page.GetPixel(x, y).GetBrightness() < 0.3 Then n += 1
                                                                                   Next
                                                                               Next
                                                                               Return n
                                                                           End Function
                                                                 dark = ink(0, 3)
                                                                 firstRow = ink(0, 1)
                                                                 ' If the grid's last row were cut off, it would show
                                                                 ' much less ink than the first. The assertion below
                                                                 ' requires it to have more than half as much.
                                                                 lastRow = ink(grid.Rows.Count - 1, 1)
                                                             End Using
                                                             ' PRINT after a preview, OK in the print dialog.
                                                             Ui.OnDialog(Of PrintPreviewDialog)(Sub(p)
                                                                                                    ' Shown long enough to draw its pages; its own print starts on page 1.
                                                                                                    Ui.WaitFor(Function() False, 1)
                                                                                                    ' After previewing, the grid must still show the
                                                                                                    ' first page, row P1.
                                                                                                    Assert.Equal("P1", f.DataGridView_list.Rows(0).Cells("om_bill_sn").Value)
                                                                                                    p.Close()
                                                                                                End Sub)
                                                             f.Button_preview.PerformClick()
                                                             ' The dialog is accepted when it appears during the
                                                             ' print click on the next line, so that printing
                                                             ' goes ahead.
                                                             Ui.OnDialog(Function(d) d.GetType().Name = "DialogForm", Sub(d) d.AcceptButton.PerformClick())
                                                             f.Button_print.PerformClick()
                                                             f.Button4.PerformClick()
                                                         End Sub)
                   Dim before = Pdfs()
                   ' This click opens the report print form whose handler was registered above.
                   ' The counters are asserted only after it returns.
                   App.Form_SELLREPORT.Button_print.PerformClick()
                   Assert.True(dark > 100, "the grid is not on the page")
                   Assert.True(lastRow * 2 > firstRow, "the page's last row is cut off")
                   Ui.WaitFor(Function() Pdfs() > before, 30)
                   Assert.True(Pdfs() > before, "no report PDF")
               End Sub)
    End Sub
End Class
