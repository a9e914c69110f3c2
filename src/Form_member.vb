Public Class Form_member
    ''' <summary>
    ''' now_tab names both the table that is queried and the DataSet table that is bound to the
    ''' grid. now_Where is appended right after the table name with no separator, so it must be
    ''' empty or start with a space.
    ''' </summary>
    Public now_tab As String = "pos_user"
    Public now_Adapter
    Public now_Total_Rec As Integer
    Public now_Total_Page As Integer
    ''' <summary>
    ''' now_Page holds the page actually shown after update_list clamps the request, and the
    ''' previous and next buttons step from this value.
    ''' </summary>
    Public now_Page As Integer
    Public now_Where As String = ""
    Public mdi_mode As String = ""
    ''' <summary>
    ''' list_PageRec sets both the LIMIT row count in update_list and the grid height at load.
    ''' </summary>
    Public list_PageRec = 10 '一頁筆數

    Private Sub Form_member_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        '設定MDI父視窗
        Me.MdiParent = main_win
        '顯示時放大
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized

        '設定高度
        DataGridView_member.Height = ((DataGridView_member.RowTemplate.Height) * (list_PageRec + 1.5)) - 10 '(10*23.5)-10
        ' The grid is sized for list_PageRec rows plus 1.5 extra rows, minus 10, and the group box
        ' is kept 60 pixels taller. For example, with a 20-pixel row template the grid is
        ' 20*11.5-10 = 220 and the box is 280.
        GroupBox_member.Height = DataGridView_member.Height + 60 '注意需合DataGridView同高度 (10*23.5)-10+60

        '浮動調整
        GroupBox_member.Anchor = (AnchorStyles.Left Or AnchorStyles.Right _
        Or AnchorStyles.Top Or AnchorStyles.Bottom)

        '置中
        Me.GroupBox_member.Location = New Point((Me.Size.Width - Me.GroupBox_member.Width) / 2, (Me.Size.Height - Me.GroupBox_member.Height) / 2)

        '多語份文字
        Me.Text = _LANGDATA.Item("MEMB_MENU")
        Me.GroupBox_member.Text = _LANGDATA.Item("MEMB_MENU")
        Me.Button_up.Text = _LANGDATA.Item("PREVPAGE")
        Me.Button_np.Text = _LANGDATA.Item("NEXTPAGE")
        Me.Button_add.Text = _LANGDATA.Item("ADD")
        Me.Button_mdi.Text = _LANGDATA.Item("EDIT")

        '更新列表
        update_list(1)

        '關閉排序
        PelratecUtil.MyCloseDataGridViewSort(DataGridView_member, "")

        ' These columns only exist after update_list has bound the DataSource, so this setup must
        ' come after that call.
        DataGridView_member.Columns("ur_sn").Visible = False '隱藏ur_sn欄位
        DataGridView_member.Columns("ur_pwd").Visible = False '隱藏ur_pwd欄位
        DataGridView_member.Columns("ur_power").Visible = False '隱藏ur_power欄位
        DataGridView_member.Columns("ur_quit").Visible = False '隱藏ur_quit欄位

        DataGridView_member.Columns("ur_id").HeaderText = _LANGDATA.Item("ACCOUNTID")
        DataGridView_member.Columns("ur_name").HeaderText = _LANGDATA.Item("NAME0")

        DataGridView_member.Columns("ur_id").Width = 100
        ' The name column takes the grid width minus 144, which leaves room for the 100-pixel id
        ' column plus 44.
        DataGridView_member.Columns("ur_name").Width = (DataGridView_member.Width - 144)
    End Sub
    ''' <summary>
    ''' Counts the matching rows, derives the page count, clamps the requested page, then fetches
    ''' and binds only that page's rows; it always returns True.
    ''' </summary>
    Function update_list(ByVal page)

        Dim l_PageRec As Object = list_PageRec
        Dim l_Page As Object
        Dim l_RecStar As Integer
        Dim mySQL As Object = ""
        Dim ds As New DataSet

        mySQL = ""

        '設定全部紀錄
        mySQL = "SELECT count(*) FROM " & now_tab & now_Where
        now_Total_Rec = objMysql.query_mysql(mySQL, "one", MsgBoxResult.No) '取得全部紀錄
        '取得總頁數
        Dim l_rc = now_Total_Rec / l_PageRec
        ' This is ceiling division. 25 records give 2.5, which rounds up to 3 pages, while 20
        ' records give exactly 2. Zero records would give 0 pages, which is forced to 1.
        If Int(l_rc) < l_rc Then
            now_Total_Page = Int(l_rc) + 1
        Else
            now_Total_Page = l_rc
            If now_Total_Page = 0 Then '如果總頁數=0 設成第1頁
                now_Total_Page = 1
            End If
        End If
        '判斷頁數是否超過總頁數
        If Int(page) > 1 And page <= now_Total_Page Then '目標頁數大於1 並且小於總頁數
            l_Page = Int(page)
            l_RecStar = (l_Page - 1) * l_PageRec
        Else
            l_Page = 1
            l_RecStar = 0
        End If
        now_Page = l_Page
        Label_page.Text = _LANGDATA.Item("PAGE1") & ": " & l_Page & " / " & now_Total_Page

        ' Ordering by ur_sn keeps page boundaries consistent between LIMIT offset,count queries.
        mySQL = "SELECT * FROM " & now_tab & now_Where & " ORDER BY ur_sn " & " LIMIT " & l_RecStar & "," & l_PageRec

        now_Adapter = objMysql.query_mysql(mySQL, "Adapter", MsgBoxResult.No)
        now_Adapter.Fill(ds, now_tab)
        DataGridView_member.DataSource = ds.Tables(now_tab)

        ' The edit button is shown only when at least one record matches.
        If now_Total_Rec = 0 Then '如果全部無資料
            Button_mdi.Visible = False
        Else
            Button_mdi.Visible = True
        End If

        Return True
    End Function

    Private Sub Button_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_add.Click
        ' Add creates a new dialog instance and disposes it after it closes, whereas edit shows
        ' the default instance.
        mdi_mode = "add"
        Dim d As New Form_member_mdi()
        d.ShowDialog()
        d.Dispose()
    End Sub

    Private Sub Button_mdi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_mdi.Click
        mdi_mode = "mdi"
        Form_member_mdi.ShowDialog()
    End Sub

    Private Sub Button_up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_up.Click
        ' update_list clamps whatever page Tmy_ChgPage returns, so an out-of-range result shows
        ' page 1.
        update_list(Tmy_ChgPage("-", now_Page))
    End Sub

    Private Sub Button_np_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_np.Click
        update_list(Tmy_ChgPage("+", now_Page))
    End Sub
End Class
