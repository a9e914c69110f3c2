' Handles the input side of the point-of-sale form: keystrokes into MainInputVar, clicks on
' category and goods buttons, paging of those button panels, a clock tick, invoice printing and
' recalculating the discount on a list row. Every path that adds a sale line builds a dictionary
' with SN, NAME, PRICE and LbPrint keys and passes it to setShoping with "add". Text in
' MainInputVar is looked up as a goods code when Enter is pressed, and is used as an open price
' when a category button is clicked. Each button handler clears that text. Panel state lives in
' GC_SetData and GS_SetData, which the handlers update before calling SetupPanel_GC or
' SetupPanel_GS to redraw.
Imports System.Runtime.InteropServices
Imports MySql.Data.MySqlClient
Partial Public Class Form_pos
    ''' <summary>
    ''' Reads quantity from subitem 2 and unit price from subitem 3, then writes the discount label
    ''' to subitem 4 and the line total to subitem 5. Blank text returns False and leaves the row
    ''' untouched; every other path returns "".
    ''' </summary>
    Private Function shoplist_discount(LineItem, DiscountText)
        Dim Discount As Object
        Dim Amt, Price, MoneyItem, DiscountItem As Object

        DiscountItem = LineItem.SubItems.Item(4)
        If Trim(DiscountText) = "" Then
            Return False
        End If
        Discount = Val(DiscountText)

        Amt = Val(LineItem.SubItems.Item(2).text)
        Price = Val(LineItem.SubItems.Item(3).text)
        MoneyItem = LineItem.SubItems.Item(5)


        ' Val gives 0 for non-numeric text, so zero, negative and unreadable discounts all fall to
        ' the undiscounted branch. Example: quantity 2, price 150, discount 80 gives "80%" and
        ' 2*150*0.8 = 240. Math.Round rounds halves to even by default, so 2.5 becomes 2.
        If Discount > 0 Then
            DiscountItem.text = Discount & "%"
            MoneyItem.text = Math.Round(Amt * Price * (Discount * 0.01))
        Else
            DiscountItem.text = ""
            MoneyItem.text = Math.Round(Amt * Price)
        End If
        Return ""
    End Function

    Private Function PrintINV(om_no)

        ' Printing is skipped unless the INVOICE_PRINT_YN setting read under "cont1" equals 1.
        If _MyConfig.get_config("INVOICE_PRINT_YN", "cont1") <> 1 Then Return ""

        Dim objSmp As New Form_PrintINV(om_no) '創立子視窗實體
        '===以下做表單設定
        objSmp.Show() '無模式顯示
        Return ""
    End Function

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        TextBox_time.Text = Format(Now, "HH:mm:ss")

    End Sub
    ' Mono gives Escape no character in a run whose X input method failed to open (about one
    ' start in sixteen here), so the key press itself clears the input, as Case 27 below does.
    Private Sub Form_pos_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then MainInputVar.Text = ""
    End Sub
    Friend Sub Form_pos_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Me.KeyPress
        Dim ScanGunChar, InputObj, TextCount, Focus_Status As Object, NotOK, PointPos
        Dim KeyVal As Object
        Dim IsLetter As Boolean
        ' StrConv with vbNarrow turns full-width characters into half-width ones, so the ASCII
        ' code checks below also match full-width digits and letters.
        ScanGunChar = StrConv(e.KeyChar, vbNarrow)
        KeyVal = Asc(ScanGunChar)
        ' NotOK ends up in e.Handled, and True keeps the character out of whichever control has
        ' focus.
        NotOK = False

        InputObj = MainInputVar
        TextCount = Len(Trim(InputObj.Text))
        Call PlayKeySound()
        Select Case KeyVal
            Case 13
                If InputObj.Text <> "" Then
                    Dim theItem As Object

                    ' Any failure while reading the result, such as an unmatched code, is
                    ' swallowed by the empty Catch. Nothing is added, but the input is still
                    ' cleared.
                    theItem = SchGoods(InputObj.Text, "")
                    Dim insertItem As Dictionary(Of String, String) = New Dictionary(Of String, String)
                    Try
                        insertItem.Item("SN") = theItem("gs_sn")
                        insertItem.Item("NAME") = theItem("gs_name")
                        insertItem.Item("PRICE") = theItem("gs_price0")
                        insertItem.Item("LbPrint") = theItem("gs_print_lb")

                        Call setShoping("add", insertItem)
                    Catch ex As Exception
                    End Try
                    InputObj.Text = ""
                End If
                NotOK = True
            Case 27
                InputObj.Text = ""

                NotOK = True
            ' Apostrophe (39) and backslash (92) are always suppressed.
            Case 39
                NotOK = True
            Case 92
                NotOK = True
            Case Else
                Focus_Status = 0

                ' When the input box lacks focus, this handler appends or removes characters
                ' itself (Focus_Status 1). When the box has focus, the box's own handling is left
                ' to do that, and IME is disabled on it.
                If InputObj.Focused = False Then
                    Focus_Status = 1
                Else
                    Focus_Status = 0
                    InputObj.ImeMode = ImeMode.Disable
                End If

                IsLetter = (KeyVal >= 65 AndAlso KeyVal <= 90) OrElse (KeyVal >= 97 AndAlso KeyVal <= 122)

                ' Only ASCII letters, numeric characters, '.', backspace and '-' get past this
                ' test.
                If Not IsLetter And Not IsNumeric(ScanGunChar) And KeyVal <> 46 And KeyVal <> 8 And KeyVal <> 45 Then
                    NotOK = True
                Else
                    ' A point is refused on empty input and when one is already present. Example:
                    ' with "12" typed, '.' gives "12.", and a second '.' finds PointPos 3 and is
                    ' suppressed.
                    If KeyVal = 46 Then
                        PointPos = InStr(InputObj.Text, ".")
                        If TextCount = 0 Then
                            NotOK = True
                        ElseIf PointPos = 0 Then
                            If Focus_Status = 1 Then
                                InputObj.Text = InputObj.Text & ScanGunChar
                            End If

                            NotOK = False
                        Else
                            NotOK = True
                        End If


                    ElseIf KeyVal = 45 Then


                        If TextCount = 0 Then
                            If Focus_Status = 1 Then
                                InputObj.Text = InputObj.Text & ScanGunChar
                            End If
                            NotOK = False
                        Else
                            NotOK = True

                        End If

                    ElseIf KeyVal = 8 Then
                        If TextCount > 0 Then
                            If Focus_Status = 1 Then
                                InputObj.Text = Mid(InputObj.Text, 1, TextCount - 1)
                                NotOK = True
                            Else
                                NotOK = False
                            End If
                        Else
                            NotOK = True
                        End If


                    Else
                        If Focus_Status = 1 Then
                            InputObj.Text = InputObj.Text & ScanGunChar
                        End If
                        NotOK = False
                    End If

                End If

        End Select


        e.Handled = NotOK
    End Sub

    Public Sub ClassKbFunc(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim CaName, CaSn, FillMode, rs
        Dim sql, OpenPrice, HasGoods
        Dim TheGoodsData As Dictionary(Of String, Object)
        Dim TagParts As String()
        CaName = Trim(sender.text)
        ' The tag must hold category SN and fill mode separated by PipeStr. With fewer parts the
        ' index below throws.
        TagParts = Split(sender.tag, PipeStr)
        CaSn = Trim(TagParts(0))
        FillMode = Trim(TagParts(1))

        OpenPrice = Val(MainInputVar.text)
        HasGoods = 0
        TheGoodsData = New Dictionary(Of String, Object)
        ' A nonzero number in the input box is treated as an open price for this category.
        ' Example: typing 50 and clicking a category adds a line priced 50 using that category's
        ' goods row whose gs_sn is below 0.
        If OpenPrice <> 0 Then
            Try
                ' A failed lookup in the DepData cache falls into the Catch, which queries the
                ' database and caches the result under CaSn. If no row is found, nothing is added.
                TheGoodsData = DepData.Item(CaSn)
                HasGoods = 1
            Catch ex As Exception
                sql = "SELECT a.*,b.ca_name FROM goods as a,goods_cat_main as b  WHERE a.ca_sn= '" & MySqlHelper.EscapeString(CaSn) & "'" & _
                    " and gs_sn<0 and a.ca_sn=b.ca_sn "
                Tdebug_show(sql)
                rs = objMysql.query_mysql(sql, "all", MsgBoxResult.No)
                If rs.count <> 0 Then
                    TheGoodsData.Item("SN") = rs(0)("gs_sn")
                    TheGoodsData.Item("NAME") = rs(0)("ca_name") & "-" & _LANGDATA(rs(0)("gs_name"))
                    DepData.Item(CaSn) = TheGoodsData
                    HasGoods = 1
                End If
            End Try
            If HasGoods = 1 Then
                Dim insertItem As Dictionary(Of String, String) = New Dictionary(Of String, String)
                insertItem.Item("SN") = TheGoodsData.Item("SN")
                insertItem.Item("NAME") = TheGoodsData.Item("NAME")
                insertItem.Item("PRICE") = OpenPrice
                insertItem.Item("LbPrint") = 0
                Call setShoping("add", insertItem)

            End If

        End If
        ' The panel is switched to this category whether or not an item was added.
        MainInputVar.Text = ""

        TableLayoutPanel_gs.Tag = FillMode
        GS_SetData("FillMode") = FillMode
        GS_SetData("SN") = CaSn
        Label_gc_title.Text = CaName
        Call SetupPanel_GS(GS_SetData)
    End Sub
    Public Sub ClassKbFunc_Page(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim page
        MainInputVar.Text = ""
        ' A tag that is 0 or non-numeric only clears the input.
        page = Val(sender.tag)
        If (page = 0) Then
            Exit Sub
        End If
        GC_SetData("Page") = page
        Call SetupPanel_GC(GC_SetData)
    End Sub

    Public Sub GoodsKbFunc(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim TagParts As String()
        MainInputVar.Text = ""
        ' The tag must hold SN, name, price and label-print flag separated by PipeStr.
        TagParts = Split(sender.tag, PipeStr)
        Dim insertItem As Dictionary(Of String, String) = New Dictionary(Of String, String)
        ' Unlike the Enter path, this adds the item straight from the button's tag with no
        ' database lookup. Val turns unreadable SN, price or flag parts into 0.
        insertItem.Item("SN") = Val(TagParts(0))
        insertItem.Item("NAME") = TagParts(1)
        insertItem.Item("PRICE") = Val(TagParts(2))
        insertItem.Item("LbPrint") = Val(TagParts(3))
        Call setShoping("add", insertItem)

    End Sub
    Public Sub GoodsKbFunc_Page(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim page
        MainInputVar.Text = ""
        ' Same paging rule as ClassKbFunc_Page, applied to the goods panel instead of the category
        ' panel.
        page = Val(sender.tag)
        If (page = 0) Then
            Exit Sub
        End If
        GS_SetData("Page") = page
        Call SetupPanel_GS(GS_SetData)
    End Sub

End Class
