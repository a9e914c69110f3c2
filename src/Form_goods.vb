''' <summary>
''' Shows the goods table as a paged, filterable grid, with buttons that open dialogs to add, edit,
''' adjust stock or print labels. Load fixes the base WHERE clause, lays out the grid, calls
''' update_list and then labels and hides the bound columns. update_list counts the matching rows
''' first and then fetches one page. The category combo boxes and the keyword box feed GoSch, which
''' builds MySubWhere and reloads page 1. The paging and stock reloads reuse MySubWhere so the
''' filter persists, and D_index, set before the edit or stock dialog opens, reselects that row
''' after a reload.
''' </summary>
Public Class Form_goods
    Public now_tab As String = "goods"
    Public now_Adapter
    Public now_Total_Rec As Integer
    Public now_Total_Page As Integer
    Public now_Page As Integer
    ''' <summary>
    ''' Load sets this to " WHERE gs_sn &gt;0 ", and every sub-filter is appended after it beginning
    ''' with " and", so it must stay a complete WHERE clause.
    ''' </summary>
    Public now_Where As String = ""
    Public mdi_mode As String = ""
    ''' <summary>
    ''' Rows per page, used both in the LIMIT clause and to size the grid height.
    ''' </summary>
    Public list_PageRec = 20
    Public NOW_ca_name = ""
    Public lang_cm = _LANGDATA("CAT_MAIN")
    Public lang_cs = _LANGDATA("CAT_SUB")
    ''' <summary>
    ''' Selected main and sub category values; 0 means no category filter.
    ''' </summary>
    Public CaSn, C2Sn
    ''' <summary>
    ''' The filter GoSch built last, reused by paging and by the reload after a stock change.
    ''' </summary>
    Public MySubWhere
    ''' <summary>
    ''' Grid row index remembered before the edit or stock dialog; update_list reselects it when it
    ''' is nonzero.
    ''' </summary>
    Public D_index = 0

    Public DGVHeaderInfo As New Dictionary(Of String, Object)

    Private Sub Form_goods_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        MdiParent = main_win
        WindowState = FormWindowState.Maximized
        ButtonSch.Text = _LANGDATA("SEARCH")
        Label1.Text = _LANGDATA("KeyWord")
        Button_pnt.Text = _LANGDATA("PRINT")
        now_Where = " WHERE gs_sn >0 "
        MySubWhere = ""

        DataGridView_goods.MultiSelect = False

        ' Fits a page of rows plus the header, e.g. a 22 px row template gives 22 * 21.5 - 10 =
        ' 463 px.
        DataGridView_goods.Height = DataGridView_goods.RowTemplate.Height * (list_PageRec + 1.5) - 10

        GroupBox_goods.Height = DataGridView_goods.Height + 60
        GroupBox_goods.Anchor = AnchorStyles.Bottom Or AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        GroupBox_goods.Location = New Point((Me.Size.Width - GroupBox_goods.Width) / 2, (Size.Height - GroupBox_goods.Height) / 2)

        ' Columns exist only once the DataTable is bound, so the column setup below must come
        ' after this first load.
        update_list(1, "")

        Dim MaR As Object
        MaR = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        PelratecUtil.MyCloseDataGridViewSort(DataGridView_goods, "")
        DataGridView_goods.Columns("gs_sn").Visible = False
        DataGridView_goods.Columns("gs_ps").Visible = False
        DataGridView_goods.Columns("ca_sn").Visible = False
        DataGridView_goods.Columns("c2_sn").Visible = False
        DataGridView_goods.Columns("gs_show").Visible = False
        DataGridView_goods.Columns("gs_print_lb").Visible = False
        DataGridView_goods.Columns("gs_id").HeaderText = _LANGDATA("ID")
        DataGridView_goods.Columns("gs_bcode").HeaderText = _LANGDATA("BARCODE")
        DataGridView_goods.Columns("gs_name").HeaderText = _LANGDATA("NAME1")
        DataGridView_goods.Columns("gs_price0").HeaderText = _LANGDATA("PRICE")
        DataGridView_goods.Columns("gs_cost").HeaderText = _LANGDATA("COST")
        DataGridView_goods.Columns("gs_unit").HeaderText = _LANGDATA("UNIT")
        DataGridView_goods.Columns("gs_id").Width = 90
        DataGridView_goods.Columns("gs_name").Width = 120
        DataGridView_goods.Columns("gs_name").Width = 180
        DataGridView_goods.Columns("gs_price0").Width = 80
        DataGridView_goods.Columns("gs_cost").Width = 80
        DataGridView_goods.Columns("gs_unit").Width = 60

        Dim c_stock As Object = "gs_stock"
        DataGridView_goods.Columns(c_stock).Width = 60
        DataGridView_goods.Columns(c_stock).HeaderText = _LANGDATA("STOCK")
        DataGridView_goods.Columns(c_stock).HeaderCell.Style.Alignment = MaR
        DataGridView_goods.Columns(c_stock).DefaultCellStyle.Alignment = MaR

        DataGridView_goods.SelectionMode = DataGridViewSelectionMode.FullRowSelect

        Me.Text = _LANGDATA("GOODS_MENU")
        GroupBox_goods.Text = _LANGDATA("GOODS_MENU")
        Button_up.Text = _LANGDATA("PREVPAGE")
        Button_np.Text = _LANGDATA("NEXTPAGE")
        Button_add.Text = _LANGDATA("ADD")
        Button_mdi.Text = _LANGDATA("EDIT")
        Button_STOCK.Text = _LANGDATA("STOCK")
        Label_gcm.Text = lang_cm
        Label_gcs.Text = lang_cs

        SetGcmSel(ComboBox_gcm, CaSn, "set_spc")
    End Sub

    ''' <summary>
    ''' Empty text means all main categories (CaSn = 0). Text that is not a list item is rejected,
    ''' and the sub-category list is then left unchanged.
    ''' </summary>
    ' SelectedIndexChanged as well: Mono raises no TextChanged when a drop-down list's choice changes.
    Private Sub ComboBox_gcm_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_gcm.TextChanged, ComboBox_gcm.SelectedIndexChanged
        Dim cb As Object = ComboBox_gcm
        If cb.Text <> "" Then
            Dim tmp = cb.Items(ComboBox_gcm.SelectedIndex)
            Dim x As MyChkbItem = TryCast(tmp, MyChkbItem)
            If x IsNot Nothing Then
                ' The chosen item's value becomes the main category, and the sub-category list
                ' below is rebuilt for it.
                CaSn = x.value
            Else
                MsgBox(_LANGDATA("PLEASEINPUT") & lang_cm)
                Exit Sub
            End If
        Else
            CaSn = 0
        End If
        SetGcs(ComboBox_gcs, CaSn, C2Sn, "set_spc")
    End Sub

    ''' <summary>
    ''' Any change of sub-category reruns the search from page 1.
    ''' </summary>
    ' SelectedIndexChanged as well: Mono raises no TextChanged when a drop-down list's choice changes.
    Private Sub ComboBox_gcs_TextChanged1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_gcs.TextChanged, ComboBox_gcs.SelectedIndexChanged
        GoSch()
    End Sub

    ''' <summary>
    ''' Count and page queries share one WHERE so the page total matches the rows shown; an
    ''' out-of-range page falls back to page 1, and the result is always True.
    ''' </summary>
    Public Function update_list(ByVal page, ByVal subWhere) As Object
        Dim cur_page As Object
        Dim PageRec = list_PageRec

        Dim ds = New DataSet()

        Dim MySql As Object = ""
        Dim u_where
        Dim db_StartRec As Integer

        If subWhere = "" Then
            u_where = now_Where
        Else
            u_where = now_Where & subWhere
        End If

        MySql = "SELECT count(*) FROM " & now_tab & u_where
        ' "one" mode yields the single count value.
        now_Total_Rec = objMysql.query_mysql(MySql, "one", MsgBoxResult.No)

        ' Rounds up: 45 rows / 20 = 2.25 gives 3 pages, 40 rows gives 2, and 0 rows is forced to 1
        ' so the label reads 1 / 1.
        Dim PageCount = now_Total_Rec / PageRec
        If Int(PageCount) < PageCount Then
            now_Total_Page = Int(PageCount) + 1
        Else
            now_Total_Page = PageCount
            If now_Total_Page = 0 Then
                now_Total_Page = 1
            End If
        End If

        ' Page 3 of 3 starts at row (3 - 1) * 20 = 40; page 0 or 4 falls back to page 1, and page
        ' 1 itself takes the else branch with the same result.
        If Int(page) > 1 And page <= now_Total_Page Then
            cur_page = Int(page)
            db_StartRec = (cur_page - 1) * PageRec
        Else
            cur_page = 1
            db_StartRec = 0
        End If

        now_Page = cur_page
        Label_page.Text = _LANGDATA("PAGE1") & ": " & cur_page & " / " & now_Total_Page

        ' Ordering by gs_sn keeps pages stable between requests; LIMIT takes offset then row
        ' count.
        MySql = "SELECT * FROM " & now_tab & u_where & " ORDER BY gs_sn " & " LIMIT " & db_StartRec & "," & PageRec
        now_Adapter = objMysql.query_mysql(MySql, "Adapter", MsgBoxResult.No)
        now_Adapter.Fill(ds, now_tab)

        DataGridView_goods.DataSource = ds.Tables(now_tab)
        ' With no rows the edit and stock buttons are hidden, since their handlers read
        ' CurrentRow.
        If now_Total_Rec = 0 Then
            Button_mdi.Visible = False
            Button_STOCK.Visible = False
        Else
            Button_mdi.Visible = True
            Button_STOCK.Visible = True
            ' Rows past this page's count are skipped, so a stale index after a filter change is
            ' ignored.
            If D_index <> 0 And D_index < DataGridView_goods.Rows.Count Then
                DataGridView_goods.CurrentCell = DataGridView_goods.Rows(D_index).Cells(6)
            End If
        End If

        Return True
    End Function

    Private Sub Button_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_add.Click
        ' mdi_mode is public and set before the dialog opens.
        mdi_mode = "add"
        Dim mdi As New Form_goods_mdi
        mdi.ShowDialog()
        mdi.Dispose()
    End Sub

    Private Sub Button_mdi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_mdi.Click
        mdi_mode = "mdi"
        ' Records the row so update_list can reselect it; this handler opens the default instance
        ' and does not reload the list itself.
        D_index = DataGridView_goods.CurrentRow.Index
        Form_goods_mdi.ShowDialog()
    End Sub

    Private Sub Button_up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_up.Click
        ' Passes MySubWhere so the current filter survives paging; update_list resets a page
        ' outside the range to 1.
        update_list(Tmy_ChgPage("-", now_Page), MySubWhere)
    End Sub

    Private Sub Button_np_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_np.Click
        update_list(Tmy_ChgPage("+", now_Page), MySubWhere)
    End Sub

    Private Sub ButtonSch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSch.Click
        GoSch()
    End Sub

    ''' <summary>
    ''' A non-empty sub-category replaces the main-category filter outright, and a sub value of 0
    ''' clears it; with the sub box empty but main text present, the ca_sn filter is used. The
    ''' keyword filter is then appended, and the search always restarts at page 1.
    ''' </summary>
    Private Function GoSch()
        Dim str2sch
        If CaSn = 0 Then
            MySubWhere = ""
        Else
            ' Val forces the value to a number before it goes into the SQL text.
            MySubWhere = " and ca_sn=trim('" & Val(CaSn) & "')"
        End If

        If ComboBox_gcs.Text <> "" Then
            Dim tmp = ComboBox_gcs.Items(ComboBox_gcs.SelectedIndex)
            Dim x As MyChkbItem = TryCast(tmp, MyChkbItem)
            If x IsNot Nothing Then
                C2Sn = x.value
            Else
                C2Sn = 0
            End If

            If C2Sn = 0 Then
                MySubWhere = ""
            Else
                MySubWhere = " and c2_sn=trim('" & Val(C2Sn) & "')"
            End If
        ElseIf ComboBox_gcm.Text <> "" Then
            C2Sn = 0
            MySubWhere = " and ca_sn=trim('" & Val(CaSn) & "')"
        End If

        str2sch = objMysql.check_like(Trim(TextBox_sch.Text))
        If str2sch <> "" Then
            ' check_like's result is placed unquoted as the LIKE operand, so it must already be a
            ' quoted pattern; e.g. sub value 7 with a keyword gives " and c2_sn=trim('7') and (
            ' gs_id LIKE ... )".
            MySubWhere = MySubWhere & String.Format(" and ( gs_id LIKE {0} OR gs_bcode LIKE {0} OR gs_name LIKE {0} )   ", str2sch)
        End If
        update_list(1, MySubWhere)
        Return ""
    End Function

    Private Sub Button_pnt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_pnt.Click
        Dim labels As New Form_print_select
        labels.ShowDialog()
        labels.Dispose()
    End Sub

    Private Sub Button_STOCK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_STOCK.Click
        Dim stock As New Form_stock
        D_index = DataGridView_goods.CurrentRow.Index
        ' Only an OK result reloads, and it keeps the current page and filter so the edited row
        ' stays in view.
        If stock.ShowDialog = Windows.Forms.DialogResult.OK Then
            update_list(now_Page, MySubWhere)
        End If
    End Sub
End Class
