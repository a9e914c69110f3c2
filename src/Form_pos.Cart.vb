' Runs the point-of-sale cart: a single command string, compared in lower case, selects what
' happens to the cart ListView. "init" sets up the columns and labels. "add", "del",
' "return_goods" and "clean" hand the work to a TshopCar built over the list. The discount
' commands change rows and then re-enter through "UpdatePayInfo", which recomputes the total
' labels and rebuilds _POS_SHOP_LIST. "moneycheckout" copies the totals into PayMoneyInfo and
' shows Form_checkout; on confirmation, "moneycheckout_save" writes the order to MySQL, lowers
' stock, optionally prints labels and the invoice, and then clears the cart.
Imports MySql.Data.MySqlClient

Partial Public Class Form_pos
    ''' <summary>
    ''' com is lower-cased before matching, so the recursive calls passing "UpdatePayInfo" reach the
    ''' "updatepayinfo" case; obj is only used by "add", and the other callers pass an empty string.
    ''' </summary>
    Public Sub setShoping(ByVal com, ByVal obj)
        Dim myCar As Object = Nothing
        Dim ObjLV As Object = ListView_buy
        Dim stext As Object = MainInputVar
        ' A fresh TshopCar wraps the same ListView on every command except "init", so myCar stays
        ' Nothing there and must not be used in that case.
        If Not com.ToLower = "init" Then
            myCar = New TshopCar(Me, ObjLV)
        End If
        Select Case com.ToLower
            Case "init"
                Dim mm_H As Object = 32
                '參考mm_H設定LISTVIEW欄目的寬.要*0.4 才接近
                Dim myC1 As New ColumnHeader
                Dim myC2 As New ColumnHeader
                Dim myC3 As New ColumnHeader
                Dim myC4 As New ColumnHeader
                Dim myC5 As New ColumnHeader
                Dim myC6 As New ColumnHeader
                Dim myColor As Object = Color.FromArgb(255, 255, 221)
                Label1.Text = _LANGDATA.Item("RANK1")
                Label2.Text = _LANGDATA.Item("GOODS")
                Label3.Text = _LANGDATA.Item("AMT")
                Label4.Text = _LANGDATA.Item("PRICE1")
                Label5.Text = _LANGDATA.Item("AMOUNT0")
                Label_SHOPING_DISCOUNT.Text = _LANGDATA.Item("SHOPING_DISCOUNT")
                Label_Smoney_til.Text = _LANGDATA.Item("AMOUNT1")
                Label_Sdiscount_til.Text = _LANGDATA.Item("DISCOUNT_INPUT")
                Label_Odiscount_til.Text = _LANGDATA.Item("SHOPING_DISCOUNT")
                Label_paymoney_til.Text = _LANGDATA.Item("COLLECTIONSS")
                ''''''''''
                ObjLV.MultiSelect = False
                ObjLV.View = View.Details
                ObjLV.GridLines = True
                ObjLV.FullRowSelect = True
                ObjLV.HeaderStyle = ColumnHeaderStyle.None
                ObjLV.BackColor = myColor
                Panel_pay.BackColor = myColor

                ' Sized for ten rows of mm_H pixels plus a small margin: 32*10 + 32*0.4 = 332.8,
                ' which becomes an integer height when assigned.
                ObjLV.Height = (mm_H * 10) + (mm_H * 0.4)
                ' Must follow the height change, because the pay panel is placed 3 pixels below
                ' the list's new bottom edge.
                Panel_pay.Location = New Point(ObjLV.Location.X, ObjLV.Location.Y + ObjLV.Height + 3)

                ObjLV.HideSelection = False
                ObjLV.Clear()

                Dim myList1 As New ImageList
                ' The 1-pixel-wide, mm_H-tall images only force each Details-view row to be 32
                ' pixels tall.
                myList1.ImageSize = New Size(1, mm_H)

                ObjLV.SmallImageList = myList1

                myC1.Width = 40
                myC1.Text = "項"
                myC1.TextAlign = HorizontalAlignment.Center


                myC2.Width = 240
                myC2.Text = "商品名稱"

                myC3.Width = 50
                myC3.Text = "數量"
                myC3.TextAlign = HorizontalAlignment.Right

                myC4.Width = 70
                myC4.Text = "單價"
                myC4.TextAlign = HorizontalAlignment.Right

                myC6.Width = 50
                myC6.Text = "折扣"
                myC6.TextAlign = HorizontalAlignment.Right

                myC5.Width = 79
                myC5.Text = "金額"
                myC5.TextAlign = HorizontalAlignment.Right

                ' Columns are added with myC6 before myC5, so sub-item indices are 0 rank, 1 name,
                ' 2 quantity, 3 price, 4 discount and 5 amount; the update, discount and save code
                ' read these indices.
                ObjLV.Columns.Add(myC1)
                ObjLV.Columns.Add(myC2)
                ObjLV.Columns.Add(myC3)
                ObjLV.Columns.Add(myC4)
                ObjLV.Columns.Add(myC6)
                ObjLV.Columns.Add(myC5)

            Case "add"
                myCar.addItem(obj)

            Case "clean"
                ' Besides emptying the rows, clean blanks the input, tax ID and invoice boxes,
                ' zeroes all four total labels and clears the customer.
                myCar.cleanItem()
                stext.text = ""
                TextBox_UNO.Text = ""
                TextBox_invoice_sn.Text = ""
                Label_Smoney_val.Text = 0
                Label_Sdiscount_val.Text = 0
                Label_Odiscount_val.Text = 0
                Label_paymoney_val.Text = 0
                SetCust(Nothing)

            Case "del"
                myCar.delItem(Trim(_LANGDATA.Item("CHOICEDELITEM")))

            Case "return_goods"
                myCar.return_goods(Trim(_LANGDATA.Item("CHOICERGITEM")))

            Case "updatepayinfo"
                '刷新shopcar 累計部份
                Dim i As Object = ObjLV.Items.Count
                Dim kk As Object
                Dim mysum As Object = 0
                Dim discount As Object
                Dim odiscount As Object
                ' Cleared first because entries are keyed by zero-based row index, so rows removed
                ' since the last refresh would otherwise leave stale entries.
                _POS_SHOP_LIST.Clear()
                For kk = 0 To i - 1
                    ' Val turns a blank or non-numeric amount cell into 0, so such a row adds
                    ' nothing to the sum.
                    mysum = mysum + Val(ObjLV.Items(kk).SubItems.Item(5).Text)
                    ' Rows are renumbered from 1 on each refresh, which keeps the rank column
                    ' continuous after a deletion.
                    ObjLV.Items(kk).text = kk + 1
                    Dim shoplistX As New Dictionary(Of String, Object)
                    shoplistX.Item("NAME") = ObjLV.Items(kk).SubItems.Item(1).Text
                    shoplistX.Item("AMT") = ObjLV.Items(kk).SubItems.Item(2).Text
                    shoplistX.Item("PRICE") = ObjLV.Items(kk).SubItems.Item(3).Text
                    shoplistX.Item("DISCOUNT") = ObjLV.Items(kk).SubItems.Item(4).Text
                    shoplistX.Item("MONEY") = ObjLV.Items(kk).SubItems.Item(5).Text
                    _POS_SHOP_LIST.Item(kk) = shoplistX
                Next

                ''''''''''''''''''''''''''''''''''''''''
                Label_Smoney_val.Text = Val(mysum)

                discount = Val(Label_Sdiscount_val.Text)
                odiscount = Val(Label_Odiscount_val.Text)

                ' Net due is the sum minus both discounts; for example, rows of 100 and 50 with a
                ' 10 input discount and a 5 shopping discount give 135.
                Label_paymoney_val.Text = (mysum - discount) - odiscount
                stext.text = ""

            Case "discount_input"
                ' A typed amount is stored as the input discount and the totals are then
                ' recalculated; blank input becomes 0 and clears the discount.
                Dim discount As Object = Val(stext.text)
                Label_Sdiscount_val.Text = discount

                setShoping("UpdatePayInfo", "")


            Case "shoping_discount"
                '打折計算'
                If ObjLV.SelectedIndices.Count > 0 Then
                    Dim DiscountText As Object = stext.text
                    If DiscountText = "" Then
                        MsgBox(_LANGDATA.Item("PLEASEINPUT") & "[" & _LANGDATA.Item("DISCOUNT_NUM") & "]")
                        Exit Sub
                    End If
                    Dim myItems As Object = ObjLV.FocusedItem
                    If myItems Is Nothing Then
                        ' If the list has a selection but no focused item, the selected row is
                        ' discounted.
                        myItems = ObjLV.SelectedItems(0)
                    End If
                    shoplist_discount(myItems, DiscountText)
                    MainInputVar.Text = ""
                    setShoping("UpdatePayInfo", "")
                End If


            Case "all_discount"
                Dim myitemNums As Object = ObjLV.Items.Count
                Dim mydiscount As Object = Val(stext.text)
                ' An empty cart, or input whose Val is 0, shows the prompt and stops.
                If myitemNums = 0 OrElse mydiscount = 0 Then
                    MsgBox(_LANGDATA.Item("PLEASEINPUT") & "[" & _LANGDATA.Item("DISCOUNT_NUM") & "]")
                    Exit Sub
                End If

                Dim LineSubItems As Object
                Dim LineDiscount As Object
                Dim DiscountItem As Object
                Dim i As Object

                Dim Changed As Object = 0
                For i = 0 To myitemNums - 1 Step 1
                    LineSubItems = ObjLV.Items(i).SubItems
                    DiscountItem = LineSubItems.item(4)
                    LineDiscount = Val(DiscountItem.text)

                    ' Only rows whose discount column reads 0 get the new discount, so rows that
                    ' were already discounted keep their own value.
                    If LineDiscount = 0 Then
                        shoplist_discount(ObjLV.Items(i), mydiscount)
                        Changed = 1
                    End If
                Next

                MainInputVar.Text = ""
                ' Totals are recalculated only if at least one row changed, though the input box
                ' is cleared either way.
                If Changed = 1 Then
                    setShoping("UpdatePayInfo", "")
                End If


            Case "moneycheckout"
                '總結帳
                Dim PayMoney As Object
                Dim myItemList As Object = ObjLV.Items
                Dim myItemNums As Object = myItemList.Count
                ' Checkout is refused for an empty cart.
                If myItemNums = 0 Then
                    MsgBox(_LANGDATA.Item("SHOPCARISNULL"))
                    Exit Sub
                End If

                ' Blank or zero input means the customer pays exactly the net amount due.
                PayMoney = Val(stext.text)
                If PayMoney = 0 Then
                    PayMoney = Label_paymoney_val.Text
                End If
                ' Cleared first because Add throws on a duplicate key; this snapshot is what
                ' "moneycheckout_save" later writes to the order header.
                PayMoneyInfo.Clear()
                PayMoneyInfo.Add("Smoney", Label_Smoney_val.Text)
                PayMoneyInfo.Add("Sdiscount", Label_Sdiscount_val.Text)
                PayMoneyInfo.Add("Odiscount", Label_Odiscount_val.Text)
                PayMoneyInfo.Add("paymoney", Label_paymoney_val.Text)
                PayMoneyInfo.Add("PayMoneyTrue", PayMoney)
                PayMoneyInfo.Item("ct_name") = TextBox_ct_name.Text
                PayMoneyInfo.Item("UNO") = TextBox_UNO.Text

                Dim Form2 As New Form_checkout

                Form2.ShowDialog()

                ' Form_checkout signals confirmation by setting its Tag to 1; any other result
                ' leaves the cart untouched and nothing is saved.
                If Form2.Tag = 1 Then
                    setShoping("moneycheckout_save", "")
                End If
                Form2.Dispose()


            Case "moneycheckout_save"
                Dim newOrderNo As Object
                Dim newSNList As Object = ObjLV.Items
                Dim newSNIndex As Object = newSNList.Count

                Dim sql As Object
                Dim myGS_info As Object
                Dim gs_sn As Object
                Dim gs_count As Object
                Dim gs_money As Object
                Dim gs_price_sell As Object
                Dim gs_discount As Object
                Dim gs_print_flag As Object
                Dim mySubItems As Object
                Dim rtn_val As Object
                Dim print_flag As Object
                Dim myLP As _MYLABLE_PRINT
                Dim cnt As Object
                sql = "SELECT * FROM goods_out_main ORDER BY om_no DESC LIMIT 0,1"
                ' The new order number is one more than the value query_mysql returns in "one"
                ' mode for the row with the highest om_no; when Val gives 0 the order becomes
                ' number 1.
                newOrderNo = Val(objMysql.query_mysql(sql, "one", MsgBoxResult.No)) + 1

                sql = "insert INTO goods_out_main SET "
                sql = sql & " om_no =" & newOrderNo
                sql = sql & ",om_bill_sn =trim('" & CreateBill_Sn("P", "goods_out_main", "om_bill_sn") & "')"
                sql = sql & ",om_invoice_sn =trim('" & MySqlHelper.EscapeString(TextBox_invoice_sn.Text) & "')"
                sql = sql & ",om_uno =trim('" & MySqlHelper.EscapeString(TextBox_UNO.Text) & "')"
                ' These totals come from the PayMoneyInfo snapshot, not from the labels: om_money
                ' gets the gross sum and om_Smoney gets the net amount due.
                sql = sql & ",om_Odiscount =" & PayMoneyInfo.Item("Odiscount")
                sql = sql & ",om_Sdiscount =" & PayMoneyInfo.Item("Sdiscount")
                sql = sql & ",om_date =trim('" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "')"
                sql = sql & ",om_money =" & PayMoneyInfo.Item("Smoney")
                sql = sql & ",om_Smoney =" & PayMoneyInfo.Item("paymoney")

                sql = sql & ",om_ur_no =" & _MEMBER_INFO.Item("SN")
                sql = sql & ",ct_sn =" & Val(TextBox_ct_name.Tag)
                ' Only the last four characters of the print rank are stored; for example, "A0012"
                ' gives "0012", which Val turns into 12.
                sql = sql & ",pos_print_rank =" & Val(Strings.Right(TextBox_print_rank.Text, 4))

                rtn_val = objMysql.query_mysql(sql, "", MsgBoxResult.Yes)
                ' Called only after the header insert has run.
                SetPosPrintRank("set")
                '---------------------------------------------
                ' 設定 LABEL PRINT 資訊
                '---------------------------------------------

                myLP = New _MYLABLE_PRINT
                ' Labels can print only when the config flag is 1 and the printer driver reports
                ' InitFlag 1; in every other case print_flag is 0.
                If _MyConfig.get_config("LABEL_PRINT_YN", "cont1") = 1 Then
                    myLP = New _MYLABLE_PRINT(_MyConfig.get_config("LABEL_PRINT_DRIVE", "cont1"))
                    If myLP.InitFlag = 1 Then
                        myLP.Title = _MyConfig.get_config("LABEL_PRINT_TITLE", "cont1")
                        print_flag = 1
                    Else
                        print_flag = 0
                    End If
                Else
                    print_flag = 0
                End If


                For cnt = 0 To newSNIndex - 1 Step 1
                    ' Each row's Tag holds the goods serial number and a label-print flag, joined
                    ' by PipeStr. Index 0 is gs_sn and index 1 is the flag.
                    myGS_info = Split(newSNList(cnt).Tag, PipeStr)
                    gs_sn = myGS_info(0)
                    gs_print_flag = myGS_info(1)
                    mySubItems = newSNList(cnt).SubItems
                    gs_count = mySubItems.Item(2).Text
                    gs_discount = Val(mySubItems.Item(4).Text)
                    gs_money = Val(mySubItems.Item(5).Text)

                    ' The stored unit price is the line amount divided by the quantity, rounded to
                    ' 2 places, so it already includes the row discount; an amount of 100 for 3
                    ' items gives 33.33.
                    gs_price_sell = Math.Round(gs_money / gs_count, 2)
                    '--------------------------------------------------

                    sql = "insert INTO goods_out_detail SET "
                    sql = sql & " om_no =" & newOrderNo

                    sql = sql & ",gs_sn =" & gs_sn
                    sql = sql & ",od_amt =" & gs_count
                    sql = sql & ",od_price =" & gs_price_sell
                    sql = sql & ",od_discount =" & gs_discount

                    rtn_val = objMysql.query_mysql(sql, "", MsgBoxResult.Yes)
                    '--------------------------------------------------
                    Dim stock As New _StockInfo(gs_sn)
                    ' Stock is lowered by the quantity sold, passed as a negative count.
                    stock.OIR_Stock(gs_count * -1)
                    ' A label prints only when both the row's own flag and the global print_flag
                    ' are 1.
                    If gs_print_flag = 1 AndAlso print_flag = 1 Then
                        '打印標籤
                        Dim myDict1 As New Dictionary(Of String, Object)
                        myDict1("NameStr") = mySubItems.Item(1).Text
                        myDict1("PriceStr") = "$" & gs_price_sell
                        myDict1("RankStr") = ""
                        myLP.PrintLb(myDict1)

                    End If

                Next

                ' The invoice is printed for the saved order number before "clean" resets the cart
                ' and the total labels for the next sale.
                PrintINV(newOrderNo) '打印發票
                setShoping("clean", "")

        End Select
    End Sub


End Class
