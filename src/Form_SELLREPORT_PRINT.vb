' Shows one page of the sales report in a grid and prints the report by drawing the on-screen
' panels once per printed page. The filter, the header texts and the grid and total-label helpers
' all come from Form_SELLREPORT. update_list counts the matching rows, works out the page count
' and binds one page of rows to DataGridView_list. The PrintPage handler draws the panels as they
' currently look, then loads the next page before the next PrintPage call. The setup, preview and
' print buttons all share one PrintDocument, so page settings chosen once apply to both preview
' and print.
Option Explicit On     '跳出錯誤訊息
Public Class Form_SELLREPORT_PRINT
    ''' <summary>
    ''' Maps L1 to L4 to the total labels under the grid, plus a StartX of 201.
    ''' Form_SELLREPORT.SetPanel_count receives it after every page load.
    ''' </summary>
    Public PcountInfo As New Dictionary(Of String, Object)
    Public now_tab As String = "goods_out_main"
    Public now_Adapter As Object
    Public now_Total_Rec As Integer
    Public now_Total_Page As Integer
    Public now_Page As Integer
    ''' <summary>
    ''' Copied from Form_SELLREPORT when this form is created. It is pasted right after the join's
    ''' ON condition, so it must be empty or carry its own leading keyword.
    ''' </summary>
    Public now_Where As String = Form_SELLREPORT.now_Where
    Public mdi_mode As String = ""
    ' As many 24-px rows as the 967-px grid shows under its header, so each printed page holds
    ' them all.
    Public list_PageRec = 39
    Public NOW_ca_name = ""
    Public CaSn
    Public C2Sn
    ''' <summary>
    ''' Appended straight after now_Where with no separator, so it needs its own leading space and
    ''' connective.
    ''' </summary>
    Public MySubWhere = Form_SELLREPORT.MySubWhere

    ''' <summary>
    ''' WithEvents wires PrintText_PrintPage. The setup dialog, preview and print all use this one
    ''' document.
    ''' </summary>
    Dim WithEvents PrintText As New Printing.PrintDocument
    Private Sub Form_SELLREPORT_PRINT_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim DGVHeaderInfo = Form_SELLREPORT.DGVHeaderInfo
        Me.Location = New Point(0, 0)
        Me.Width = 800
        Me.Height = 700
        '底下計算欄位 .. ------------------------------------
        PcountInfo("L1") = Label_om_money
        PcountInfo("L2") = Label_om_Odiscount
        PcountInfo("L3") = Label_om_Sdiscount
        PcountInfo("L4") = Label_om_Smoney
        PcountInfo("StartX") = 201
        Dim MiddleRight = DataGridViewContentAlignment.MiddleRight
        Panel_center.Width = 600
        Panel_center.Height = 1000
        ' Centres the panel on the form: (800 - 600) / 2 = 100 px from the left.
        Dim Panel_top_x As Integer = CInt((Me.Size.Width - Panel_center.Width) / 2)
        Panel_center.Location = New Point(Panel_top_x, Panel_center.Location.Y)
        DataGridView_list.Width = Panel_center.Width - 6
        ' The grid takes the panel height minus the totals panel and a 4 px margin. Panel_count is
        ' then placed 3 px below the grid.
        DataGridView_list.Height = Me.Panel_center.Height - Me.Panel_count.Height - 4
        Panel_count.Width = DataGridView_list.Width
        Panel_count.Location = New Point(Panel_count.Location.X, CInt(Me.DataGridView_list.Height) + 3)

        Label_title.Text = _LANGDATA("SELLREPORT")
        ' Loads page 1 before any column setup. Columns such as om_no and ct_name come from the
        ' bound table (a.* plus ct_name), so they exist only after binding.
        update_list(1)
        DataGridView_list.RowHeadersVisible = False
        DataGridView_list.Columns.Item("om_no").Visible = False
        DataGridView_list.Columns.Item("ct_sn").Visible = False
        DataGridView_list.Columns.Item("om_tax").Visible = False
        DataGridView_list.Columns.Item("om_close").Visible = False
        DataGridView_list.Columns.Item("om_invoice_sn").Visible = False
        DataGridView_list.Columns.Item("om_uno").Visible = False
        DataGridView_list.Columns.Item("om_close_date").Visible = False
        DataGridView_list.Columns.Item("om_ur_no").Visible = False
        ' DisplayIndex sets the on-screen order regardless of the column order returned by the
        ' query.
        DataGridView_list.Columns.Item("om_date").DisplayIndex = 1
        DataGridView_list.Columns.Item("om_date").Width = 108
        DataGridView_list.Columns.Item("om_date").HeaderText = DGVHeaderInfo("om_date")
        ' The configured date format is followed by a 24-hour time, so each row shows date and
        ' time together.
        DataGridView_list.Columns.Item("om_date").DefaultCellStyle.Format = _MyConfig.get_config("DateFormat", "") & " HH:mm:ss"
        DataGridView_list.Columns.Item("om_bill_sn").DisplayIndex = 2
        DataGridView_list.Columns.Item("om_bill_sn").Width = 92
        DataGridView_list.Columns.Item("om_bill_sn").HeaderText = DGVHeaderInfo("om_bill_sn")
        DataGridView_list.Columns.Item("om_money").DisplayIndex = 4
        DataGridView_list.Columns.Item("om_money").Width = 60
        DataGridView_list.Columns.Item("om_money").HeaderText = DGVHeaderInfo("om_money")
        DataGridView_list.Columns.Item("om_money").HeaderCell.Style.Alignment = MiddleRight
        DataGridView_list.Columns.Item("om_money").DefaultCellStyle.Alignment = MiddleRight

        '-----------------------------------------------------
        DataGridView_list.Columns.Item("om_Odiscount").DisplayIndex = 5
        DataGridView_list.Columns.Item("om_Odiscount").Width = 60
        DataGridView_list.Columns.Item("om_Odiscount").HeaderText = _LANGDATA("SHOPING_DISCOUNT")
        DataGridView_list.Columns.Item("om_Odiscount").HeaderCell.Style.Alignment = MiddleRight
        DataGridView_list.Columns.Item("om_Odiscount").DefaultCellStyle.Alignment = MiddleRight
        '-----------------------------------------------------
        DataGridView_list.Columns.Item("om_Sdiscount").DisplayIndex = 6
        DataGridView_list.Columns.Item("om_Sdiscount").Width = 60
        DataGridView_list.Columns.Item("om_Sdiscount").HeaderText = DGVHeaderInfo("om_Sdiscount")
        DataGridView_list.Columns.Item("om_Sdiscount").HeaderCell.Style.Alignment = MiddleRight
        DataGridView_list.Columns.Item("om_Sdiscount").DefaultCellStyle.Alignment = MiddleRight


        DataGridView_list.Columns.Item("om_Smoney").DisplayIndex = 10
        DataGridView_list.Columns.Item("om_Smoney").Width = 60
        DataGridView_list.Columns.Item("om_Smoney").HeaderText = DGVHeaderInfo("om_Smoney")
        DataGridView_list.Columns.Item("om_Smoney").HeaderCell.Style.Alignment = MiddleRight
        DataGridView_list.Columns.Item("om_Smoney").DefaultCellStyle.Alignment = MiddleRight


        ' The quoted P is a literal and the number is padded to four digits, so 12 is shown as
        ' P0012.
        DataGridView_list.Columns.Item("pos_print_rank").DefaultCellStyle.Format = "'P'0000"
        DataGridView_list.Columns.Item("pos_print_rank").Width = 60
        DataGridView_list.Columns.Item("pos_print_rank").HeaderText = DGVHeaderInfo("pos_print_rank")

        DataGridView_list.Columns.Item("ct_name").HeaderText = DGVHeaderInfo("ct_name")

        PelratecUtil.MyCloseDataGridViewSort(Me.DataGridView_list, "")
        DataGridView_list.EnableHeadersVisualStyles = False
        DataGridView_list.ReadOnly = True
        DataGridView_list.ColumnHeadersDefaultCellStyle.BackColor = Color.White


        Button_set.Text = _LANGDATA("PRINTSET")
        Button_preview.Text = _LANGDATA("PRINTPREVIEW")
        Button_print.Text = _LANGDATA("PRINTGO")
        Button4.Text = _LANGDATA("CLOSE")
    End Sub

    ''' <summary>
    ''' Recomputes the total row and page counts on every call, binds the requested page and always
    ''' returns True. The page argument is untyped and is passed through Int.
    ''' </summary>
    Public Function update_list(ByVal page) As Object
        Dim L_start As Object, L_end As Integer
        Dim my_page_Records = list_PageRec
        Dim DataSet1 As New DataSet
        Dim Sql = ""
        Dim My_all_where
        If MySubWhere = "" Then
            My_all_where = now_Where
        Else
            My_all_where = now_Where & MySubWhere
        End If

        Sql = "SELECT count(*) FROM " & now_tab & " as a LEFT JOIN  cust as b ON a.ct_sn=b.ct_sn " & My_all_where
        '最大頁數
        now_Total_Rec = objMysql.query_mysql(Sql, "one", MsgBoxResult.No)
        ' Page count is rounded up, with at least one page. With 39 rows per page, 85 rows give 3
        ' pages, 78 give 2, and 0 give 1.
        Dim maxpage = now_Total_Rec / my_page_Records
        If Int(maxpage) < maxpage Then
            now_Total_Page = Int(maxpage) + 1
        Else
            now_Total_Page = maxpage
            If now_Total_Page = 0 Then
                now_Total_Page = 1
            End If
        End If

        ' A page below 2 or above the page count loads page 1 at offset 0. For example, asking for
        ' page 5 when there are 3 pages gives page 1.
        If Int(page) > 1 And page <= now_Total_Page Then
            L_start = Int(page)
            ' Row offset for LIMIT. Page 3 gives (3 - 1) * 39 = 78, so the query reads LIMIT
            ' 78,39.
            L_end = (L_start - 1) * my_page_Records
        Else
            L_start = 1
            L_end = 0
        End If

        ' now_Page holds the page actually loaded, which may differ from the one requested.
        now_Page = L_start

        '抓資料
        Sql = "SELECT a.*,b.ct_name FROM " & now_tab & " as a LEFT JOIN  cust as b ON a.ct_sn=b.ct_sn " & My_all_where & " ORDER BY om_no " & " LIMIT " & L_end & "," & my_page_Records

        now_Adapter = objMysql.query_mysql(Sql, "Adapter", MsgBoxResult.No)

        ' A fresh DataSet on each call means the grid shows only the new page's rows.
        now_Adapter.Fill(DataSet1, now_tab)
        DataGridView_list.DataSource = DataSet1.Tables(now_tab)
        DataGridView_list.ClearSelection()
        ' Applies Form_SELLREPORT's formatting to the grid and fills the total labels listed in
        ' PcountInfo.
        Form_SELLREPORT.my_DataBindingComplete(DataGridView_list)
        Form_SELLREPORT.SetPanel_count(PcountInfo)
        Return True
    End Function

    Private Sub PrintText_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintText.PrintPage
        ' Static keeps the number of the page being drawn across PrintPage calls, and also across
        ' jobs. It is set back to 1 after a job's last page.
        Static PageNum = 1
        Dim w, h As Integer
        Dim m_Left, m_Top As Integer
        Dim swap As Integer
        Dim Psize As Printing.PageSettings = Me.PrintText.DefaultPageSettings
        ' The printable size is the paper size minus the margins; in landscape the width and
        ' height swap.
        h = CInt(Psize.PaperSize.Height - Psize.Margins.Top - Psize.Margins.Bottom)
        w = CInt(Psize.PaperSize.Width - Psize.Margins.Left - Psize.Margins.Right)
        m_Left = Psize.Margins.Left
        m_Top = Psize.Margins.Top
        Psize = Nothing
        If Me.PrintText.DefaultPageSettings.Landscape Then
            swap = h
            h = w
            w = swap
        End If

        '----內容--------------------
        PelratecUtil.MyDraw(Panel_top, e)   '共用
        PelratecUtil.MyDraw(Panel_center, e)   'center
        '----內容--------------------

        If PageNum >= now_Total_Page Then
            e.HasMorePages = False
            PageNum = 1
            ' The next job, also one started in the preview window, begins on page 1 again.
            update_list(1)
        Else
            e.HasMorePages = True
            PageNum += 1
            update_list(PageNum)
        End If

    End Sub


    '離開
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub
    Private Sub Button_set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_set.Click
        ' The dialog edits the shared document's settings. Only OK copies the result back, so
        ' Cancel leaves them unchanged.
        Dim MyDialog As New PageSetupDialog
        'Document
        'PageSettings
        With MyDialog
            .Document = Me.PrintText
            .PageSettings = Me.PrintText.DefaultPageSettings
        End With
        If MyDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.PrintText.DefaultPageSettings = MyDialog.PageSettings
        End If
    End Sub
    Private Sub Button_preview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_preview.Click
        ' Showing the preview runs the PrintPage handler for every page. Any exception in that run
        ' is caught and ends in a fixed message.
        Dim MyDialog As New PrintPreviewDialog
        Try
            MyDialog.Document = Me.PrintText
            MyDialog.ShowDialog()
            MyDialog.Dispose()
            ' The job has already put page 1 back; this reload keeps the screen on it.
            update_list(1)
        Catch ex As Exception
            MessageBox.Show("有錯誤發生!無法預覽!")
        End Try
    End Sub
    Private Sub Button_print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_print.Click
        ' Printing starts only when the dialog returns OK. The document keeps any printer choice
        ' made in the dialog.
        Dim MyDialog As New PrintDialog
        MyDialog.Document = Me.PrintText
        If MyDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Mono's preview leaves its own controller on the document, which then prints nothing.
            Me.PrintText.PrintController = New System.Drawing.Printing.StandardPrintController
            Me.PrintText.Print()
            ' The job has already put page 1 back; this reload keeps the screen on it.
            update_list(1)
        End If
    End Sub
End Class
