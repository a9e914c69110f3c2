Imports System.Runtime.InteropServices
Imports MySql.Data.MySqlClient
Partial Public Class Form_pos
    Private stateObject1 As Object
    Private stateObject2 As Object

    ''' <summary>
    ''' Sets the discount text and recomputes the line total from sub-items 2 and 3. Returns False
    ''' when the discount text is blank, and "" once the row has been updated.
    ''' </summary>
    Private Function shoplist_discount(TlvObj, Pa)
        Dim Pb As Object
        Dim pc, pd, pe, Item As Object

        Item = TlvObj.SubItems.Item(4)
        If Trim(Pa) = "" Then
            Return False
        End If
        Pb = Val(Pa)

        pc = Val(TlvObj.SubItems.Item(2).text)
        pd = Val(TlvObj.SubItems.Item(3).text)
        pe = TlvObj.SubItems.Item(5)


        ' Example: 3 × 50 at 80 gives 3 × 50 × 0.8 = 120. Math.Round rounds halves to even, so 2.5
        ' becomes 2.
        If Pb > 0 Then
            Item.text = Pb & "%"
            pe.text = Math.Round(pc * pd * (Pb * 0.01))
        Else
            Item.text = ""
            pe.text = Math.Round(pc * pd)
        End If
        Return ""
    End Function

    Private Function PrintINV(om_no)

        ' Printing happens only when the setting equals 1. The result is "" either way.
        If _MyConfig.get_config("INVOICE_PRINT_YN", "cont1") <> 1 Then Return ""

        Dim objSmp As New Form_PrintINV(om_no) '創立子視窗實體
        '===以下做表單設定
        objSmp.Show() '無模式顯示
        Return ""
    End Function

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        TextBox_time.Text = Format(Now, "HH:mm:ss")

    End Sub
    Friend Sub Form_pos_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Me.KeyPress
        Dim ScanGunChar, tmp2, tmp3, Focus_Status As Object, NotOK, tmp4
        Dim thiskey As Object
        Dim IsLetter As Boolean
        ' Full-width characters are narrowed first, so digits typed through an IME map to their
        ' ASCII codes.
        ScanGunChar = StrConv(e.KeyChar, vbNarrow)
        thiskey = Asc(ScanGunChar)
        NotOK = False

        tmp2 = MainInputVar
        tmp3 = Len(Trim(tmp2.Text))
        Call PlayKeySound()
        Select Case thiskey
            Case 13
                If tmp2.Text <> "" Then
                    Dim theItem As Object

                    ' A failed lookup or a missing key is swallowed by the empty Catch. The input
                    ' is cleared anyway, so an unknown code vanishes silently.
                    theItem = SchGoods(tmp2.Text, "")
                    Dim insertItem As Dictionary(Of String, String) = New Dictionary(Of String, String)
                    Try
                        insertItem.Item("SN") = theItem("gs_sn")
                        insertItem.Item("NAME") = theItem("gs_name")
                        insertItem.Item("PRICE") = theItem("gs_price0")
                        insertItem.Item("LbPrint") = theItem("gs_print_lb")

                        Call setShoping("add", insertItem)
                    Catch ex As Exception
                    End Try
                    tmp2.Text = ""
                End If
                NotOK = True
            Case 27
                tmp2.Text = ""

                NotOK = True
            ' Apostrophe and backslash are always suppressed.
            Case 39
                NotOK = True
            Case 92
                NotOK = True
            Case Else
                Focus_Status = 0

                ' When the box lacks focus, accepted characters are appended here by hand. When it
                ' has focus, the box inserts them itself.
                If tmp2.Focused = False Then
                    Focus_Status = 1
                Else
                    Focus_Status = 0
                    tmp2.ImeMode = ImeMode.Disable
                End If

                IsLetter = (thiskey >= 65 AndAlso thiskey <= 90) OrElse (thiskey >= 97 AndAlso thiskey <= 122)

                If Not IsLetter And Not IsNumeric(ScanGunChar) And thiskey <> 46 And thiskey <> 8 And thiskey <> 45 Then
                    NotOK = True
                Else
                    Dim tmp5 As Object

                    ' A dot is allowed only after at least one character and only once.
                    If thiskey = 46 Then
                        tmp4 = InStr(tmp2.Text, ".")
                        If tmp3 = 0 Then
                            NotOK = True
                        ElseIf tmp4 = 0 Then
                            If Focus_Status = 1 Then
                                tmp5 = tmp2
                                tmp5.Text = tmp5.Text & ScanGunChar
                            End If

                            NotOK = False
                        Else
                            NotOK = True
                        End If


                    ElseIf thiskey = 45 Then


                        ' A minus sign is allowed only as the first character.
                        If tmp3 = 0 Then
                            If Focus_Status = 1 Then
                                tmp5 = tmp2
                                tmp5.Text = tmp5.Text & ScanGunChar
                            End If
                            NotOK = False
                        Else
                            NotOK = True

                        End If

                    ElseIf thiskey = 8 Then
                        ' Without focus, the last character is removed here and the key is
                        ' swallowed. With focus, the box handles Backspace.
                        If tmp3 > 0 Then
                            If Focus_Status = 1 Then
                                tmp2.Text = Mid(tmp2.Text, 1, tmp3 - 1)
                                NotOK = True
                            Else
                                NotOK = False
                            End If
                        Else
                            NotOK = True
                        End If


                    Else
                        If Focus_Status = 1 Then
                            tmp5 = tmp2
                            tmp5.Text = tmp5.Text & ScanGunChar
                        End If
                        NotOK = False
                    End If

                End If

        End Select


        ' True discards the key press.
        e.Handled = NotOK
    End Sub

    Public Sub ClassKbFunc(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ntext, tmp1, tmp2, shoplObj, tmp3
        Dim tmp5, StockP, StockStatus
        Dim TheGoodsData As Dictionary(Of String, Object)
        Dim tmp4 As String()
        ntext = Trim(sender.text)
        ' The tag must hold category SN and fill mode separated by PipeStr. With fewer parts the
        ' index below throws.
        tmp4 = Split(sender.tag, PipeStr)
        tmp1 = Trim(tmp4(0))
        tmp2 = Trim(tmp4(1))

        ' A nonzero amount in the input adds an open-price item for the category.
        StockP = Val(MainInputVar.text)
        shoplObj = 0
        StockStatus = 0
        TheGoodsData = New Dictionary(Of String, Object)
        If StockP <> 0 Then
            Try
                ' On a cache miss, the first goods row with gs_sn < 0 for the category is loaded
                ' and cached. If no row is found, nothing is cached and the query repeats next
                ' time.
                TheGoodsData = DepData.Item(tmp1)
                StockStatus = 1
            Catch ex As Exception
                tmp5 = "SELECT a.*,b.ca_name FROM goods as a,goods_cat_main as b  WHERE a.ca_sn= '" & MySqlHelper.EscapeString(tmp1) & "'" & _
                    " and gs_sn<0 and a.ca_sn=b.ca_sn "
                Tdebug_show(tmp5)
                tmp3 = objMysql.query_mysql(tmp5, "all", MsgBoxResult.No)
                If tmp3.count <> 0 Then
                    TheGoodsData.Item("SN") = tmp3(0)("gs_sn")
                    TheGoodsData.Item("NAME") = tmp3(0)("ca_name") & "-" & _LANGDATA(tmp3(0)("gs_name"))
                    DepData.Item(tmp1) = TheGoodsData
                    StockStatus = 1
                End If
            End Try
            If StockStatus = 1 Then
                Dim insertItem As Dictionary(Of String, String) = New Dictionary(Of String, String)
                insertItem.Item("SN") = TheGoodsData.Item("SN")
                insertItem.Item("NAME") = TheGoodsData.Item("NAME")
                insertItem.Item("PRICE") = StockP
                insertItem.Item("LbPrint") = 0
                Call setShoping("add", insertItem)

            End If

        End If
        ' The input is cleared and the panel switched even when nothing was added.
        MainInputVar.Text = ""

        TableLayoutPanel_gs.Tag = tmp2
        GS_SetData("FillMode") = tmp2
        GS_SetData("SN") = tmp1
        Label_gc_title.Text = ntext
        Call SetupPanel_GS(GS_SetData)
    End Sub
    Public Sub ClassKbFunc_Page(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ntext, tmp1
        MainInputVar.Text = ""
        ntext = Trim(sender.text)
        tmp1 = Val(sender.tag)
        ' Tag 0 or non-numeric means no target page, but the input has already been cleared.
        If (tmp1 = 0) Then
            Exit Sub
        End If
        GC_SetData("Page") = tmp1
        Call SetupPanel_GC(GC_SetData)
    End Sub

    Public Sub GoodsKbFunc(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ntext
        Dim tmp3 As String()
        MainInputVar.Text = ""
        ntext = Trim(sender.text)
        ' The tag must hold SN, name, price and label-print flag separated by PipeStr.
        tmp3 = Split(sender.tag, PipeStr)
        Dim insertItem As Dictionary(Of String, String) = New Dictionary(Of String, String)
        insertItem.Item("SN") = Val(tmp3(0))
        insertItem.Item("NAME") = tmp3(1)
        insertItem.Item("PRICE") = Val(tmp3(2))
        insertItem.Item("LbPrint") = Val(tmp3(3))
        Call setShoping("add", insertItem)

    End Sub
    Public Sub GoodsKbFunc_Page(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ntext, tmp2
        MainInputVar.Text = ""
        ntext = Trim(sender.text)
        tmp2 = Val(sender.tag)
        If (tmp2 = 0) Then
            Exit Sub
        End If
        GS_SetData("Page") = tmp2
        Call SetupPanel_GS(GS_SetData)
    End Sub

End Class
