''' <summary>
''' Builds a printable invoice from the current shop list and payment info, then prints it and
''' closes as soon as the form loads. Load turns each sale line into one or two display rows in
''' ListObj and adds net, tax and total rows. update_list lays out one page of those rows as label
''' pairs in Panel_list. The PrintPage handler draws Panel_center and, while pages remain, calls
''' update_list for the next page before the following PrintPage event. After a print is started,
''' PrintGo updates the invoice record for om_no through InvCPU.
''' </summary>
Public Class Form_PrintINV

#Region "變數定義"
    Public PcountInfo As New Dictionary(Of String, Object)
    Private WithEvents PrintText As New System.Drawing.Printing.PrintDocument

    ''' <summary>
    ''' Read once when the form is created and trimmed, so an all-blank setting counts as empty in
    ''' PrintGo.
    ''' </summary>
    Private INVOICE_PRINT_DRIVE = Trim(_MyConfig.get_config("INVOICE_PRINT_DRIVE", "cont1"))
    ''' <summary>
    ''' LH is the row height, LSpc the gap between rows and Ly the top offset of the first row, all
    ''' in pixels.
    ''' </summary>
    Private LH = 16
    Private LSpc = 3
    Private Ly = 1
    ''' <summary>
    ''' Keyed by row index from 0; each row holds NAME, MONEY and Align ("L" or "R"), and
    ''' update_list reads 12 of them per page.
    ''' </summary>
    Private ListObj As New Dictionary(Of Integer, Object)
    Public now_Total_Rec As Integer
    Public now_Total_Page As Integer
    Public now_Page As Integer
    ''' <summary>
    ''' Rows per page; it sets both the page count and the panel height.
    ''' </summary>
    Public list_PageRec = 12
    Private om_no

#End Region

#Region "程式設定處"
    Public Sub New(ByVal _om_no)
        InitializeComponent()
        om_no = _om_no
    End Sub
    Private Sub Form_PrintINV_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Unless this setting equals 1 the form closes at once, so nothing prints and the invoice
        ' record is not updated.
        If _MyConfig.get_config("INVOICE_PRINT_YN", "cont1") <> 1 Then
            Me.Close()
            Exit Sub
        End If
        Label_CompName.Text = _MyConfig.get_config("INVOICE_PRINT_TITLE", "")
        Label_CompAdd.Text = _MyConfig.get_config("INVOICE_PRINT_ADD", "")
        Label_CompTel.Text = _MyConfig.get_config("INVOICE_PRINT_TEL", "cont1")

        Button_set.Text = _LANGDATA.Item("PRINTSET")
        Button_preview.Text = _LANGDATA.Item("PRINTPREVIEW")
        Button_print.Text = _LANGDATA.Item("PRINTGO")
        Button4.Text = _LANGDATA.Item("CLOSE")


        Label_Date_Uno.Text = String.Format("{0:yy-MM-dd HH:mm}", DateTime.Now)
        Dim InvNo = Trim(_MyConfig.get_config("INVOICE_PRINT_InvNo", "cont1"))
        If InvNo <> "" Then
            Label_Date_Uno.Text &= "#" & InvNo
        End If

        '-----
        If PayMoneyInfo.Item("UNO").trim <> "" Then
            ' A blank customer number is replaced by spaces so the text after it keeps roughly the
            ' same position.
            Label1_CustName.Text = PayMoneyInfo.Item("UNO") & " "
        Else
            Label1_CustName.Text = "         "
        End If
        Dim in1 As New InvCPU
        ' Only the last three characters of the invoice number are shown.
        Label1_CustName.Text &= "D:" & Strings.Right(in1._INV_NO, 3)

        ' The machine-specific value is looked up under a key built from the MAC setting.
        Dim MacNo = "MAC_" & _MyConfig.get_config("MAC", "")
        Label1_CustName.Text &= " " & _MyConfig.get_config(MacNo, "cont1")

        '清空Label 的內容
        Label_NextPage.Text = ""
        Label_tax_pa.Text = ""
        Label_tax_money.Text = ""

        Dim I, item

        ListObj.Clear()
        Dim amt = 0
        Dim Sub_Y = 1
        Dim AmtSum = 0
        Dim Ptot_money = 0
        Dim RowNo = 0
        For I = 0 To _POS_SHOP_LIST.Count - 1
            item = _POS_SHOP_LIST(I)
            amt = item("AMT")

            Ptot_money += item("MONEY")
            AmtSum += amt
            '-----
            Dim tmp_list As New Dictionary(Of String, Object)
            ' A quantity of 1 gives one left-aligned row with the line total. Otherwise two rows
            ' are added: for quantity 3, unit price 50 and money 150, a right-aligned "AMT 3 X"
            ' row showing 50 with the unit label, then a name row showing "150 TX".
            If amt = 1 Then
                Sub_Y = 1
                tmp_list("NAME") = item("NAME")
                tmp_list("Align") = "L"
            Else
                Sub_Y = 2
                tmp_list("Align") = "R"
                tmp_list("NAME") = _LANGDATA.Item("AMT") & "  " & amt & "   X"
            End If
            If amt = 1 Then
                tmp_list("MONEY") = item("MONEY") & " TX"
            Else
                tmp_list("MONEY") = item("PRICE") & _LANGDATA.Item("PRICE1")
            End If
            ListObj(RowNo) = tmp_list
            RowNo += 1

            If Sub_Y = 2 Then
                tmp_list = New Dictionary(Of String, Object)
                tmp_list("Align") = "L"
                tmp_list("NAME") = item("NAME")
                tmp_list("MONEY") = item("MONEY") & " TX"
                ListObj(RowNo) = tmp_list
                RowNo += 1
            End If
        Next
        '   税金和总计   '//銷售額+營業稅.5%: the total holds the tax, so the tax is total - total / 1.05
        Dim tax = Math.Round(Ptot_money - Ptot_money / 1.05)
        Dim sdem = "      "
        Dim tmp_list1 As New Dictionary(Of String, Object)
        tmp_list1("Align") = "R"
        tmp_list1("NAME") = _LANGDATA.Item("AMT_SUM") & "   " & AmtSum & "        " & _LANGDATA.Item("AMOUNT1") & ":"
        ' Net is total minus tax: a total of 210 gives tax round(210 - 200) = 10 and net 200. The
        ' trailing spaces keep the right-aligned amounts away from the right edge.
        tmp_list1("MONEY") = Ptot_money - tax & sdem
        ListObj(RowNo) = tmp_list1
        RowNo += 1
        tmp_list1 = New Dictionary(Of String, Object)
        tmp_list1("Align") = "R"
        tmp_list1("NAME") = "5%  " & _LANGDATA.Item("TAX") & ":"
        tmp_list1("MONEY") = tax & sdem
        ListObj(RowNo) = tmp_list1
        RowNo += 1
        tmp_list1 = New Dictionary(Of String, Object)
        tmp_list1("Align") = "R"
        tmp_list1("NAME") = _LANGDATA.Item("COLLECTIONSS") & ":" '收款'
        tmp_list1("MONEY") = Ptot_money & sdem
        ' With an empty shop list only these three summary rows exist, all zero, on one page.
        ListObj(RowNo) = tmp_list1

        Call update_list(1)

        Label_Tmoney.Text = PayMoneyInfo.Item("paymoney")


        ' The list starts one row plus 18 pixels below the customer line.
        Panel_list.Location = New Point(0, Label1_CustName.Location.Y + LH + 18) '設定商品明細框線的起始高度.做為標題列
        ' 12 rows give 12*16 + 12*3 + 1 = 229 pixels, exactly one page of label rows.
        Panel_list.Height = (LH * list_PageRec + LSpc * list_PageRec + Ly)
        ' Load prints at once and then closes, so the buttons only matter if Load never reaches
        ' this point. The close waits until Show has returned: Mono disposes a minimized form
        ' closed inside its own Show, and Show then fails on it.
        PrintGo()
        Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
    End Sub
#End Region


#Region "列印TEXT Print Panel部分"
    Private Function update_list(ByVal page)
        Dim J
        '設定 該頁產生欄位的起始位置
        Dim x = Label_CompAdd.Location.X
        Dim y = Ly
        Dim ItemMax = list_PageRec - 1
        ' Names take the left 142 pixels, and amounts start one pixel past that and fill the rest
        ' of the panel width.
        Dim RightCut = 142 '左側會扣掉多少
        Dim tt_with = Panel_list.Width - RightCut 'MONEY 區塊的長度
        Dim MoneyX = x + RightCut + 1 '金額的開始位置 
        now_Total_Rec = ListObj.Count
        ' 14 rows give 14 / 12 = 1.17, rounded up to 2 pages.
        now_Total_Page = Math.Ceiling((now_Total_Rec / list_PageRec))
        Dim Ipg, off_set
        ' Page 1 or an out-of-range page falls back to page 1 with offset 0; page 2 starts at row
        ' 12.
        If Int(page) > 1 And page <= now_Total_Page Then
            Ipg = Int(page)
            off_set = (Ipg - 1) * list_PageRec
        Else
            Ipg = 1
            off_set = 0
        End If
        now_Page = Ipg

        Dim I = 0
        Dim K
        Dim o_off = 1

        ' Earlier labels are removed so each call shows exactly one page.
        Panel_list.Controls.Clear()

        ' All 12 slots get labels even past the end of the list; blank labels keep the layout
        ' fixed on the last page.
        For J = 0 To ItemMax
            K = off_set + J
            Dim label_XX As New Label
            label_XX.Width = RightCut
            label_XX.Name = "Label_GN" & J
            label_XX.Height = LH
            label_XX.Location = New Point(x, y)
            If K < ListObj.Count Then
                If ListObj(K)("Align") = "R" Then
                    label_XX.TextAlign = ContentAlignment.TopRight
                End If
                label_XX.Text = ListObj.Item(K)("NAME")

            Else
                label_XX.Text = ""
            End If

            Panel_list.Controls.Add(label_XX)
            '設定MONEY欄位的高度
            label_XX = New Label
            label_XX.Name = "Label_GP" & J
            label_XX.Height = LH
            label_XX.TextAlign = ContentAlignment.TopRight
            label_XX.Width = tt_with

            If K < ListObj.Count Then
                label_XX.Text = ListObj.Item(K)("MONEY")

            Else
                label_XX.Text = " "
            End If
            label_XX.Location = New Point(MoneyX, y)
            Panel_list.Controls.Add(label_XX)

            ' Each row moves down 19 pixels.
            y += LH + LSpc
        Next

        ' Every page except the last shows the continued-on-next-page marker.
        If page <> now_Total_Page Then
            Label_NextPage.Text = "--" & _LANGDATA.Item("NEXTPAGE2") & "--" ' 以下隔頁續印
        Else
            Label_NextPage.Text = ""
        End If
        Return ""
    End Function

    Private Sub PrintText_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintText.PrintPage
        ' Static, so the count carries across PrintPage calls and across print jobs until the last
        ' page resets it to 1.
        Static pagenumber = 1 '宣告分頁數

        Dim Ph, Pw As Integer '設定列印面積(紙張大小-邊界)
        Dim Pt, Pl As Integer '設定紙張邊界

        With PrintText.DefaultPageSettings
            Ph = .PaperSize.Height - .Margins.Top - .Margins.Bottom
            Pw = .PaperSize.Width - .Margins.Left - .Margins.Right
            Pt = .Margins.Top
            Pl = .Margins.Left
        End With

        '設定紙張為橫式時的長寬(預設為直式)
        If PrintText.DefaultPageSettings.Landscape Then
            Dim tmp As Integer = Ph
            Ph = Pw
            Pw = tmp
        End If

        ' The panel is drawn as it stands, so it must already hold this page's rows;
        ' update_list(1) in Load sets up the first page.
        PelratecUtil.MyDraw(Panel_center, e)

        '判斷是否還有下一頁
        If pagenumber >= now_Total_Page Then
            e.HasMorePages = False '無
            pagenumber = 1 '重設分頁數
        Else
            e.HasMorePages = True '有
            pagenumber = pagenumber + 1
            ' Fills the panel with the next page's rows before the framework raises PrintPage
            ' again.
            Call update_list(pagenumber)
        End If

    End Sub
#End Region

#Region "Buttom"
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    Private Sub Button_set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_set.Click
        Dim psdl As New PageSetupDialog
        With psdl
            .Document = PrintText
            .PageSettings = PrintText.DefaultPageSettings
        End With
        If psdl.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Only an OK result replaces the document's page settings.
            PrintText.DefaultPageSettings = psdl.PageSettings
        End If
    End Sub


    Private Sub Button_preview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_preview.Click
        Dim preview As New PrintPreviewDialog

        Try
            preview.Document = PrintText
            preview.ShowDialog()

            ' Rendering the preview leaves the panel on the last page, so page 1 is restored for a
            ' later print.
            Call update_list(1)

        Catch ex As Exception
            MessageBox.Show("有錯誤發生!無法預覽!")
        End Try
    End Sub


    Private Sub Button_print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_print.Click
        PrintGo()
        ' The form closes whether or not the print dialog was cancelled.
        Me.Close()
    End Sub

    Private Function PrintGo()
        Dim pdl As New PrintDialog

        Dim Chk_ok = 0
        pdl.Document = PrintText

        ' An empty printer setting, or a configured printer that is not installed, makes the user
        ' pick a printer. Otherwise the configured printer is used with no dialog.
        If INVOICE_PRINT_DRIVE = "" OrElse Not New ArrayList(Printing.PrinterSettings.InstalledPrinters).Contains(INVOICE_PRINT_DRIVE) Then
            If pdl.ShowDialog() = Windows.Forms.DialogResult.OK Then
                PrintText.Print()
                Chk_ok = 1
            End If
        Else
            ' Setting Document made this dialog's PrinterSettings the document's own, so the
            ' configured printer applies to the job without showing the dialog.
            pdl.PrinterSettings.PrinterName = INVOICE_PRINT_DRIVE
            PrintText.Print()
            Chk_ok = 1
        End If

        ' The invoice record is updated only after a print was started; cancelling the dialog
        ' leaves it unchanged.
        If Chk_ok = 1 Then
            Dim OM As New InvCPU
            OM.UpdateInv(om_no)
            OM.GetRank()
        End If
        Return ""
    End Function
#End Region

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call update_list(2)
    End Sub
End Class
