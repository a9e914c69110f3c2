''' <summary>
''' Shows the stock change history of the goods item selected in Form_goods and lets the user enter
''' a stock adjustment. On load it takes the selected row's gs_sn, builds now_Where, and calls
''' update_list, which counts and fetches matching history rows joined with user names, seven per
''' page, newest first. The paging buttons call update_list again with a page number derived from
''' now_Page, so now_Page and now_Total_Page carry state between calls. Save passes the typed amount
''' to _StockInfo and reports OK or Cancel through DialogResult.
''' </summary>
Public Class Form_stock
    Public now_tab As String = "goods_stock"	'現在commit資料庫
	Public now_Adapter As Object, now_Total_Rec, now_Total_Page, now_Page As Integer	'設定值
	''' <summary>
	''' list_PageRec is the page size used both for the page count and for the LIMIT clause.
	''' </summary>
	Dim now_Where As Object, list_PageRec As Object = 7, gs_sn As Object
	Public MySubWhere

	Private Sub Form_stock_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
		Me.Text = _LANGDATA("STOCK_CHG")
		'--------設定本文--------
		Button_up.Text = _LANGDATA("PREVPAGE")
		Button_np.Text = _LANGDATA("NEXTPAGE")
		Button_s.Text = _LANGDATA("SAVE")
		Button_c.Text = _LANGDATA("CANCEL")
		Label_amt.Text = _LANGDATA("AMT")
		Label_doc.Text = "*" & _LANGDATA("STOCK_ADM_DOC")

		' Form_goods must have a current row when this form loads, because its index is used to
		' read that row from the grid's bound table.
		Dim RowIdx As Object = Form_goods.DataGridView_goods.CurrentRow.Index
		Dim Table As Object = Form_goods.DataGridView_goods.DataSource

		Dim row = Table.Rows(RowIdx)
		Label_stock.Text = _LANGDATA("STOCK_NOW") & ": " & Val(row("gs_stock"))
		Label_name.Text = row("gs_name")
		gs_sn = row("gs_sn")
		now_Where = " WHERE a.upd_ur_sn=b.ur_sn and gs_sn =" & gs_sn
		update_list(1, "")

		' The grid's columns exist only after update_list has bound data to it, so hiding and
		' formatting them has to come after that call.
		Dim MiddleRight, col
		MiddleRight = DataGridViewContentAlignment.MiddleRight
		DataGridView1.RowHeadersVisible = False
		DataGridView1.Columns("gs_sn").Visible = False
		DataGridView1.Columns("upd_ur_sn").Visible = False

		col = "upd_time"
		DataGridView1.Columns.Item(col).DisplayIndex = 1
		DataGridView1.Columns.Item(col).Width = 150
		DataGridView1.Columns.Item(col).HeaderText = _LANGDATA("UPD_TIME")
		col = "ur_name"
		DataGridView1.Columns.Item(col).Width = 150
		DataGridView1.Columns.Item(col).HeaderText = _LANGDATA("UPD_MEMBER")
		col = "old_amt"
		DataGridView1.Columns.Item(col).HeaderText = _LANGDATA("STOCK_OLD")
		DataGridView1.Columns.Item(col).HeaderCell.Style.Alignment = MiddleRight
		DataGridView1.Columns.Item(col).DefaultCellStyle.Alignment = MiddleRight
		col = "upd_amt"
		DataGridView1.Columns.Item(col).HeaderText = _LANGDATA("STOCK_CHGAMT")
		DataGridView1.Columns.Item(col).HeaderCell.Style.Alignment = MiddleRight
		DataGridView1.Columns.Item(col).DefaultCellStyle.Alignment = MiddleRight
		Call PelratecUtil.MyCloseDataGridViewSort(DataGridView1, "")
	End Sub

    ''' <summary>
    ''' When subWhere is empty, only now_Where filters the rows; otherwise it is appended directly
    ''' after now_Where.
    ''' </summary>
    Private Function update_list(page, subWhere)
		Dim My_Sql, FromJoin, PageCount, CurPage, PageRec
		PageRec = list_PageRec
		Dim RecStart As Integer
		Dim My_Data As New DataSet
		My_Sql = ""
		FromJoin = " as a, pos_user as b "
		Dim FromWhere
		If (subWhere = "") Then
			FromWhere = FromJoin & now_Where
		Else
            FromWhere = FromJoin & now_Where & subWhere
        End If
		My_Sql = "SELECT count(*) FROM " & now_tab & FromWhere
		Call Tdebug_show(My_Sql)
		now_Total_Rec = objMysql.query_mysql(My_Sql, "one", MsgBoxResult.No)

        ' The page count rounds up, with at least one page. For example, 15 records give 15/7 ≈
        ' 2.14, so 3 pages; 14 records give exactly 2; 0 records give 1.
        PageCount = now_Total_Rec / PageRec
        If Int(PageCount) < PageCount Then
            now_Total_Page = Int(PageCount) + 1
        Else
            now_Total_Page = PageCount
            If now_Total_Page = 0 Then now_Total_Page = 1
        End If

		' Any page outside the range 2 to now_Total_Page falls back to page 1. For example, page 2
		' gives RecStart 7, so the query uses LIMIT 7,7.
		If (Int(page) > 1 And page <= now_Total_Page) Then
			CurPage = Int(page)
			RecStart = (CurPage - 1) * PageRec
		Else
			CurPage = 1
			RecStart = 0
		End If
		now_Page = CurPage
		Label_page.Text = _LANGDATA("PAGE1") & ": " & CurPage & " / " & now_Total_Page

		My_Sql = "SELECT a.*,b.ur_name FROM " & now_tab & FromWhere & " ORDER BY upd_time DESC " & " LIMIT " & RecStart & "," & PageRec
		Call Tdebug_show(My_Sql)
        now_Adapter = objMysql.query_mysql(My_Sql, "Adapter", MsgBoxResult.No)
		now_Adapter.Fill(My_Data, now_tab)
		DataGridView1.DataSource = My_Data.Tables(now_tab)
		Return True
	End Function
	Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
		e.Handled = num_KeyPress(e, sender)
	End Sub

	Private Sub Button_c_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_c.Click
		Me.Close()
	End Sub

	Private Sub Button_s_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_s.Click
		Dim objStock As Object = New _StockInfo(gs_sn)
		' Val returns 0 for empty or non-numeric text, so only a nonzero amount changes stock and
		' returns OK.
		If (Val(TextBox1.Text) <> 0) Then
			Me.DialogResult = Windows.Forms.DialogResult.OK
			objStock.ChgStock(TextBox1.Text)
		Else
			Me.DialogResult = Windows.Forms.DialogResult.Cancel
		End If

		Me.Close()
	End Sub

	Private Sub Button_up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_up.Click
		update_list(Tmy_ChgPage("-", now_Page), MySubWhere)
	End Sub

	Private Sub Button_np_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_np.Click
		update_list(Tmy_ChgPage("+", now_Page), MySubWhere)
	End Sub
End Class
