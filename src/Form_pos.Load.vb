' Prepares the point-of-sale screen on load and empties PayMoneyInfo on close. Loading maximizes
' the window, fills the date, time and cashier fields, starts the timer and sets the label texts
' from _LANGDATA. It then builds the on-screen keyboard in a panel under the pay panel and lays
' out the paging buttons for the category and goods areas. setGS runs before the goods paging
' buttons are sized, because their height is taken from TableLayoutPanel_gs.Height. The invoice
' serial field is set last, from configuration.
Partial Public Class Form_pos
    Private Sub Form_pos_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        '關閉程式
        PayMoneyInfo.Clear()

    End Sub


    Private Sub Form_pos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '視窗最大化
        WindowState = FormWindowState.Maximized
        ' With KeyPreview on, the form's key events fire before those of the focused control, so
        ' form-level key handling sees every keystroke.
        KeyPreview = True
        SetPosPrintRank("get")
        MainInputVar = TextBox_input
        ' The date uses the configured format, while the time always uses a fixed 24-hour pattern.
        TextBox_Date.Text = Format(Now, _MyConfig.get_config("DateFormat", ""))
        TextBox_time.Text = Format(Now, "HH:mm:ss")
        TextBox_ur_name.Text = _MEMBER_INFO.Item("NAME")
        SetCust(Nothing)
        '開始timer
        Timer1.Enabled = True
        Timer1.Start()

        '載入語言 <-----------
        Label_Date.Text = _LANGDATA.Item("DATE")
        Label_time.Text = _LANGDATA.Item("TIME")
        Label_ur_name.Text = _LANGDATA.Item("RECEIVES_THE_SILVER")
        Label_input.Text = _LANGDATA.Item("INPUT")
        Label8.Text = _LANGDATA.Item("CUST")
        Label7.Text = _LANGDATA.Item("SET_INVOICE")
        Label6.Text = _LANGDATA.Item("SET_OM_NSN")
        Label_print_arnk.Text = _LANGDATA.Item("POSPRINTRANK")

        setShoping("init", "")

        ' The keyboard panel is left-aligned with ListView_buy and starts 3 pixels below the
        ' bottom of Panel_pay. It takes the pay panel's width and a fixed 220-pixel height.
        Panel_main_kb.Location = New Point(ListView_buy.Location.X, Panel_pay.Location.Y + Panel_pay.Height + 3)
        Panel_main_kb.Width = Panel_pay.Width
        Panel_main_kb.Height = 220

        '----產生鍵盤
        Dim keyboard As New CreKeyBtn(Me, Panel_main_kb, "MAIN")
        '鍵盤-----crea---
        setGC()

        ' These are declared without a type and are reused. btn_h first sizes the category buttons
        ' and is later replaced by the computed goods button height.
        Dim btn_w, btn_h
        '核心key height
        btn_w = 42
        btn_h = 100
        With Button_gc_up
            .Text = _LANGDATA("PREVPAGE")
            .Height = btn_h
            .Width = btn_w
            AddHandler .Click, AddressOf ClassKbFunc_Page
        End With
        With Button_gc_np
            .Text = _LANGDATA("NEXTPAGE")
            .Height = btn_h
            .Width = btn_w
            AddHandler .Click, AddressOf ClassKbFunc_Page
        End With

        TableLayoutPanel_gs.Tag = 0
        setGS()
        Dim gs_btn_w, gs_gap
        '貨物lay bot　和　y軸　btm height
        gs_btn_w = 42
        ' Four goods paging buttons share the table's height: each is a quarter of it, floored,
        ' minus this gap. For example, a 300-pixel table gives Int(75) - 4 = 71.
        gs_gap = 4

        '計算　tablelayout　高
        btn_h = Int(TableLayoutPanel_gs.Height / 4) - gs_gap
        '基本x軸
        Dim gs_x
        ' One pixel past the table's right edge, so the paging buttons form a column beside it.
        gs_x = TableLayoutPanel_gs.Location.X + TableLayoutPanel_gs.Width + 1

        '基本y軸
        Dim gs_y
        gs_y = TableLayoutPanel_gs.Location.Y

        '副控制區　貨架.tilte 
        Label_gc_title.Width = TableLayoutPanel_gs.Width + gs_btn_w


        With Button_gs_top
            .Location = New Point(gs_x, gs_y)
            .Text = _LANGDATA("TOPPAGE")
            .Height = btn_h
            .Width = gs_btn_w
            .Tag = 1
            AddHandler .Click, AddressOf GoodsKbFunc_Page
        End With
        ' Each step moves down one button height plus the gap. With 71, the tops fall at y, y+75,
        ' y+150 and y+225, and the last bottom at y+296, inside a 300-pixel table.
        gs_y = gs_y + (btn_h + gs_gap)
        With Button_gs_up
            .Location = New Point(gs_x, gs_y)
            .Text = _LANGDATA("PREVPAGE")
            .Height = btn_h
            .Width = gs_btn_w
            AddHandler .Click, AddressOf GoodsKbFunc_Page
        End With
        gs_y = gs_y + (btn_h + gs_gap)
        With Button_gs_np
            .Location = New Point(gs_x, gs_y)
            .Text = _LANGDATA("NEXTPAGE")
            .Height = btn_h
            .Width = gs_btn_w
            AddHandler .Click, AddressOf GoodsKbFunc_Page
        End With
        gs_y = gs_y + (btn_h + gs_gap)
        With Button_gs_end
            .Location = New Point(gs_x, gs_y)
            .Text = _LANGDATA("ENDPAGE")
            .Height = btn_h
            .Width = gs_btn_w
            AddHandler .Click, AddressOf GoodsKbFunc_Page
        End With

        '====== buy listview reder 排序
        ListView_buy.ListViewItemSorter = New ListViewItemComparer(0, 0)


        RunPosKeyFunc("ChgFocus")

        ' The serial is filled only when INVOICE_PRINT_YN is 1. Otherwise the field is blanked.
        If _MyConfig.get_config("INVOICE_PRINT_YN", "cont1") = 1 Then
            TextBox_invoice_sn.Text = Trim(_MyConfig.get_config("INVOICE_SN", "cont1"))
        Else
            TextBox_invoice_sn.Text = ""
        End If


    End Sub


End Class
