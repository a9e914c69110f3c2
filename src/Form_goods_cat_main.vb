''' <summary>
''' Runs a two-pane goods category screen inside the main MDI window: a paged main-category grid on
''' the left and a paged sub-category grid on the right showing the children of one chosen main
''' category. update_list counts and loads one page of the main table, picks its first row as the
''' current main category in NOW_ca_sn and then reloads the sub list, while update_gcs_list filters
''' the sub table by NOW_ca_sn. A click on a main row changes NOW_ca_sn and refreshes only the sub
''' list. The add and edit buttons open modal dialogs after setting mdi_mode to "add" or "mdi".
''' </summary>
Public Class Form_goods_cat_main
    Public now_tab As String = "goods_cat_main"
    Public now_tab2 As String = "goods_cat_2"
    Public now_Adapter, now_Adapter2 As Object
    Public now_Total_Rec, now_Total_Rec2, now_Total_Page, now_Total_Page2, now_Page, now_Page2 As Integer
    ''' <summary>
    ''' Appended straight after the table name in both SQL strings, so any filter placed here must
    ''' start with a space and WHERE; empty means every row.
    ''' </summary>
    Public now_Where As String = ""
    Public mdi_mode As String = ""
    Public mdi_mode2 As String = ""
    ''' <summary>
    ''' Serves both as the page size for both lists and as the row count the grid heights are sized
    ''' for.
    ''' </summary>
    Public list_PageRec = 22
    ''' <summary>
    ''' Key of the main category whose children the sub grid shows; it is reset to 0 when the main
    ''' table has no rows.
    ''' </summary>
    Public NOW_ca_sn = 0
    Public NOW_ca_name = ""

    Public name_str As Object = _LANGDATA("NAME0")

    '-----------------------------------------------------------------------------

    Private Sub Form_goods_cat_main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.FormBorderStyle = FormBorderStyle.None '把窗體的標題列拿掉
        Me.MdiParent = main_win
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        ' Fits one page of rows plus a header, e.g. 22 px rows give 22 * 23.5 - 10 = 507 px.
        DataGridView_gcm.Height = DataGridView_gcm.RowTemplate.Height * (list_PageRec + 1.5) - 10
        DataGridView_gcs.Height = DataGridView_gcm.Height
        GroupBox_gcm.Height = DataGridView_gcm.Height + 60
        GroupBox_gcs.Height = GroupBox_gcm.Height
        Call update_list(1)
        DataGridView_gcm.Columns("ca_sn").Visible = False
        DataGridView_gcm.Columns("ca_id").Visible = False
        DataGridView_gcm.Columns("ca_idx").HeaderText = _LANGDATA("RANK0")
        DataGridView_gcm.Columns("ca_idx").DisplayIndex = 1
        DataGridView_gcm.Columns("ca_idx").Width = 70
        DataGridView_gcm.Columns("ca_name").HeaderText = name_str
        DataGridView_gcm.Columns("ca_name").Width = DataGridView_gcm.Width - DataGridView_gcm.Columns(0).Width - 14
        Call update_gcs_list(1)
        DataGridView_gcs.Columns("ca_sn").Visible = False
        DataGridView_gcs.Columns("c2_sn").Visible = False
        DataGridView_gcs.Columns("c2_id").Visible = False
        DataGridView_gcs.Columns("c2_idx").HeaderText = _LANGDATA("RANK0")
        DataGridView_gcs.Columns("c2_idx").DisplayIndex = 1
        DataGridView_gcs.Columns("c2_idx").Width = 70
        DataGridView_gcs.Columns("c2_name").HeaderText = name_str
        DataGridView_gcs.Columns("c2_name").Width = DataGridView_gcs.Width - DataGridView_gcm.Columns(0).Width - 14
        Me.Text = _LANGDATA("GOODS_CAT_MENU")
        PelratecUtil.MyCloseDataGridViewSort(DataGridView_gcm, "")
        PelratecUtil.MyCloseDataGridViewSort(DataGridView_gcs, "")
        GroupBox_gcm.Text = _LANGDATA("GOODS") + _LANGDATA("CAT_MAIN")
        GroupBox_gcs.Text = _LANGDATA("GOODS") + _LANGDATA("CAT_SUB")
        Button_up.Text = _LANGDATA("PREVPAGE")
        Button_np.Text = _LANGDATA("NEXTPAGE")
        Button_add.Text = _LANGDATA("ADD")
        Button_mdi.Text = _LANGDATA("EDIT")
        Button_up2.Text = _LANGDATA("PREVPAGE")
        Button_np2.Text = _LANGDATA("NEXTPAGE")
        Button_add2.Text = _LANGDATA("ADD")
        Button_mdi2.Text = _LANGDATA("EDIT")
    End Sub

    Public Function update_list(ByVal page) As Object
        Dim i, PageRec, where As Object
        Dim now_Limit As Integer
        PageRec = list_PageRec
        Dim myDS As New DataSet
        Dim sqlstr As Object = ""
        sqlstr = "SELECT count(*) FROM " + now_tab + now_Where
        now_Total_Rec = objMysql.query_mysql(sqlstr, "one", MsgBoxResult.No)
        ' Pages are counted by rounding up, e.g. 45 rows / 22 = 2.045 gives 3 pages and 44 rows
        ' gives exactly 2, while 0 rows still gives 1 page so the label never reads 0.
        i = now_Total_Rec / PageRec
        If Int(i) < i Then
            now_Total_Page = Int(i) + 1
        Else
            now_Total_Page = CInt(i)
            If now_Total_Page = 0 Then now_Total_Page = 1
        End If
        ' Any page outside 2..now_Total_Page falls back to page 1, so stepping past the last page
        ' wraps to the first; page 2 gives a LIMIT offset of 22.
        If Int(page) > 1 And page <= now_Total_Page Then
            where = Int(page)
            now_Limit = (where - 1) * PageRec
        Else
            where = 1
            now_Limit = 0
        End If

        now_Page = where
        Label_page.Text = _LANGDATA("PAGE1") + ": " & where & " / " & now_Total_Page
        sqlstr = "SELECT * FROM " + now_tab + now_Where + " ORDER BY ca_idx " + " LIMIT " + CStr(now_Limit) + "," & PageRec
        now_Adapter = objMysql.query_mysql(sqlstr, "Adapter", MsgBoxResult.No)
        now_Adapter.Fill(myDS, now_tab)
        DataGridView_gcm.DataSource = myDS.Tables(now_tab)
        ' The first row of the page just loaded becomes the current main category, so the sub grid
        ' always follows the visible page.
        If now_Total_Rec = 0 Then
            Button_mdi.Visible = False
            NOW_ca_sn = 0
        Else
            Button_mdi.Visible = True
            NOW_ca_sn = DataGridView_gcm.DataSource.Rows(0)("ca_sn")
            NOW_ca_name = DataGridView_gcm.DataSource.Rows(0)("ca_name")
        End If
        ' Rebuilds the sub list for the newly chosen NOW_ca_sn, always starting from its first
        ' page.
        Call update_gcs_list(1)
        Return True
    End Function

    Public Function update_gcs_list(ByVal page) As Object
        Dim i, PageRec, where, cc As Object
        Dim now_Limit As Integer
        PageRec = list_PageRec
        Dim myDS As New DataSet
        Dim sqlstr As Object = ""
        ' Limits the sub list to children of the current main category and leaves out rows whose
        ' c2_sn is not above zero; both the count and the page query use this same filter, so the
        ' page total matches the rows shown.
        cc = " WHERE ca_sn= trim('" & NOW_ca_sn & "') and c2_sn>0 "
        sqlstr = "SELECT count(*) FROM " + now_tab2 & cc
        now_Total_Rec2 = objMysql.query_mysql(sqlstr, "one", MsgBoxResult.No)
        ' The page count and the page clamping below follow the same rules as update_list, applied
        ' to the sub table totals.
        i = now_Total_Rec2 / PageRec
        If Int(i) < i Then
            now_Total_Page2 = Int(i) + 1
        Else
            now_Total_Page2 = CInt(i)
            If now_Total_Page2 = 0 Then now_Total_Page2 = 1
        End If
        If Int(page) > 1 And page <= now_Total_Page2 Then
            where = Int(page)
            now_Limit = (where - 1) * PageRec
        Else
            where = 1
            now_Limit = 0
        End If

        now_Page2 = where
        Label_page2.Text = _LANGDATA("PAGE1") + ": " & where & " / " & now_Total_Page2
        sqlstr = "SELECT * FROM " + now_tab2 & cc & " ORDER BY c2_idx " & " LIMIT " & now_Limit & "," & PageRec
        now_Adapter2 = objMysql.query_mysql(sqlstr, "Adapter", MsgBoxResult.No)
        now_Adapter2.Fill(myDS, now_tab2)
        DataGridView_gcs.DataSource = myDS.Tables(now_tab2)
        ' Edit is hidden when the chosen main category has no sub rows, since there is nothing to
        ' edit.
        If now_Total_Rec2 = 0 Then
            Button_mdi2.Visible = False
        Else
            Button_mdi2.Visible = True
        End If
        Return True
    End Function

    Private Sub Button_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_add.Click
        ' Records which action opened the dialog before it is shown modally.
        mdi_mode = "add"
        Dim form1 As New Form_gcm_mdi()
        form1.ShowDialog()
        form1.Dispose()
    End Sub

    Private Sub Button_mdi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_mdi.Click
        mdi_mode = "mdi"
        Form_gcm_mdi.ShowDialog()
    End Sub

    Private Sub Button_up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_up.Click
        ' The page number from Tmy_ChgPage is checked again by update_list, so an out-of-range
        ' result goes back to page 1.
        Call update_list(Tmy_ChgPage("-", now_Page))
    End Sub

    Private Sub Button_np_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_np.Click
        Call update_list(Tmy_ChgPage("+", now_Page))
    End Sub

    Private Sub DataGridView_gcm_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView_gcm.CellClick
        Dim g1, gag As Object
        ' Reads the bound table by the grid row index, which assumes the grid rows stay in the
        ' table's order.
        g1 = DataGridView_gcm.CurrentRow.Index
        gag = DataGridView_gcm.DataSource.Rows(g1)
        ' Only the key is updated here; the sub list is reloaded from its first page without
        ' refreshing the main list.
        NOW_ca_sn = CInt(gag("ca_sn"))
        Call update_gcs_list(1)
    End Sub

    Private Sub Button_up2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_up2.Click
        ' Steps only the sub list, keeping the current main category.
        Call update_gcs_list(Tmy_ChgPage("-", now_Page2))
    End Sub

    Private Sub Button_np2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_np2.Click
        Call update_gcs_list(Tmy_ChgPage("+", now_Page2))
    End Sub

    Private Sub Button_add2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_add2.Click
        mdi_mode = "add"
        Dim form1 As New Form_gcs_mdi()
        form1.ShowDialog()
        form1.Dispose()
    End Sub

    Private Sub Button_mdi2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_mdi2.Click
        mdi_mode = "mdi"
        Form_gcs_mdi.ShowDialog()
    End Sub
End Class
