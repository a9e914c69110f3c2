' Shows a paged sales report of outgoing orders, joined to their customers and limited to a date
' range chosen on two date pickers, and can delete every order in that range. update_list does
' most of the work: it rebuilds the date filter through Set_SEACH, counts matching rows to get the
' page total, binds one page to the grid, puts in the default-customer name, and then calls
' SetPanel_count to total the money columns over the whole range. now_Where plus MySubWhere make
' up the shared filter used by the count, the page query, the sums and the delete. The load
' handler must call update_list before it styles columns, because the columns only exist once the
' grid is bound.
Imports MySql.Data.MySqlClient

Public Class Form_SELLREPORT
    ''' <summary>
    ''' Table that every query here reads; the delete also clears goods_out_detail rows that share
    ''' its om_no values.
    ''' </summary>
    Public now_tab As String = "goods_out_main"
    Public now_Adapter
    ''' <summary>
    ''' Set by update_list on every reload and shown in the page and record-count labels.
    ''' </summary>
    Public now_Total_Rec, now_Total_Page As Integer
    Public now_Page As Integer
    Public now_Where As String = ""
    Public mdi_mode As String = ""
    ''' <summary>
    ''' Rows per page; it also sets the grid height at load so that exactly one page fits.
    ''' </summary>
    Public list_PageRec = 20
    Public NOW_ca_name = ""
    Public CaSn, C2Sn
    Public MySubWhere
    ''' <summary>
    ''' Read by SetPanel_count: keys L1 to L4 hold the four total labels, and StartX is the pixel x
    ''' of the first one.
    ''' </summary>
    Public PcountInfo As New Dictionary(Of String, Object)
    ''' <summary>
    ''' Stores the translated header text for each shown column name; within this form it is only
    ''' written.
    ''' </summary>
    Public DGVHeaderInfo As New Dictionary(Of String, Object)

    Private Sub Form_SELLREPORT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        Me.MdiParent = main_win
        Me.WindowState = FormWindowState.Maximized
        Dim dtAlign = DataGridViewContentAlignment.MiddleRight
        ' The range filter compares the picker text as a string against om_date formatted as
        ' year/month/day, so it relies on this configured format having the same shape.
        DateTimePicker_S.CustomFormat = _MyConfig.get_config("DateFormat", "")
        DateTimePicker_S.Format = DateTimePickerFormat.Custom
        DateTimePicker_E.CustomFormat = _MyConfig.get_config("DateFormat", "")
        DateTimePicker_E.Format = DateTimePickerFormat.Custom
        ' A single space, so "FROM ... ON a.ct_sn=b.ct_sn " & now_Where & MySubWhere still leaves
        ' a space before WHERE.
        now_Where = " "
        MySubWhere = ""
        ' Room for the page's rows plus two extra row heights and 5 pixels; with a 22-pixel row
        ' template that is 22 * 22 + 5 = 489.
        DataGridView_list.Height = (DataGridView_list.RowTemplate.Height * (list_PageRec + 2)) + 5
        GroupBox_goods.Height = DataGridView_list.Height + Panel_count.Height + 5 + DataGridView_list.Top

        GroupBox_goods.Anchor = AnchorStyles.Bottom Or AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        ' Centres the box once; the anchors set above then let it stretch with the maximized form.
        GroupBox_goods.Location = New Point(((Me.Size.Width - GroupBox_goods.Width) / 2), ((Me.Size.Height - GroupBox_goods.Height) / 2))
        DataGridView_list.Width = GroupBox_goods.Width - 10

        PcountInfo("L1") = Label_om_money
        PcountInfo("L2") = Label_om_Odiscount
        PcountInfo("L3") = Label_om_Sdiscount
        PcountInfo("L4") = Label_om_Smoney
        PcountInfo("StartX") = 257


        ' Binding the first page creates the grid columns by name, so every column setting below
        ' depends on this call coming first.
        update_list(1)

        ' Hides key and bookkeeping fields; om_Odiscount is hidden here even though its total
        ' still appears in L2.
        Me.DataGridView_list.Columns("om_no").Visible = False
        Me.DataGridView_list.Columns("ct_sn").Visible = False
        Me.DataGridView_list.Columns("om_tax").Visible = False
        Me.DataGridView_list.Columns("om_close").Visible = False
        Me.DataGridView_list.Columns("om_invoice_sn").Visible = False
        Me.DataGridView_list.Columns("om_uno").Visible = False
        Me.DataGridView_list.Columns("om_close_date").Visible = False
        Me.DataGridView_list.Columns("om_ur_no").Visible = False
        Me.DataGridView_list.Columns("om_Odiscount").Visible = False

        ' DisplayIndex values are only relative order, so the gaps (1, 2, 4, 6, 10) just place
        ' these columns among the others.
        Me.DataGridView_list.Columns("om_date").DisplayIndex = 1
        Me.DataGridView_list.Columns("om_date").Width = 142
        Me.DataGridView_list.Columns("om_date").HeaderText = _LANGDATA("TRADETIME")
        DGVHeaderInfo("om_date") = DataGridView_list.Columns("om_date").HeaderText
        Me.DataGridView_list.Columns("om_date").DefaultCellStyle.Format = (_MyConfig.get_config("DateFormat", "") & " HH:mm:ss")

        Me.DataGridView_list.Columns("om_bill_sn").DisplayIndex = 2
        Me.DataGridView_list.Columns("om_bill_sn").Width = 114
        Me.DataGridView_list.Columns("om_bill_sn").HeaderText = _LANGDATA("DOCKETSN")
        DGVHeaderInfo("om_bill_sn") = DataGridView_list.Columns("om_bill_sn").HeaderText

        Me.DataGridView_list.Columns("om_money").DisplayIndex = 4
        Me.DataGridView_list.Columns("om_money").Width = 72
        Me.DataGridView_list.Columns("om_money").HeaderText = _LANGDATA("AMOUNT1")
        DGVHeaderInfo("om_money") = DataGridView_list.Columns("om_money").HeaderText

        Me.DataGridView_list.Columns("om_money").HeaderCell.Style.Alignment = dtAlign
        Me.DataGridView_list.Columns("om_money").DefaultCellStyle.Alignment = dtAlign

        Me.DataGridView_list.Columns("om_Sdiscount").DisplayIndex = 6
        Me.DataGridView_list.Columns("om_Sdiscount").Width = 64
        Me.DataGridView_list.Columns("om_Sdiscount").HeaderText = _LANGDATA("DISCOUNT_INPUT")
        DGVHeaderInfo("om_Sdiscount") = DataGridView_list.Columns("om_Sdiscount").HeaderText

        Me.DataGridView_list.Columns("om_Sdiscount").HeaderCell.Style.Alignment = dtAlign
        Me.DataGridView_list.Columns("om_Sdiscount").DefaultCellStyle.Alignment = dtAlign

        Me.DataGridView_list.Columns("om_Smoney").DisplayIndex = 10
        Me.DataGridView_list.Columns("om_Smoney").Width = 64
        Me.DataGridView_list.Columns("om_Smoney").HeaderText = _LANGDATA("COLLECTIONSS")
        DGVHeaderInfo("om_Smoney") = DataGridView_list.Columns("om_Smoney").HeaderText

        Me.DataGridView_list.Columns("om_Smoney").HeaderCell.Style.Alignment = dtAlign
        Me.DataGridView_list.Columns("om_Smoney").DefaultCellStyle.Alignment = dtAlign

        ' The literal 'P' plus a four-digit pad shows a rank of 37 as P0037.
        Me.DataGridView_list.Columns("pos_print_rank").DefaultCellStyle.Format = "'P'0000"

        Me.DataGridView_list.Columns("pos_print_rank").Width = 50
        Me.DataGridView_list.Columns("pos_print_rank").HeaderText = _LANGDATA("POSPRINTRANK")
        DGVHeaderInfo("pos_print_rank") = DataGridView_list.Columns("pos_print_rank").HeaderText

        Me.DataGridView_list.Columns("ct_name").HeaderText = _LANGDATA("CUST")
        DGVHeaderInfo("ct_name") = DataGridView_list.Columns("ct_name").HeaderText


        PelratecUtil.MyCloseDataGridViewSort(DataGridView_list, "")


        '===================================================================
        Me.Text = _LANGDATA("SELLREPORT")
        GroupBox_goods.Text = _LANGDATA("SELLREPORT_DETAIL")
        Button_up.Text = _LANGDATA("PREVPAGE")
        Button_np.Text = _LANGDATA("NEXTPAGE")
        Button_mdi.Text = _LANGDATA("DETAIL")
        Button_export.Text = _LANGDATA("EXPORT")
        Button_print.Text = _LANGDATA("PRINT")
        Button_dela.Text = _LANGDATA("DEL_AREA")

        Dim cColor1 = Color.FromArgb(255, 255, 221)
        ' Puts the totals panel along the bottom of the group box with a 5-pixel margin, matching
        ' the grid's width.
        Panel_count.Location = New Point(Panel_count.Location.X, GroupBox_goods.Height - Panel_count.Height - 5)
        Panel_count.BackColor = cColor1
        Panel_count.Width = DataGridView_list.Width

    End Sub
    ''' <summary>
    ''' Runs one SUM query over the whole filtered range, not just the current page, and lays out
    ''' the four labels in a row, each 60 pixels wide with a 1-pixel gap; from StartX 257 they land
    ''' at x = 257, 318, 379 and 440.
    ''' </summary>
    Function SetPanel_count(ByVal InfoObj)
        Dim SetL, L1, L2, L3, L4, CellWidth, CellY, CellX, L1c, sumsql, Trec, sumrow

        L1 = InfoObj("L1")
        L2 = InfoObj("L2")
        L3 = InfoObj("L3")
        L4 = InfoObj("L4")

        CellX = InfoObj("StartX")
        ' Builds the same filter as update_list, so the totals match the listed range.
        If MySubWhere = "" Then
            SetL = now_Where
        Else
            SetL = now_Where & MySubWhere
        End If
        sumsql = "SELECT SUM(a.om_money) as Som_money,SUM(a.om_Odiscount) as Som_Odiscount ,SUM(a.om_Sdiscount) as Som_Sdiscount,SUM(a.om_Smoney) as Som_Smoney"
        sumsql &= (" FROM " & now_tab & " as a LEFT JOIN  cust as b ON a.ct_sn=b.ct_sn " & SetL)

        Trec = objMysql.query_mysql(sumsql, "all", MsgBoxResult.No)
        ' An aggregate without GROUP BY returns one row, so the first row holds all four sums.
        sumrow = Trec(0)

        CellY = 3
        L1c = CellX
        CellWidth = 60
        L1.Location = New Point(L1c, CellY)
        L1.Width = CellWidth
        L1.Text = Val(sumrow("Som_money"))
        L1.AutoEllipsis = True


        L1c += CellWidth + 1
        L2.Location = New Point(L1c, CellY)
        L2.Width = CellWidth
        L2.Text = Val(sumrow("Som_Odiscount"))
        L2.AutoEllipsis = True

        L1c += CellWidth + 1
        L3.Location = New Point(L1c, CellY)
        L3.Width = CellWidth
        L3.Text = Val(sumrow("Som_Sdiscount"))
        L3.AutoEllipsis = True

        L1c += CellWidth + 1
        L4.Location = New Point(L1c, CellY)
        L4.Width = CellWidth
        L4.Text = Val(sumrow("Som_Smoney"))
        L4.AutoEllipsis = True
        Return ""
    End Function
    ''' <summary>
    ''' Rebuilds the filter, counts records, clamps the requested page, binds that page and
    ''' refreshes the totals; every date change, page button and delete goes through here.
    ''' </summary>
    Function update_list(ByVal page)
        Dim PageRec = list_PageRec
        Dim sql, Ds, PageCount
        Ds = New DataSet
        sql = ""
        ' Set_SEACH always fills MySubWhere, so after this call the combined branch below is the
        ' one taken.
        Set_SEACH(1)
        Dim SetL
        If MySubWhere = "" Then
            SetL = now_Where
        Else
            SetL = now_Where & MySubWhere
        End If
        sql = "SELECT count(*) FROM " & now_tab & " as a LEFT JOIN  cust as b ON a.ct_sn=b.ct_sn " & SetL
        now_Total_Rec = objMysql.query_mysql(sql, "one", MsgBoxResult.No)
        ' Rounds up to whole pages: 45 records give 45 / 20 = 2.25, so 3 pages; 40 give exactly 2;
        ' 0 records still count as 1 page so the label never shows 0.
        PageCount = now_Total_Rec / PageRec
        If Int(PageCount) < PageCount Then
            now_Total_Page = Int(PageCount) + 1
        Else
            now_Total_Page = PageCount
            If now_Total_Page = 0 Then
                now_Total_Page = 1
            End If
        End If
        Dim nPage As Object, nRec2 As Integer
        ' Any page below 2 or above the total falls back to page 1; with 3 pages, a request for 4
        ' shows page 1 at offset 0, and a request for 3 starts at offset 40.
        If (Int(page) > 1) And (page <= now_Total_Page) Then
            nPage = Int(page)
            nRec2 = (nPage - 1) * PageRec
        Else
            nPage = 1
            nRec2 = 0
        End If

        now_Page = nPage

        Label_page.Text = _LANGDATA("PAGE1") & ": " & nPage & " / " & now_Total_Page

        ' Ordering by om_no keeps rows from moving between pages; LIMIT offset,count takes one
        ' page.
        sql = "SELECT a.*,b.ct_name FROM " & now_tab & " as a LEFT JOIN  cust as b ON a.ct_sn=b.ct_sn " & SetL & " ORDER BY om_no " & " LIMIT " & nRec2 & "," & PageRec
        Tdebug_show(sql)

        now_Adapter = objMysql.query_mysql(sql, "Adapter", MsgBoxResult.No)
        now_Adapter.Fill(Ds, now_tab)
        DataGridView_list.DataSource = Ds.Tables(now_tab)

        ' With nothing in the range, the detail, print, export and delete buttons are hidden.
        If (now_Total_Rec = 0) Then
            Button_mdi.Visible = False
            Button_print.Visible = False
            Button_export.Visible = False
            Button_dela.Visible = False
        Else
            Button_mdi.Visible = True
            Button_print.Visible = True
            Button_export.Visible = True
            Button_dela.Visible = True
        End If
        ' Called directly because the grid's DataBindingComplete handler is empty.
        my_DataBindingComplete(DataGridView_list)
        Label_Trec.Text = _LANGDATA("REC_COUNT") & ":" & now_Total_Rec
        SetPanel_count(PcountInfo)
        Return True
    End Function

    Private Sub Button_up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_up.Click
        ' Whatever page number Tmy_ChgPage returns still goes through update_list's range check.
        update_list(Tmy_ChgPage("-", now_Page))
    End Sub

    Private Sub Button_np_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_np.Click
        update_list(Tmy_ChgPage("+", now_Page))
    End Sub

    Private Sub Button_mdi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_mdi.Click
        ' mdi_mode is set before the modal child opens; ShowDialog blocks until it closes, and
        ' then it is disposed.
        mdi_mode = "detail"
        Dim myChildForm As New Form_SELLREPORT_mdi
        myChildForm.ShowDialog()
        myChildForm.Dispose()
    End Sub

    Private Sub DataGridView_list_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DataGridView_list.CellFormatting
    End Sub


    Private Sub DataGridView_list_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DataGridView_list.DataBindingComplete

    End Sub
    ''' <summary>
    ''' Builds MySubWhere from the two picker texts, escaped, as an inclusive string range on
    ''' om_date formatted year/month/day, so the end date covers that whole day.
    ''' </summary>
    Private Function Set_SEACH(ByVal mode)
        Dim starttime, endtime
        starttime = DateTimePicker_S.Text
        endtime = DateTimePicker_E.Text
        MySubWhere = String.Format(" WHERE (date_format(om_date , '%Y/%m/%d') >= '{0}' and date_format(om_date , '%Y/%m/%d') <= '{1}' ) ", MySqlHelper.EscapeString(starttime), MySqlHelper.EscapeString(endtime))

        Return ""
    End Function
    ''' <summary>
    ''' Replaces the customer name with the localized default-customer text on rows whose ct_sn is
    ''' -1; this edits the bound in-memory table, not the database.
    ''' </summary>
    Function my_DataBindingComplete(ByVal DGVobj)
        Dim i, dgcount
        dgcount = DGVobj.RowCount
        Dim dv
        Dim dgvrows = DGVobj.Rows
        For i = 0 To dgcount - 1
            dv = CType(dgvrows(i).DataBoundItem, DataRowView)
            If dv("ct_sn") = -1 Then
                dv("ct_name") = _LANGDATA("DEFAULTCUST")
            End If
        Next
        Return ""
    End Function
    Private Sub Label_om_Smoney_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label_om_Smoney.MouseHover
        '測試用啥的
    End Sub

    Private Sub Button_print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_print.Click
        Dim myChildForm As New Form_SELLREPORT_PRINT
        myChildForm.ShowDialog()
        myChildForm.Dispose()
    End Sub

    ''' <summary>
    ''' Changing either date reloads from page 1, since the old page number may not exist in the new
    ''' range.
    ''' </summary>
    Private Sub DateTimePicker_S_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker_S.ValueChanged
        update_list(1)
    End Sub

    Private Sub DateTimePicker_E_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker_E.ValueChanged
        update_list(1)
    End Sub

    Private Sub Button_export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_export.Click
        ToExcel.Show()
    End Sub

    Private Sub Button_dela_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_dela.Click
        ' Confirmation text shows the picked range, followed by the cannot-restore warning and the
        ' question.
        Dim reTop = ""
        Dim starttime, endtime
        starttime = DateTimePicker_S.Text
        endtime = DateTimePicker_E.Text

        reTop &= String.Format("[{0}~{1}]", starttime, endtime) + "  " + _LANGDATA("THESE_DATA") + vbCrLf + vbCrLf
        reTop &= " " + _LANGDATA("DELNOTRESTORE") + vbCrLf + vbCrLf
        reTop &= " " + _LANGDATA("DELSURE")
        ' Nothing is deleted unless this dialog returns OK.
        Dim myChildForm As New Dialog2(reTop, 1, 0, 0)
        If myChildForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim SetL, SetLtmp
            If MySubWhere = "" Then
                SetL = now_Where
            Else
                SetL = now_Where & MySubWhere
            End If
            ' om_date is unqualified, so the filter works here without the alias and join used by
            ' the list queries. This removes every order in the date range on every page, not just
            ' the visible rows, and first their goods lines, chosen by the same range.
            objMysql.query_mysql("DELETE FROM goods_out_detail WHERE om_no IN (SELECT om_no FROM " & now_tab & SetL & ")", "", MsgBoxResult.No)
            ' The detail rows are deleted first because their subquery selects om_no from this
            ' table; deleting the orders first would leave that subquery empty.
            SetLtmp = "DELETE FROM " & now_tab & SetL
            objMysql.query_mysql(SetLtmp, "", MsgBoxResult.No)

            ' Reloading at page 1 refreshes the list, the count and the totals; the now-empty
            ' range also hides the action buttons.
            update_list(1)

            MsgBox(_LANGDATA("COMPLETE"))
        End If
    End Sub

End Class
