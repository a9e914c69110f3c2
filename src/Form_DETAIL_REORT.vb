''' <summary>
''' Builds a per-goods sales report from a temporary table. On load it copies one row per goods and
''' sale day into that table, each row tagged with a timestamp serial unique to this form. It then
''' lists the rows grouped by goods, one page at a time. update_list, SetPanel_count and the delete
''' handler each join now_Where (the serial) with MySubWhere (the date range), so they all work on
''' the same rows. The date pickers rebuild MySubWhere through Set_SEACH and reload page 1. The
''' paging buttons pass now_Page through Tmy_ChgPage. On close, the same TempTableObk that received
''' the insert is asked to clean the table.
''' </summary>
Public Class Form_DETAIL_REORT
    ''' <summary>
    ''' Name of the temporary table: the target of the insert, every query and the delete, and also
    ''' the DataSet table name that the grid binds to.
    ''' </summary>
    Public now_tab As String = "temp_detail_reort"
    Public now_Adapter
    ''' <summary>
    ''' Set by update_list on each reload; the paging buttons read now_Page.
    ''' </summary>
    Public now_Total_Rec, now_Total_Page, now_Page As Integer
    ''' <summary>
    ''' Set in Load to " WHERE tmp_sn = &lt;serial&gt;". Every query appends MySubWhere to it, so it
    ''' must begin with WHERE.
    ''' </summary>
    Public now_Where As String = ""
    Public mdi_mode As String = ""
    ''' <summary>
    ''' Rows per page: the LIMIT count in update_list, and the basis of the grid height in Load.
    ''' </summary>
    Public list_PageRec = 20
    ''' <summary>
    ''' Empty until Set_SEACH runs; after that it holds an " AND (...)" date clause that is appended
    ''' after now_Where.
    ''' </summary>
    Public MySubWhere
    '***  mdi mode
    Public PcountInfo As New Dictionary(Of String, Object)
    ''' <summary>
    ''' Translated header captions keyed by column name, filled in Load after each caption is set.
    ''' </summary>
    Public DGVHeaderInfo As New Dictionary(Of String, Object)
    ''' <summary>
    ''' Twelve digits of the open time. It tags this instance's rows, and being all digits it can be
    ''' compared unquoted in now_Where.
    ''' </summary>
    Public tar_sn = String.Format("{0:yyMMddHHmmss}", DateTime.Now)
    ''' <summary>
    ''' Receives TargetSn and TargetTable in Load before ChkTempTable runs; the close handler calls
    ''' CleanTempTable on this same object.
    ''' </summary>
    Public TempTableObk = New _ChkTempTableCpu

    Private Sub Form_DETAIL_REORT_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        TempTableObk.CleanTempTable()
    End Sub

    Private Sub Form_DETAIL_REORT_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim SQL
        '==============================================
        TempTableObk.TargetSn = tar_sn
        TempTableObk.TargetTable = now_tab
        'goods_out_detail
        ' One row per goods and day of its sales; the date range filters on the day.
        SQL = String.Format("SELECT '{0}',date_format(d.om_date , '%Y%m%d'),b.gs_name,b.gs_id,b.gs_bcode,SUM( od_amt )  as Tamt, ROUND(SUM( od_amt * od_price )) as Smoney ,c.ca_name", tar_sn)
        SQL &= " FROM `goods_out_detail` AS a, goods AS b, goods_cat_main as c, goods_out_main as d"
        ' Goods with category 0 are left out; the join ties each detail line to its goods,
        ' category and order header.
        SQL &= " WHERE(a.gs_sn = b.gs_sn And b.ca_sn <> 0 And b.ca_sn = c.ca_sn And a.om_no = d.om_no)"
        SQL &= " GROUP BY a.gs_sn, date_format(d.om_date , '%Y%m%d')"

        Tdebug_show(SQL)
        ' The column list must follow the select order: serial, day, name, id, barcode, quantity,
        ' money, category.
        SQL = "INSERT INTO " & now_tab & " ( tmp_sn , quy_date , quy_name ,quy_id,quy_bcode , quy_amt , quy_money ,ca_name) " & SQL


        TempTableObk.ChkTempTable(SQL)

        ' No date clause yet, so the first load shows every day.
        now_Where = " WHERE tmp_sn = " & tar_sn
        '==============================================

        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        Me.MdiParent = main_win
        Me.WindowState = FormWindowState.Maximized
        Dim right_align = DataGridViewContentAlignment.MiddleRight
        DateTimePicker_S.CustomFormat = _MyConfig.get_config("DateFormat", "")
        DateTimePicker_S.Format = DateTimePickerFormat.Custom
        DateTimePicker_E.CustomFormat = _MyConfig.get_config("DateFormat", "")
        DateTimePicker_E.Format = DateTimePickerFormat.Custom
        MySubWhere = ""
        ' Room for a page of rows plus two: with a 24-pixel row template, 24 × 22 + 5 = 533.
        DataGridView_list.Height = DataGridView_list.RowTemplate.Height * (list_PageRec + 2) + 5

        ' With the designer's 29-pixel count panel this is 533 + 29 + 5 + 87 = 654. The grid's top,
        ' 87, leaves room for the paging buttons above it.
        GroupBox_goods.Height = DataGridView_list.Height + Panel_count.Height + 5 + DataGridView_list.Top
        GroupBox_goods.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        ' Centres the group box in the form.
        GroupBox_goods.Location = New Point(((Me.Size.Width - GroupBox_goods.Width) / 2), ((Me.Size.Height - GroupBox_goods.Height) / 2))
        DataGridView_list.Width = GroupBox_goods.Width - 10

        PcountInfo("L1") = Label_om_money
        PcountInfo("L2") = Label_om_Odiscount
        PcountInfo("L3") = Label_om_Sdiscount
        PcountInfo("L4") = Label_om_Smoney
        PcountInfo("StartX") = 257
        ' The grid's columns exist only once it is bound, so this must run before the column setup
        ' below.
        update_list(1)

        DataGridView_list.Columns("tmp_sn").Visible = False
        DataGridView_list.Columns("quy_date").Visible = False
        DataGridView_list.Columns("ca_name").Visible = False


        Dim qu_name = "quy_name"
        DataGridView_list.Columns.Item(qu_name).DisplayIndex = 1
        DataGridView_list.Columns.Item(qu_name).Width = 250
        DataGridView_list.Columns.Item(qu_name).HeaderText = _LANGDATA("GOODS")
        DGVHeaderInfo(qu_name) = DataGridView_list.Columns.Item(qu_name).HeaderText

        qu_name = "quy_id"
        DataGridView_list.Columns.Item(qu_name).Width = 100
        DataGridView_list.Columns.Item(qu_name).HeaderText = _LANGDATA("ID")
        DGVHeaderInfo(qu_name) = DataGridView_list.Columns.Item(qu_name).HeaderText

        qu_name = "quy_bcode"
        DataGridView_list.Columns.Item(qu_name).Width = 116
        DataGridView_list.Columns.Item(qu_name).HeaderText = _LANGDATA("BARCODE")
        DGVHeaderInfo(qu_name) = DataGridView_list.Columns.Item(qu_name).HeaderText

        qu_name = "quy_amt"
        DataGridView_list.Columns.Item(qu_name).Width = 60
        DataGridView_list.Columns.Item(qu_name).HeaderText = _LANGDATA("AMT")
        DGVHeaderInfo(qu_name) = DataGridView_list.Columns.Item(qu_name).HeaderText
        DataGridView_list.Columns.Item(qu_name).HeaderCell.Style.Alignment = right_align
        DataGridView_list.Columns.Item(qu_name).DefaultCellStyle.Alignment = right_align

        qu_name = "quy_money"
        DataGridView_list.Columns.Item(qu_name).Width = 80
        DataGridView_list.Columns.Item(qu_name).HeaderText = _LANGDATA("AMOUNT0")
        DGVHeaderInfo(qu_name) = DataGridView_list.Columns.Item(qu_name).HeaderText
        DataGridView_list.Columns.Item(qu_name).HeaderCell.Style.Alignment = right_align
        DataGridView_list.Columns.Item(qu_name).DefaultCellStyle.Alignment = right_align


        ' Called with the grid after all column widths and captions are set.
        PelratecUtil.MyCloseDataGridViewSort(DataGridView_list, "")

        Me.Text = _LANGDATA("DETAILREORT")
        GroupBox_goods.Text = _LANGDATA("DETAILREORT")
        Button_up.Text = _LANGDATA("PREVPAGE")
        Button_np.Text = _LANGDATA("NEXTPAGE")
        Button_mdi.Text = _LANGDATA("DETAIL")
        Button_export.Text = _LANGDATA("EXPORT")
        Button_print.Text = _LANGDATA("PRINT")
        Button_dela.Text = _LANGDATA("DEL_AREA")


        Dim tmp_color = Color.FromArgb(255, 255, 221)
        ' Places the count panel at the bottom of the group box, 5 pixels above its edge.
        Panel_count.Location = New Point(Panel_count.Location.X, GroupBox_goods.Height - Panel_count.Height - 5)
        Panel_count.BackColor = tmp_color
        Panel_count.Width = DataGridView_list.Width
    End Sub


    ''' <summary>
    ''' Sums quy_money over the filtered rows and lays the four labels side by side, each 60 wide
    ''' and 61 apart, at y 3. With StartX 257 they sit at x 257, 318, 379 and 440. Returns an empty
    ''' string.
    ''' </summary>
    Function SetPanel_count(ByVal InfoObj)
        Dim RecordCount
        Dim Som_rec
        Dim L1 = InfoObj("L1")
        Dim L2 = InfoObj("L2")
        Dim L3 = InfoObj("L3")
        Dim L4 = InfoObj("L4")
        Dim StartX = InfoObj("StartX")
        Dim tmp_where
        If MySubWhere = "" Then
            tmp_where = now_Where
        Else
            tmp_where = now_Where & MySubWhere
        End If

        ' The rows hold no discounts, so those two are 0 and the collected money is the sales.
        Dim SQL = "SELECT SUM( quy_money ) as Som_money, 0 as Som_Odiscount, 0 as Som_Sdiscount, SUM( quy_money ) as Som_Smoney "
        SQL &= "FROM " & now_tab & tmp_where

        ' "all" returns rows, and the single result row holds the sums.
        RecordCount = objMysql.query_mysql(SQL, "all", MsgBoxResult.No)
        Som_rec = RecordCount(0)
        Dim top = 3

        Dim tmp_x = StartX
        Dim tmp_w = 60
        L1.Location = New Point(tmp_x, top)
        L1.Width = tmp_w
        L1.Text = Val(Som_rec("Som_money"))
        L1.AutoEllipsis = True

        tmp_x = tmp_x + (tmp_w + 1)
        L2.Location = New Point(tmp_x, top)
        L2.Width = tmp_w
        L2.Text = Val(Som_rec("Som_Odiscount"))
        L2.AutoEllipsis = True


        tmp_x = tmp_x + (tmp_w + 1)
        L3.Location = New Point(tmp_x, top)
        L3.Width = tmp_w
        L3.Text = Val(Som_rec("Som_Sdiscount"))
        L3.AutoEllipsis = True


        tmp_x = tmp_x + (tmp_w + 1)
        L4.Location = New Point(tmp_x, top)
        L4.Width = tmp_w
        L4.Text = Val(Som_rec("Som_Smoney"))
        L4.AutoEllipsis = True

        Return ""
    End Function

    ''' <summary>
    ''' Reloads the grid for the requested page, clamping the page number to the valid range and
    ''' refreshing the page and record labels.
    ''' </summary>
    Function update_list(ByVal page)
        Dim rec_ps = list_PageRec
        Dim tmp As Integer
        Dim tmp_page
        Dim output_page
        Dim DS As New DataSet
        Dim SQL = ""
        Dim tmp_where
        If MySubWhere = "" Then
            tmp_where = now_Where
        Else
            tmp_where = now_Where & MySubWhere
        End If

        ' Counts distinct goods ids, matching the GROUP BY quy_id below, so pages are counted in
        ' goods rather than days.
        SQL = "SELECT count(DISTINCT quy_id) FROM " & now_tab & tmp_where
        now_Total_Rec = objMysql.query_mysql(SQL, "one", MsgBoxResult.No)
        ' Rounds up: 45 goods / 20 = 2.25, giving 3 pages; 40 gives 2; 0 gives 1.
        tmp_page = now_Total_Rec / rec_ps
        If (Int(tmp_page) < tmp_page) Then
            now_Total_Page = Int(tmp_page) + 1
        Else
            now_Total_Page = tmp_page
            If now_Total_Page = 0 Then now_Total_Page = 1
        End If

        ' A page below 2 or past the last page falls back to page 1 at offset 0; page 3 gives
        ' offset 40.
        If (Int(page) > 1 And page <= now_Total_Page) Then
            output_page = Int(page)
            tmp = (output_page - 1) * rec_ps
        Else
            output_page = 1
            tmp = 0
        End If

        now_Page = output_page
        Label_page.Text = _LANGDATA("PAGE1") & ": " & output_page & " / " & now_Total_Page

        '將list資料存入 DS
        ' One line per goods, summed over the days of the range.
        SQL = "SELECT tmp_sn, quy_date, quy_name, quy_id, quy_bcode, SUM(quy_amt) as quy_amt, SUM(quy_money) as quy_money, ca_name  FROM " & now_tab & tmp_where & " GROUP BY quy_id ORDER BY ca_name,quy_name " & " LIMIT " & tmp & "," & rec_ps
        now_Adapter = objMysql.query_mysql(SQL, "Adapter", MsgBoxResult.No)
        Me.now_Adapter.Fill(DS, now_tab)
        DataGridView_list.DataSource = DS.Tables(now_tab)
        ' Print and export are hidden when no goods match.
        If now_Total_Rec = 0 Then
            Me.Button_print.Visible = False
            Me.Button_export.Visible = False
        End If

        ' Rewrites marker names in the bound rows before the record count is shown.
        my_DataBindingComplete(DataGridView_list)
        Label_Trec.Text = _LANGDATA("REC_COUNT") & ":" & now_Total_Rec
        Return True
    End Function

    Private Sub Button_up_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_up.Click
        ' update_list clamps whatever page Tmy_ChgPage returns.
        update_list(Tmy_ChgPage("-", now_Page))
    End Sub

    Private Sub Button_np_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_np.Click
        update_list(Tmy_ChgPage("+", now_Page))
    End Sub

    Private Sub Button_mdi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_mdi.Click
        mdi_mode = "detail"
    End Sub

    Private Sub DataGridView_list_CellFormatting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DataGridView_list.CellFormatting

    End Sub

    Private Sub DataGridView_list_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DataGridView_list.DataBindingComplete

    End Sub
    ''' <summary>
    ''' Turns the two pickers into the date clause kept in MySubWhere.
    ''' </summary>
    Private Function Set_SEACH(ByVal mode)
        ' The pickers' days as yyyyMMdd, the form of quy_date, which orders as text.
        Dim S_date = Format(DateTimePicker_S.Value, "yyyyMMdd")
        Dim E_date = Format(DateTimePicker_E.Value, "yyyyMMdd")

        ' Both ends are inclusive, and quy_date is compared as text in the same yyyyMMdd form.
        MySubWhere = String.Format(" AND (quy_date >= '{0}' and quy_date <= '{1}' ) ", S_date, E_date)
        Return ""
    End Function

    ''' <summary>
    ''' Walks the bound rows and replaces the literal quy_name "MONEYTODEP" with the row's category
    ''' plus the translated text. The change is made through the DataRowView, so it lands in the
    ''' bound DataTable.
    ''' </summary>
    Function my_DataBindingComplete(ByVal DGVobj)
        Dim i
        Dim DGT_row = DGVobj.RowCount
        Dim dg_row
        dg_row = DGVobj.Rows
        Dim T_row
        For i = 0 To DGT_row - 1
            T_row = CType(dg_row(i).DataBoundItem, System.Data.DataRowView)
            If T_row("quy_name") = "MONEYTODEP" Then
                T_row("quy_name") = T_row("ca_name") & "-" & _LANGDATA("MONEYTODEP")
            End If

        Next
        Return ""
    End Function

    Private Sub Label_om_Smoney_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label_om_Smoney.MouseHover

    End Sub

    Private Sub Button_print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_print.Click

    End Sub

    Private Sub DateTimePicker_S_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker_S.ValueChanged
        ' Each date change rebuilds the filter and returns to page 1.
        Set_SEACH(1)
        update_list(1)
    End Sub

    Private Sub DateTimePicker_E_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker_E.ValueChanged
        Set_SEACH(1)
        update_list(1)
    End Sub

    Private Sub Button_export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_export.Click

        ToExcel.Show()
    End Sub

    Private Sub Button_dela_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_dela.Click
        Dim SQL = ""
        Dim tmp_where
        ' The range deleted below, from the pickers' values: Mono gives a picker that is not shown
        ' no Text.
        Dim tmp_ds = Format(DateTimePicker_S.Value, DateTimePicker_S.CustomFormat)
        Dim tmp_de = Format(DateTimePicker_E.Value, DateTimePicker_E.CustomFormat)

        ' SQL first holds the confirmation text, showing the range in the configured date format.
        SQL &= String.Format("[{0}~{1}]", tmp_ds, tmp_de) & "  " & _LANGDATA("THESE_DATA") & vbNewLine & vbNewLine
        SQL &= " " & _LANGDATA("DELNOTRESTORE") & vbNewLine & vbNewLine
        SQL &= " " & _LANGDATA("DELSURE")
        Dim forms_class As New Dialog2(SQL, 1, 0, 0)

        If (forms_class.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            ' Rebuilds MySubWhere from the pickers, so the delete is limited to the shown range
            ' even if neither picker was changed.
            Set_SEACH(1)
            If MySubWhere = "" Then
                tmp_where = now_Where
            Else
                tmp_where = now_Where & MySubWhere
            End If

            ' Rows are deleted from the temporary table only, limited by the same filter as the
            ' shown list: this form's tmp_sn and the days of the range.
            SQL = "DELETE FROM " & now_tab & tmp_where
            ' The "" mode runs the statement and its result is not read.
            objMysql.query_mysql(SQL, "", MsgBoxResult.No)
            ' Reloads page 1 so the counts reflect the removed rows.
            update_list(1)
            MsgBox(_LANGDATA("COMPLETE"))
        End If

    End Sub

End Class
