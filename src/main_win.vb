' An MDI main window for a point-of-sale program. On load it checks the database connection and
' may show the config dialog. It then builds the global config and registers each menu key with
' its form and its menu item in Forms_info and Menu_info. Every key starts with no permission, and
' the login form is shown. upd_menu turns the menu items on or off from Power_info. OpenMyChildren
' shows one maximized MDI child and closes the others. POS and stock run as modal dialogs.
Imports System.Data.OleDb
Public Class main_win

    Private Sub main_win_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
    End Sub

    Private Sub main_win_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Leave
    End Sub


    Sub main_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' OpenConfig is a 0/1 flag. It becomes 1 when conn_mysql(0) returns False or when the
        ' first argument is /config, and then the config dialog opens before the global config is
        ' built.
        Dim OpenConfig = 0
        ' 位置設左上角
        Me.Left = 0
        Me.Top = 0


        ' 設定最大化
        Me.WindowState = FormWindowState.Maximized

        Dim args = System.Environment.GetCommandLineArgs()


        PelratecUtil.SetLang("init")

        If objMysql.conn_mysql(0) = False Then
            OpenConfig = 1
        End If

        ' 檢查命令行參數 有就降開啟設定檔
        If OpenConfig = 0 AndAlso UBound(args) > 0 Then
            If args(1) = "/config" Then
                OpenConfig = 1

            End If
        End If

        If OpenConfig = 1 Then

            ' In mode 0 the logout item is disabled. Menu_info is filled further down, so this
            ' call may have no menu entries to reset.
            upd_menu(0)
            Form_config.ShowDialog()

        End If


        ' 讀取全域參數
        _MyConfig = New _PelratecConfig()

        ' 初始化
        PelratecUtil.SetPostArea()
        ' Passing Nothing makes CloseMyChildren close every MDI child.
        CloseMyChildren(Nothing)


        _MyConfig.TmpTo_config("LogMode", 0)
        _MyConfig.TmpTo_config("Form_EnKb", 0)

        _MyConfig.TmpTo_config("DateFormat", "yyyy/MM/dd")


        ' 設定預設客戶
        _MyDefault("ct_sn") = -1
        _MyDefault("ct_name") = _LANGDATA("DEFAULTCUST")

        Dim ttmp

        ' 設定選單   
        ' sys
        ttmp = "sys"
        Forms_info.Add(ttmp, Form_sys)
        Menu_info.Add(ttmp, ToolStripMenuItem_sys)
        ToolStripMenuItem_sys.Text = _LANGDATA("SYS_MENU")

        ' memb
        ttmp = "memb"
        Forms_info.Add(ttmp, Form_member)
        Menu_info.Add(ttmp, ToolStripMenuItem_member)
        ToolStripMenuItem_member.Text = _LANGDATA("MEMB_MENU")


        '客戶資料
        ' cust
        ttmp = "cust"
        Forms_info.Add(ttmp, Form_cust)
        Menu_info.Add(ttmp, ToolStripMenuItem_cust)
        ToolStripMenuItem_cust.Text = _LANGDATA("CUST_MENU")


        '商品相關
        ttmp = "goods"
        Forms_info.Add(ttmp, Form_goods)
        Menu_info.Add(ttmp, ToolStripMenuItem_goods)
        ToolStripMenuItem_goods.Text = _LANGDATA("GOODS_MENU")

        類別管理ToolStripMenuItem.Text = _LANGDATA("GOODS_CAT_MENU")
        商品管理ToolStripMenuItem.Text = _LANGDATA("GOODS_MENU")

        ' pos
        ttmp = "pos"
        Forms_info.Add(ttmp, Form_pos)
        Menu_info.Add(ttmp, ToolStripMenuItem_POS)
        ToolStripMenuItem_POS.Text = _LANGDATA("POS_MENU")


        '-------------------------------------------

        'allreport

        ttmp = "allreport"

        Menu_info.Add(ttmp, ToolStripMenuItem_ALLREPORT)
        ToolStripMenuItem_ALLREPORT.Text = _LANGDATA("ALLREPORT")
        ToolStripMenuItem_SELLREPORT.Text = _LANGDATA("SELLREPORT")

        DEPREORTToolStripMenuItem.Text = _LANGDATA("DEPREORT")
        DETAILREORTToolStripMenuItem.Text = _LANGDATA("DETAILREORT")


        ' Each key in Menu_info must have an entry in Power_info, because upd_menu reads
        ' Power_info by the same keys. Pow_tmp gets the same keys, all False.
        For Each ttmp In Menu_info
            Power_info.Add(ttmp.key, False)
            Pow_tmp.Add(ttmp.key, False)

        Next

        ToolStripMenuItem_logout.Text = _LANGDATA("LOGOUT")


        ' 加入無名
        _MEMBER_INFO.Clear()
        _MEMBER_INFO.Add("SN", -1)
        _MEMBER_INFO.Add("NAME", _LANGDATA("UNKNOWN"))


        ToolStripMenuItem_readme.Text = _LANGDATA("ABOUT")
        ToolStripMenuItem_about.Text = _LANGDATA("ABOUTPROG")

        ' Every menu stays disabled until upd_menu is called with mode 1 after Power_info has been
        ' filled.
        upd_menu(0)

        ' The parent and the maximized state are set before Show, as in OpenMyChildren: Mono
        ' recreates a shown child's window when its own Load sets the parent (Load then runs twice)
        ' and maximizes it only after Load, which lays out for the smaller size.
        Form_login.MdiParent = Me
        Form_login.WindowState = FormWindowState.Maximized
        Form_login.Show()
        Form_login.Focus()


        SetGcmSel("", "", "init")

        ' The title joins the application title and INVOICE_PRINT_TITLE. For example, a title
        ' "POS" and a value "Shop A" give "POS::Shop A".
        Me.Text = My.Application.Info.Title + "::" & _MyConfig.get_config("INVOICE_PRINT_TITLE", "")


    End Sub
    '
    Function upd_menu(ByVal mode)
        Dim tmp

        For Each tmp In Menu_info
            If mode = 1 Then
                tmp.Value.Enabled = Power_info(tmp.key)
            Else
                tmp.Value.Enabled = False
                Power_info(tmp.key) = False
            End If
        Next

        If mode = 0 OrElse _MEMBER_INFO("SN") <= 0 Then
            ToolStripMenuItem_logout.Text = _LANGDATA("LOGOUT")
            ToolStripMenuItem_logout.Enabled = False
        Else
            ToolStripMenuItem_logout.Text = "[" + _MEMBER_INFO("NAME") + "]" + _LANGDATA("LOGOUT")
            ToolStripMenuItem_logout.Enabled = True
        End If

        Return ""
    End Function


    '
    Private Sub ToolStripMenuItem_sys_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem_sys.Click

        OpenMyChildren(Form_sys)

    End Sub

    '人員權限
    Private Sub ToolStripMenuItem_member_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem_member.Click

        OpenMyChildren(Form_member)

    End Sub
    '
    '客戶資料
    Private Sub ToolStripMenuItem_cust_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem_cust.Click

        OpenMyChildren(Form_cust)
    End Sub
    '
    ' 商品相關
    Private Sub 類別管理ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 類別管理ToolStripMenuItem.Click

        OpenMyChildren(Form_goods_cat_main)

    End Sub
    '
    Private Sub 商品管理ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 商品管理ToolStripMenuItem.Click

        OpenMyChildren(Form_goods)

    End Sub
    '
    ' POS收銀
    Private Sub ToolStripMenuItem_POS_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem_POS.Click

        ' Every MDI child is closed before the modal POS window opens.
        CloseMyChildren(Nothing)

        Dim pos As Form_pos
        pos = New Form_pos()

        pos.ShowDialog()
        ' Disposed here, not by Mono's finalizer: there its Dispose lets go of the windows it owns
        ' and lays them out with fonts already finalized, which ends the program.
        pos.Dispose()


    End Sub
    '
    '登出
    Private Sub ToolStripMenuItem_logout_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem_logout.Click
        ' Logout clears all permissions and resets LogMode to 0 before the login form comes back.
        upd_menu(0)
        _MyConfig.TmpTo_config("LogMode", 0)
        OpenMyChildren(Form_login)
    End Sub
    Private Sub ToolStripMenuItem_SELLREPORT_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem_SELLREPORT.Click
        OpenMyChildren(Form_SELLREPORT)
    End Sub
    '
    Private Function OpenMyChildren(ByVal FromObj)
        ' Set before Show, for Mono (see main_Load).
        FromObj.MdiParent = Me
        FromObj.WindowState = FormWindowState.Maximized
        FromObj.Show()
        FromObj.Focus()

        CloseMyChildren(FromObj)

        Return ""
    End Function
    '
    '關於本程式
    Private Sub ToolStripMenuItem_about_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem_about.Click
        AboutBox1.ShowDialog()
    End Sub

    Private Sub DEPREORTToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DEPREORTToolStripMenuItem.Click
        OpenMyChildren(Form_DEPREORT)
    End Sub

    Private Sub DETAILREORTToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DETAILREORTToolStripMenuItem.Click
        OpenMyChildren(Form_DETAIL_REORT)
    End Sub

    Private Function CloseMyChildren(ByVal FromObj)

        Dim tmp

        ' Children are matched by Name, not by reference. Any child whose Name equals the target's
        ' survives the loop.
        For Each tmp In Me.MdiChildren
            If FromObj Is Nothing OrElse Not tmp.name = FromObj.name Then

                tmp.close()
            End If
        Next

        Return ""

    End Function


    Private Sub Button_test_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_test.Click

        ' Each click makes a new stock form and shows it modally.
        Dim stock As New Form_stock()

        stock.ShowDialog()

    End Sub
End Class
