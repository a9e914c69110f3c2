''' <summary>
''' Shows the cust table one page at a time inside the main MDI window. On load it sets the row
''' filter, sizes the grid and group box to fit list_PageRec rows, and sets captions through
''' _LANGDATA. It then calls update_list(1), which counts the matching rows, works out the page
''' count, clamps the requested page and binds that page to the grid. The previous and next buttons
''' pass now_Page through Tmy_ChgPage back into update_list. The add and edit buttons set mdi_mode
''' and then open Form_cust_mdi as a modal dialog.
''' </summary>
Public Class Form_cust
    Public now_tab As String = "cust"
    Public now_Adapter
    Public now_Total_Rec As Integer
    Public now_Total_Page As Integer
    Public now_Page As Integer
    ''' <summary>
    ''' Appended straight after the table name in both queries, so it must begin with a space.
    ''' </summary>
    Public now_Where As String = ""
    Public mdi_mode As String = ""
    ''' <summary>
    ''' Sets both the LIMIT size and the grid height.
    ''' </summary>
    Public list_PageRec = 10

    Private Sub Form_cust_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Setting up the child form.
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        Me.MdiParent = main_win
        Me.WindowState = FormWindowState.Maximized

        now_Where = " WHERE ct_sn >0 "
        ' Leaves room for the header row. With a row height of 22, this gives 22 * 11.5 - 10 =
        ' 243.
        DataGridView_cust.Height = DataGridView_cust.RowTemplate.Height * (list_PageRec + 1.5) - 10
        GroupBox_cust.Height = DataGridView_cust.Height + 60
        GroupBox_cust.Anchor = AnchorStyles.Bottom Or AnchorStyles.Top Or AnchorStyles.Right Or AnchorStyles.Left
        GroupBox_cust.Location = New Point((Me.Size.Width - GroupBox_cust.Width) / 2, (Me.Size.Height - GroupBox_cust.Height) / 2)

        Me.Text = _LANGDATA("CUST_MENU")
        GroupBox_cust.Text = _LANGDATA("CUST_MENU")
        Button_up.Text = _LANGDATA("PREVPAGE")
        Button_np.Text = _LANGDATA("NEXTPAGE")
        Button_add.Text = _LANGDATA("ADD")
        Button_mdi.Text = _LANGDATA("EDIT")


        ' Must run before the column setup below, because the columns come from the bound table's
        ' fields.
        update_list(1)

        'ct_sn - 資料表sn
        'ct_no - 編號
        'ct_name  - 名稱
        'ct_tel  - 電話
        'ct_add_str - 地址
        'ct_add_a1 - 收貨人1 (PRO)
        'ct_add_a2 - 收貨人2 (PRO)
        'ct_bdate  - 生日
        'ct_mail  - EMAIL
        'ct_cc  - 幣別
        'ct_w2  - 星期幾
        'ct_rec_man - 輸入人員
        'ct_rec_date - 輸入時間

        Call PelratecUtil.MyCloseDataGridViewSort(DataGridView_cust, "")

        DataGridView_cust.Columns("ct_sn").Visible = False
        DataGridView_cust.Columns("ct_add_str").Visible = False
        DataGridView_cust.Columns("ct_add_a1").Visible = False
        DataGridView_cust.Columns("ct_add_a2").Visible = False
        DataGridView_cust.Columns("ct_add_str").Visible = False

        DataGridView_cust.Columns("ct_no").HeaderText = _LANGDATA("ID")
        DataGridView_cust.Columns("ct_name").HeaderText = _LANGDATA("NAME0")
        DataGridView_cust.Columns("ct_tel").HeaderText = _LANGDATA("TEL0")
        DataGridView_cust.Columns("ct_bdate").HeaderText = _LANGDATA("BDATE")
        DataGridView_cust.Columns("ct_bdate").DefaultCellStyle.Format = _MyConfig.get_config("DateFormat", "")
        DataGridView_cust.Columns("ct_no").Width = 90
        DataGridView_cust.Columns("ct_name").Width = 120
        DataGridView_cust.Columns("ct_tel").Width = 126

    End Sub


    ''' <summary>
    ''' Sets now_Total_Rec, now_Total_Page and now_Page, then replaces the grid's data source with
    ''' one freshly filled page.
    ''' </summary>
    Function update_list(ByVal page) As Object

        Dim t_page_rec = list_PageRec
        Dim t_page As Object
        Dim t_start As Integer
        Dim inputdata As New DataSet
        Dim sqlcmd As Object = ""

        '總比數
        sqlcmd = "SELECT count(*) FROM " & now_tab & now_Where
        now_Total_Rec = objMysql.query_mysql(sqlcmd, "one", MsgBoxResult.No)
        '總頁數 - 看總比數無條件進度

        t_page = now_Total_Rec / t_page_rec

        ' Rounds the page count up. For example, 25 rows gives 2.5, which becomes 3 pages. With 0
        ' rows the count stays at 1 page.
        If Int(t_page) < t_page Then
            now_Total_Page = Int(t_page) + 1
        Else
            now_Total_Page = t_page

            If now_Total_Page = 0 Then
                now_Total_Page = 1
            End If

        End If

        ' A page of 1 or less, or one past the last page, falls back to page 1. For example, page
        ' 3 starts at row offset 20.
        If Int(page) > 1 And page <= now_Total_Page Then
            t_page = Int(page)
            t_start = (t_page - 1) * t_page_rec
        Else
            t_page = 1
            t_start = 0
        End If

        now_Page = t_page

        Label_page.Text = _LANGDATA("PAGE1") & ": " & t_page & " / " & now_Total_Page
        ' MySQL LIMIT takes the offset first and then the row count.
        sqlcmd = "SELECT * FROM " & now_tab & now_Where & " ORDER BY ct_sn " & " LIMIT " & t_start & "," & t_page_rec
        now_Adapter = objMysql.query_mysql(sqlcmd, "Adapter", MsgBoxResult.No)
        now_Adapter.Fill(inputdata, now_tab)

        ' DataSet 傳回 Data
        DataGridView_cust.DataSource = inputdata.Tables(now_tab)

        ' Hides the edit button when no rows match.
        If now_Total_Rec = 0 Then
            Button_mdi.Visible = False
        Else
            Button_mdi.Visible = True
        End If

        Return True
    End Function


    Private Sub Button_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_add.Click
        mdi_mode = "add"
        ' Uses a new instance and disposes it once the dialog closes.
        Dim nwin_mdi As New Form_cust_mdi()

        nwin_mdi.ShowDialog()
        nwin_mdi.Dispose()
    End Sub

    Private Sub Button_mdi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_mdi.Click
        mdi_mode = "mdi"
        ' Uses the form's default instance, which is not disposed here.
        Form_cust_mdi.ShowDialog()
    End Sub

    Private Sub Button_up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_up.Click
        ' An out-of-range result from Tmy_ChgPage is reset to page 1 by update_list.
        update_list(Tmy_ChgPage("-", now_Page))
    End Sub

    Private Sub Button_np_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_np.Click
        update_list(Tmy_ChgPage("+", now_Page))
    End Sub
End Class
