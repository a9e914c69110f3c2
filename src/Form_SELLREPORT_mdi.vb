''' <summary>
''' Shows the details of one sale in a window placed over the goods group box of Form_SELLREPORT,
''' which it hides while open. On load it reads the current row of that form's list grid, fills the
''' header text boxes and total labels from that row, and stores the order number in OmNo.
''' SetBuyList then uses OmNo to query the order's detail lines into ListView_buy, so OmNo must be
''' set before that call. Closing through Button2 shows the group box again before this form closes.
''' </summary>
Public Class Form_SELLREPORT_mdi

    Public now_tab = Form_SELLREPORT.now_tab
    ''' <summary>
    ''' Order number of the selected sale. Load sets it and SetBuyList reads it to filter the detail
    ''' query.
    ''' </summary>
    Public OmNo
    Public lang_id = _LANGDATA("ID")
    Public lang_name = _LANGDATA("NAME1")
    Private Sub Form_SELLREPORT_mdi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Form_SELLREPORT.GroupBox_goods.Visible = False
        Dim X, Y
        ' Offsets from the hidden group box let this form cover it: a box at (5, 10) puts the form
        ' at (15, 88).
        X = Form_SELLREPORT.GroupBox_goods.Location.X + 10
        Y = Form_SELLREPORT.GroupBox_goods.Location.Y + 78

        Me.Width = Form_SELLREPORT.GroupBox_goods.Width - 8
        Me.Height = Form_SELLREPORT.GroupBox_goods.Height - 26

        Me.Location = New Point(X, Y)
        GroupBox_sell.Width = Me.Width - 20
        GroupBox_sell.Height = Me.Height - 20

        Dim selectedRowIndex
        Dim row
        ' A row must be current in the list grid; its index is used directly as a row index into
        ' the grid's DataSource.
        selectedRowIndex = Form_SELLREPORT.DataGridView_list.CurrentRow.Index
        row = Form_SELLREPORT.DataGridView_list.DataSource.Rows(selectedRowIndex)

        OmNo = row("om_no")
        GroupBox_sell.Text = row("om_bill_sn") & _LANGDATA("DETAIL")

        ' Centres the panel horizontally: a form 600 wide with a 400-wide panel gives X = 100.
        Panel_top.Location = New Point((Me.Size.Width - Panel_top.Width) / 2, Panel_top.Location.Y)
        Panel_top.Height = GroupBox_sell.Height - 60
        Button2.Text = _LANGDATA("CLOSE")
        ' Keeps the close button 20 pixels above the bottom edge of the sale group box.
        Button2.Location = New Point(Button2.Location.X, GroupBox_sell.Location.Y + GroupBox_sell.Height - Button2.Height - 20)


        ' Date and time both come from the one om_date value, split by two format strings.
        TextBox_Date.Text = Format(row("om_date"), "yyyy-MM-dd")
        TextBox_time.Text = Format(row("om_date"), "HH:mm:ss")
        TextBox_ct_name.Text = row("ct_name")
        TextBox_invoice_sn.Text = row("om_invoice_sn")
        TextBox_UNO.Text = row("om_uno")
        TextBox_print_rank.Text = row("pos_print_rank")

        Dim buy_color = Color.FromArgb(255, 255, 221)
        Label_Smoney_til.Text = _LANGDATA("AMOUNT1")
        Label_Sdiscount_til.Text = _LANGDATA("DISCOUNT_INPUT")
        Label_Odiscount_til.Text = _LANGDATA("SHOPING_DISCOUNT")
        Label_paymoney_til.Text = _LANGDATA("COLLECTIONSS")

        Label_Smoney_val.Text = row("om_money")
        Label_Sdiscount_val.Text = row("om_Sdiscount")
        Label_Odiscount_val.Text = row("om_Odiscount")
        Label_paymoney_val.Text = row("om_Smoney")
        ' Must run after OmNo is set above, since the detail query filters on it.
        SetBuyList(ListView_buy, buy_color)
        If Form_SELLREPORT.mdi_mode = "detail" Then
        ElseIf Form_SELLREPORT.mdi_mode = "mdi" Then
        End If

    End Sub
    ''' <summary>
    ''' Rebuilds the list view's columns and rows for the current OmNo and colours Panel_pay to
    ''' match; the return value is always an empty string.
    ''' </summary>
    Private Function SetBuyList(ByVal LVObj As ListView, ByVal Mycolor As Color)
        Const MyColumh_1 = 40, MyColumh_2 = 240, MyColumh_3 = 80, MyColumh_4 = 80, MyColumh_5 = 90
        Dim MyRows = 25
        With LVObj
            Dim ch1 As New ColumnHeader()
            Dim ch2 As New ColumnHeader()
            Dim ch3 As New ColumnHeader()
            Dim ch4 As New ColumnHeader()
            Dim ch5 As New ColumnHeader()
            Dim ch6 As New ColumnHeader()

            .MultiSelect = False '多重選取
            .View = View.Details '清單檢視
            .GridLines = True '格線
            .FullRowSelect = True '整列選取
            .HeaderStyle = ColumnHeaderStyle.None '無標題
            .BackColor = Mycolor
            Panel_pay.BackColor = Mycolor
            ' Sizes the list for 25 rows: 25 * 10 + 25 * 0.4 = 260 pixels.
            .Height = (MyRows * 10) + (MyRows * 0.4)
            ' Places Panel_pay 3 pixels below the list, so the list height must be set first.
            Panel_pay.Location = New Point(.Location.X, .Location.Y + .Height + 3)
            .HideSelection = False
            ' Clears old columns and items so a second call does not duplicate them.
            .Clear()
            Dim il1 As New ImageList()
            ' A 1 by 25 image size forces each list row to be 25 pixels high.
            il1.ImageSize = New Size(1, MyRows)
            .SmallImageList = il1 '設定每列高度

            ch1.Width = MyColumh_1
            ch1.Text = "項"
            ch1.TextAlign = HorizontalAlignment.Center
            ch2.Width = MyColumh_2
            ch2.Text = "商品名稱"
            ch3.Width = MyColumh_3
            ch3.Text = "數量"
            ch3.TextAlign = HorizontalAlignment.Right
            ch4.Width = MyColumh_4
            ch4.Text = "單價"
            ch4.TextAlign = HorizontalAlignment.Right
            ch5.Width = MyColumh_5
            ch5.Text = "金額"
            ch5.TextAlign = HorizontalAlignment.Right

            .Columns.Add(ch1)
            .Columns.Add(ch2)
            .Columns.Add(ch3)
            .Columns.Add(ch4)
            .Columns.Add(ch5)

            Dim buy_row, buy_sql, row
            Dim row_num = 1
            ' Appending "" turns a Nothing OmNo into an empty string before escaping.
            buy_sql = "SELECT a.*,b.gs_name FROM goods_out_detail as a LEFT JOIN goods as b ON a.gs_sn=b.gs_sn WHERE om_no='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(OmNo & "") & "' ORDER BY od_no "
            buy_row = objMysql.query_mysql(buy_sql, "all", MsgBoxResult.No)
            For Each row In buy_row
                Dim item = row.value
                ' Val gives 0 for blank or non-numeric fields, so bad data shows as zero.
                Dim od_price = Val(item("od_price"))
                Dim od_amt = Val(item("od_amt"))
                Dim gs_name = PelratecUtil.ChkSpcGoods(item("gs_sn"), item("gs_name"))
                Dim mp As New ListViewItem()
                ' The line number counts up from 1 in od_no order, while Tag keeps the real od_no.
                mp.Text = row_num
                mp.Tag = item("od_no")
                mp.SubItems.Add(gs_name)
                mp.SubItems.Add(od_amt)
                mp.SubItems.Add(od_price)
                ' The line amount is price times quantity: 12.5 * 3 gives 37.5.
                mp.SubItems.Add(od_price * od_amt)
                .Items.Add(mp)
                row_num += 1
            Next
        End With

        Return ""
    End Function
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Shows the goods group box again, since Load hid it.
        Form_SELLREPORT.GroupBox_goods.Visible = True
        Me.Close()
    End Sub

    Private Sub Button1_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button_del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim MyMsg, Response
        MyMsg = _LANGDATA("DELNOTRESTORE") & "," & vbCrLf & vbCrLf
        MyMsg &= _LANGDATA("GOODS") & _LANGDATA("DELMSG0") & vbCrLf & vbCrLf
        MyMsg &= _LANGDATA("DELSURE")

        Response = MsgBox(MyMsg, MsgBoxStyle.YesNo)
        If Response = MsgBoxResult.Yes Then

        Else

        End If


    End Sub

End Class
