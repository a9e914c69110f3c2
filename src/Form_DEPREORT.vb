' Builds a sales report by department. On load it fills a temporary table with one row per
' department and day, all tagged with this form's tar_sn, and then shows those rows in a paged
' grid with one line per department. The date pickers write a day-range clause into MySubWhere.
' update_list, SetPanel_count and the delete handler all append that clause to now_Where, so every
' query sees the same rows. Load must set TempTableObk's target and now_Where before the first
' update_list call, and the column setup must come after it, because the grid's columns come from
' the bound table.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop
Public Class Form_DEPREORT
    '一般共用變數
    Public now_tab As String = "temp_depreort"

    ''' <summary>
    ''' Holds the adapter returned by the last update_list query. It is late-bound, so its members
    ''' are resolved at run time.
    ''' </summary>
    Public now_Adapter
    ''' <summary>
    ''' Paging state. now_Total_Rec is the number of departments, now_Total_Page is at least 1, and
    ''' now_Page is the page last shown. now_Where is the base filter that Load sets from tar_sn.
    ''' </summary>
    Public now_Total_Rec, now_Total_Page, now_Page As Integer, now_Where As String = ""
    Public mdi_mode As String = ""
    ''' <summary>
    ''' Rows per page. It is used both as the LIMIT count in update_list and to size the grid in
    ''' Load.
    ''' </summary>
    Public list_PageRec = 20
    Public MySubWhere '子視窗的查詢條件
    ''' <summary>
    ''' Keys L1 to L4 hold the four total labels and StartX holds the x of the first one, as
    ''' SetPanel_count reads them.
    ''' </summary>
    Public PcountInfo As New Dictionary(Of String, Object) '底部總額資訊庫
    Public DGVHeaderInfo As New Dictionary(Of String, Object) '項目顯示Header 資訊庫
    '設定子視窗 與 模式
    Public tar_sn = String.Format("{0:yyMMddHHmmss}", DateTime.Now)
    Public TempTableObk = New _ChkTempTableCpu

    ''' <summary>
    ''' TempTableObk was given tar_sn and now_tab in Load, so cleanup applies to this form's target.
    ''' </summary>
    Private Sub Form_DEPREORT_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        TempTableObk.CleanTempTable()
    End Sub

    Private Sub Form_DEPREORT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim tmpsql
        ' These must be set before ChkTempTable is called below, since that object receives the
        ' insert for this table and tag.
        Me.TempTableObk.TargetSn = tar_sn
        Me.TempTableObk.TargetTable = Me.now_tab
        ' Every row selected here carries the same literal tar_sn, so all rows for this form share
        ' one tmp_sn that later queries filter on, and the day of its sales, which the date range
        ' filters on. Money is rounded per department and day after summing.
        tmpsql = String.Format("SELECT '{0}',date_format(d.om_date , '%Y%m%d'),c.ca_name,SUM( od_amt )  as Tamt, ROUND(SUM( od_amt * od_price )) as Smoney ,c.ca_idx", Me.tar_sn)
        tmpsql = tmpsql & " FROM `goods_out_detail` AS a, goods AS b, goods_cat_main as c, goods_out_main as d"
        tmpsql = tmpsql & " WHERE(a.gs_sn = b.gs_sn And b.ca_sn <> 0 And b.ca_sn = c.ca_sn And a.om_no = d.om_no)"
        tmpsql = tmpsql & " GROUP BY b.ca_sn, date_format(d.om_date , '%Y%m%d')"

        Tdebug_show(tmpsql)

        ' The column order here matches the SELECT: tar_sn, day, ca_name, Tamt, Smoney, ca_idx
        ' fill tmp_sn, quy_date, quy_name, quy_amt, quy_money, idx.
        tmpsql = "INSERT INTO temp_DEPREORT ( tmp_sn , quy_date , quy_name , quy_amt , quy_money ,idx) " & tmpsql
        Me.TempTableObk.ChkTempTable(tmpsql)

        ' Every later query starts from this clause, so only this form's rows are counted, listed,
        ' summed or deleted.
        now_Where = " WHERE tmp_sn = " & tar_sn

        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        Me.MdiParent = main_win '設定mdi
        Me.WindowState = FormWindowState.Maximized
        Dim cell_align = DataGridViewContentAlignment.MiddleRight

        Me.DateTimePicker_S.CustomFormat = _MyConfig.get_config("DateFormat", "")
        Me.DateTimePicker_S.Format = DateTimePickerFormat.Custom
        Me.DateTimePicker_E.CustomFormat = _MyConfig.get_config("DateFormat", "")
        Me.DateTimePicker_E.Format = DateTimePickerFormat.Custom
        MySubWhere = "" '清空供子視窗用到的where條件 以統計
        ' The grid gets room for list_PageRec rows plus two more row heights and 5 pixels, so a
        ' full page fits without scrolling.
        Me.DataGridView_list.Height = Me.DataGridView_list.RowTemplate.Height * (Me.list_PageRec + 2) + 5
        ' Example: 533 + 29 + 5 + 87 = 654 for the grid, the totals panel and the space above the
        ' grid, so the panel below sits under the grid.
        Me.GroupBox_goods.Height = Me.DataGridView_list.Height + Me.Panel_count.Height + 5 + Me.DataGridView_list.Top
        Me.GroupBox_goods.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        ' Centres the box in the form. For example, a 1000-wide form and an 800-wide box give x =
        ' 100.
        Me.GroupBox_goods.Location = New Point((Me.Size.Width - Me.GroupBox_goods.Width) / 2, (Me.Size.Height - Me.GroupBox_goods.Height) / 2)
        Me.DataGridView_list.Width = Me.GroupBox_goods.Width - 10

        '注意 Name取'要對應DB的Keys
        PcountInfo.Item("L1") = Me.Label_om_money
        PcountInfo.Item("L2") = Me.Label_om_Odiscount
        PcountInfo.Item("L3") = Me.Label_om_Sdiscount
        PcountInfo.Item("L4") = Me.Label_om_Smoney
        PcountInfo.Item("StartX") = 257

        ' This has to run before the column settings below, because the columns only exist once
        ' the DataSource is bound.
        Me.update_list(1)

        ' These columns serve only as filter, order or tag values and are not shown.
        Me.DataGridView_list.Columns.Item("tmp_sn").Visible = False
        Me.DataGridView_list.Columns.Item("quy_date").Visible = False
        Me.DataGridView_list.Columns.Item("idx").Visible = False

        Dim obk = "quy_name"
        Me.DataGridView_list.Columns.Item(obk).DisplayIndex = 1
        Me.DataGridView_list.Columns.Item(obk).Width = 340
        Me.DataGridView_list.Columns.Item(obk).HeaderText = _LANGDATA("DEP")
        ' Records each visible column's header text under its column name.
        DGVHeaderInfo.Item(obk) = Me.DataGridView_list.Columns.Item(obk).HeaderText

        obk = "quy_amt"
        Me.DataGridView_list.Columns.Item(obk).Width = 120
        Me.DataGridView_list.Columns.Item(obk).HeaderText = _LANGDATA("AMT")
        DGVHeaderInfo.Item(obk) = Me.DataGridView_list.Columns.Item(obk).HeaderText
        Me.DataGridView_list.Columns.Item(obk).HeaderCell.Style.Alignment = _
            cell_align
        Me.DataGridView_list.Columns.Item(obk).DefaultCellStyle.Alignment = _
            cell_align


        obk = "quy_money"
        Me.DataGridView_list.Columns.Item(obk).Width = 146
        Me.DataGridView_list.Columns.Item(obk).HeaderText = _LANGDATA("AMOUNT0")
        DGVHeaderInfo.Item(obk) = Me.DataGridView_list.Columns.Item(obk).HeaderText
        Me.DataGridView_list.Columns.Item(obk).HeaderCell.Style.Alignment = _
            cell_align
        Me.DataGridView_list.Columns.Item(obk).DefaultCellStyle.Alignment = _
            cell_align

        PelratecUtil.MyCloseDataGridViewSort(Me.DataGridView_list, "")

        Me.Text = _LANGDATA("DEPREORT")
        Me.GroupBox_goods.Text = _LANGDATA("DEPREORT")
        Me.Button_up.Text = _LANGDATA("PREVPAGE")
        Me.Button_np.Text = _LANGDATA("NEXTPAGE")
        Me.Button_mdi.Text = _LANGDATA("DETAIL")
        Me.Button_export.Text = _LANGDATA("EXPORT")
        Me.Button_print.Text = _LANGDATA("PRINT")
        Me.Button_dela.Text = _LANGDATA("DEL_AREA")
        Dim panel_color As Color = Color.FromArgb(255, 255, 221)
        ' Pins the totals panel 5 pixels above the bottom edge of the box, below the grid.
        Me.Panel_count.Location = New Point(Me.Panel_count.Location.X, Me.GroupBox_goods.Height - Me.Panel_count.Height - 5)
        Me.Panel_count.BackColor = panel_color
        Me.Panel_count.Width = Me.DataGridView_list.Width
    End Sub

    ''' <summary>
    ''' Sums quy_money over the same filter as the list and lays out four labels in a row at y = 3.
    ''' Both discount labels receive the literal 0 from the query. It returns an empty string.
    ''' </summary>
    Function SetPanel_count(ByVal InfoObj)
        Dim L1 = InfoObj("L1") '紀錄金額 用
        Dim L2 = InfoObj("L2") '紀錄金額 用
        Dim L3 = InfoObj("L3") '紀錄金額 用
        Dim L4 = InfoObj("L4") '紀錄金額 用
        Dim StartX = InfoObj("StartX") '起始X 用

        Dim sql, tmp, data_set, CellY, CellX, LabelW

        ' The date clause is added only once a picker has set MySubWhere. Until then all days of
        ' this tag are summed.
        Dim SWhere = If(Me.MySubWhere = "", Me.now_Where, Me.now_Where & Me.MySubWhere)

        ' The rows hold no discounts, so those two are 0 and the collected money is the sales.
        sql = "SELECT SUM( quy_money ) as Som_money, 0 as Som_Odiscount, 0 as Som_Sdiscount, SUM( quy_money ) as Som_Smoney "
        sql = sql & "FROM " & Me.now_tab & SWhere

        data_set = objMysql.query_mysql(sql, "all", MsgBoxResult.No)
        ' An aggregate query without GROUP BY returns one row, so row 0 holds all four sums.
        tmp = data_set(0)

        ' Each label is 60 wide with a 1-pixel gap. With StartX 257, the labels sit at x = 257,
        ' 318, 379 and 440.
        CellY = 3
        CellX = StartX ' L1 文字開始
        LabelW = 60
        L1.Location = New System.Drawing.Point(CellX, CellY)
        L1.Width = LabelW
        L1.Text = Val(tmp("Som_money"))
        L1.AutoEllipsis = True

        CellX = CellX + (LabelW + 1) ' L2 文字開始
        L2.Location = New System.Drawing.Point(CellX, CellY)
        L2.Width = LabelW
        L2.Text = Val(tmp("Som_Odiscount"))
        L2.AutoEllipsis = True

        CellX = CellX + (LabelW + 1) ' L3 文字開始
        L3.Location = New System.Drawing.Point(CellX, CellY)
        L3.Width = LabelW
        L3.Text = Val(tmp("Som_Sdiscount"))
        L3.AutoEllipsis = True

        CellX = CellX + (LabelW + 1) ' L4 文字開始
        L4.Location = New System.Drawing.Point(CellX, CellY)
        L4.Width = LabelW
        L4.Text = Val(tmp("Som_Smoney"))
        L4.AutoEllipsis = True

        Return ""
    End Function

    ''' <summary>
    ''' Counts the departments under the current filter, works out the page count, clamps the
    ''' requested page, then binds one page of department totals to the grid and updates the page
    ''' and record labels.
    ''' </summary>
    Function update_list(ByVal page)
        Dim pageRec = Me.list_PageRec
        Dim data_set As New DataSet
        Dim sql = ""
        Dim now_pageNo
        Dim now_record As Integer
        Dim page_count

        Dim SWhere = If(Me.MySubWhere = "", Me.now_Where, Me.now_Where & Me.MySubWhere)
        sql = "SELECT count(DISTINCT quy_name) FROM " & Me.now_tab & SWhere

        Me.now_Total_Rec = objMysql.query_mysql(sql, "one", MsgBoxResult.No)
        ' The page count is rounded up. For example, 45 departments / 20 = 2.25 gives 3 pages, 40
        ' gives 2, and 0 gives 0, which is then raised to 1.
        page_count = Me.now_Total_Rec / pageRec
        If Int(page_count) < page_count Then
            Me.now_Total_Page = Int(page_count) + 1
        Else
            Me.now_Total_Page = page_count
            If Me.now_Total_Page = 0 Then
                Me.now_Total_Page = 1
            End If
        End If


        ' Page 1, or any page beyond the last, falls back to page 1 with offset 0. For example,
        ' page 3 of 3 gives offset (3 - 1) * 20 = 40.
        If Int(page) > 1 And page <= Me.now_Total_Page Then
            now_pageNo = Int(page)
            now_record = (now_pageNo - 1) * pageRec '看看要跳幾筆
        Else
            now_pageNo = 1
            now_record = 0 '因為是查尋SQL  '所以預設是第0筆開始
        End If
        Me.now_Page = now_pageNo
        Me.Label_page.Text = _LANGDATA("PAGE1") & ": " & now_pageNo & " / " & Me.now_Total_Page


        ' One line per department, summed over the days of the range. ORDER BY idx keeps the page
        ' contents stable between LIMIT offsets. MySQL reads LIMIT as offset, count.
        sql = "SELECT tmp_sn, quy_date, quy_name, SUM(quy_amt) as quy_amt, SUM(quy_money) as quy_money, idx  FROM " & Me.now_tab & SWhere & " GROUP BY quy_name ORDER BY idx " & " LIMIT " & now_record & "," & pageRec
        Me.now_Adapter = objMysql.query_mysql(sql, "Adapter", MsgBoxResult.No)
        ' The filled table takes the name now_tab, and the grid binding below looks it up under
        ' that name.
        Me.now_Adapter.Fill(data_set, Me.now_tab)

        Me.DataGridView_list.DataSource = data_set.Tables(Me.now_tab)

        ' With no departments in the filter, print and export are hidden.
        If Me.now_Total_Rec = 0 Then
            Me.Button_print.Visible = False
            Me.Button_export.Visible = False
        End If
        ' Called after each rebind. It returns an empty string and changes no cell.
        Me.my_DataBindingComplete(DataGridView_list)
        Me.Label_Trec.Text = _LANGDATA("REC_COUNT") & ":" & Me.now_Total_Rec
        Return True
    End Function

    Private Sub Button_up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_up.Click
        ' Whatever page number comes back passes through update_list, which resets an out-of-range
        ' value to page 1.
        Me.update_list(Tmy_ChgPage("-", Me.now_Page))
    End Sub

    Private Sub Button_np_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_np.Click
        Me.update_list(Tmy_ChgPage("+", Me.now_Page))
    End Sub

    Private Sub Button_mdi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_mdi.Click
        ' This only sets mdi_mode to "detail".
        mdi_mode = "detail"
    End Sub

    Private Sub DataGridView_list_CellFormatting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DataGridView_list.CellFormatting

    End Sub

    Private Sub DataGridView_list_DataBindingComplete(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DataGridView_list.DataBindingComplete

    End Sub
    ''' <summary>
    ''' Builds the day-range clause from the pickers and stores it in MySubWhere, replacing any
    ''' earlier range. Both ends are inclusive. It returns an empty string.
    ''' </summary>
    Private Function Set_SEACH(ByVal mode)

        ' The pickers' days as yyyyMMdd, the form of quy_date, which orders as text.
        Dim ST As String = Format(Me.DateTimePicker_S.Value, "yyyyMMdd")
        Dim ET As String = Format(Me.DateTimePicker_E.Value, "yyyyMMdd")
        Me.MySubWhere = String.Format(" AND (quy_date >= '{0}' and quy_date <= '{1}' ) ", ST, ET)

        Return ""
    End Function
    Function my_DataBindingComplete(ByVal DGVobj) '資料刷新後 重新執行Cell處理
        Return ""
    End Function

    Private Sub Label_om_Smoney_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_om_Smoney.MouseHover

    End Sub

    Private Sub Button_print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_print.Click

    End Sub

    Private Sub DateTimePicker_S_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker_S.ValueChanged
        ' Each date change rebuilds the range and reloads from page 1, since the old page number
        ' may not exist under the new filter.
        Me.Set_SEACH(1)
        Me.update_list(1)
    End Sub

    Private Sub DateTimePicker_E_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker_E.ValueChanged
        Me.Set_SEACH(1)
        Me.update_list(1)
    End Sub

    Private Sub Button_export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_export.Click
        ' Opens the ToExcel form. This handler passes it no data.
        ToExcel.Show()
    End Sub

    Private Sub Button_dela_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_dela.Click
        Dim MsgStr = ""
        ' Formats the dates with the configured display format for the message only. The delete
        ' itself uses the yyyyMMdd range from Set_SEACH.
        Dim startT As String = Format(Me.DateTimePicker_S.Value, Me.DateTimePicker_S.CustomFormat)
        Dim endT As String = Format(Me.DateTimePicker_E.Value, Me.DateTimePicker_E.CustomFormat)
        ' The message shows the range taken from the two pickers, the one deleted below; their
        ' values, as Mono gives a picker that is not shown no Text.
        MsgStr = MsgStr & String.Format("[{0}~{1}]", startT, endT) & "  " & _LANGDATA("THESE_DATA") & vbCrLf & vbCrLf
        MsgStr = MsgStr & " " & _LANGDATA("DELNOTRESTORE") & vbCrLf & vbCrLf
        MsgStr = MsgStr + " " & _LANGDATA("DELSURE")
        Dim SDialog2 As New Dialog2(MsgStr, 1, 0, 0)

        If SDialog2.ShowDialog = Windows.Forms.DialogResult.OK Then
            '刪除動作
            Me.Set_SEACH(1)
            Dim SWhere = If(Me.MySubWhere = "", Me.now_Where, Me.now_Where & Me.MySubWhere)
            ' Uses the same filter as the listing, so only rows with this form's tmp_sn and a day
            ' in the range are removed from the temporary table.
            Dim sql As String = "DELETE FROM " & Me.now_tab & SWhere

            ' The empty mode string is passed through to query_mysql, and the result is not read.
            objMysql.query_mysql(sql, "", MsgBoxResult.No)

            ' Reloads from page 1, because the deleted rows can shrink the page count below the
            ' current page.
            Me.update_list(1)
            MsgBox(_LANGDATA("COMPLETE"))
        End If
    End Sub
End Class
