' Keeps a point-of-sale cart in a list view and issues sequential invoice numbers. TshopCar adds,
' removes, clears or sign-flips rows in the panel it was given, then calls
' setShoping("UpdatePayInfo", "") on its form so payment totals can follow. InvCPU loads the
' current invoice number from config, writes it onto a sale row and a new invoice log row, then
' saves the next number back to config.
Imports MySql.Data.MySqlClient

Public Class TshopCar
    Private TarFormObj
    Private TarPanelObj
    Public Sub New(ByVal Form_Obj, ByVal Panel_obj)
        TarFormObj = Form_Obj
        TarPanelObj = Panel_obj
    End Sub
    Function addItem(ByVal obj)
        Dim linenum = TarPanelObj.Items.Count
        Dim pricenum = Val(obj("PRICE"))

        ' 商品編號，品名，數量，單價，折扣，小計
        Dim Litem As New ListViewItem
        '--使用隱藏欄位
        Litem.Text = 0
        ' The serial and print flag share the tag, split by PipeStr; anything reading the tag must
        ' split on that.
        Litem.Tag = obj("SN") & PipeStr & obj("LbPrint")
        ' Columns after the hidden one are name, quantity starting at 1, unit price, a blank
        ' discount, and subtotal; return_goods reads indices 2, 3 and 5.
        Litem.SubItems.Add(obj("NAME"))
        Litem.SubItems.Add(1)

        Litem.SubItems.Add(pricenum)
        Litem.SubItems.Add("")
        ' The subtotal starts equal to the unit price because the quantity starts at 1.
        Litem.SubItems.Add(pricenum)

        TarPanelObj.Items.Add(Litem)

        ' The first row is the one selected after each add.
        TarPanelObj.Items(0).Selected = True
        TarFormObj.setShoping("UpdatePayInfo", "")
        Return ""
    End Function

    Function cleanItem()
        TarPanelObj.Items.Clear()
        TarFormObj.setShoping("UpdatePayInfo", "")
        Return ""
    End Function

    Function delItem(ByVal msg As String)
        If TarPanelObj.Items.Count = 0 Then
            MsgBox(msg)
            Return ""
        End If

        ' If no row has focus, the first row is removed instead.
        Dim item = TarPanelObj.FocusedItem
        If item Is Nothing Then
            item = TarPanelObj.Items(0)
        End If

        item.Remove()

        ' The first row is reselected only when rows remain, since Items(0) on an empty list would
        ' throw.
        If 0 < TarPanelObj.Items.Count Then
            TarPanelObj.Items(0).Selected = True
        End If

        TarFormObj.setShoping("UpdatePayInfo", "")
        Return ""
    End Function

    Function return_goods(ByVal msg As String)
        Try
            ' Any nonzero selection count passes, but the row changed is the focused one; an
            ' error, such as no focused row, goes to the Catch and skips the pay refresh.
            If TarPanelObj.SelectedIndices.Count Then

                Dim item = TarPanelObj.FocusedItem
                ' This flips the sign of column 3 and writes its product with column 2 into column
                ' 5. For example, 50 and 2 become -50 and -100. Calling it again flips the sign
                ' back.
                Dim price = Val(item.SubItems.Item(3).Text) * -1
                item.SubItems.Item(3).Text = price
                item.SubItems.Item(5).Text = price * Val(item.SubItems.Item(2).Text)

            Else
                MsgBox(msg)
                Return ""
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            Return ""
        End Try

        TarFormObj.setShoping("UpdatePayInfo", "")

        Return ""
    End Function
End Class

Public Class InvCPU

    Public _INV_NO
    ''' <summary>
    ''' The rank cycle length used by GetRank, so ranks run from 1 to 250.
    ''' </summary>
    Public _MAX_RANK = 250
    Private _OM_TAB = "goods_out_main"
    Private _INV_TAB = "inv_print"

    Sub New()
        ' When no stored number exists, a default is seeded and saved at once.
        _INV_NO = _MyConfig.get_config("INVOICE_SN", "cont1")
        If _INV_NO = "" Then
            _INV_NO = "TE00000001"
            WriteInv(_INV_NO)
        End If
    End Sub


    Function GetRank(ByVal ParamArray list() As Object)
        Dim InvNo As String
        If list.Length = 0 Then
            InvNo = _INV_NO
        Else
            InvNo = Trim(CStr(list(0)))
        End If

        Dim NewSn
        Dim tmpint = Val(Microsoft.VisualBasic.Right(InvNo, 3))
        ' The last three digits decide the rank, for example 249 gives 250 and 999 gives 999 mod
        ' 250 + 1 = 250.
        NewSn = (tmpint Mod _MAX_RANK) + 1
        ' Ranks of 245 and above trigger a warning with the count left, for example 247 reports 3.
        If NewSn >= (_MAX_RANK - 5) Then
            Dim msg As Object = _LANGDATA("INV_MSG2_1") & " " & _MAX_RANK - NewSn & " " & _LANGDATA("INV_MSG2_2")
            MsgBox(msg)
        End If
        Return NewSn

    End Function

    Function GetNewSn()
        Dim InvNo As String
        Dim NewSn
        InvNo = _INV_NO
        ' Characters 3 to 10 are the counter and the rest is the prefix, so TE00000001 becomes
        ' TE00000002.
        Dim tmpint As Object = Trim(Mid(InvNo, 3, 8))
        Dim prefix As Object = Replace(InvNo, CStr(tmpint), "")
        tmpint = Val(tmpint)
        NewSn = prefix & Format(tmpint + 1, "00000000")
        Return NewSn
    End Function

    Function UpdateInv(ByVal _OM_SN)
        Dim SqlStr
        Dim NewInv
        Dim omsn = Trim(_OM_SN)

        ' The sale number goes unquoted into the SQL, so only non-empty numeric values are
        ' accepted.
        If omsn = "" Or Not IsNumeric(omsn) Then
            MsgBox("銷貨序號錯誤")
            Return ""
        End If

        SqlStr = "UPDATE " & _OM_TAB & " SET "
        SqlStr &= " om_invoice_sn=" & objMysql.check_text(_INV_NO)
        SqlStr &= " WHERE om_no=" & omsn
        objMysql.query_mysql(SqlStr, "", MsgBoxResult.Yes)

        SqlStr = "insert INTO " & _INV_TAB & " SET "
        SqlStr &= " om_no=" & _OM_SN
        SqlStr &= ",om_invoice_sn=" & objMysql.check_text(_INV_NO)
        SqlStr &= ",om_datetime = now()"
        SqlStr &= ",ur_no=" & objMysql.check_text(_MEMBER_INFO("SN").ToString)
        objMysql.query_mysql(SqlStr, "", MsgBoxResult.No)
        ' The number advances only after both statements run, so the next call stamps a fresh one.
        NewInv = GetNewSn()
        WriteInv(NewInv)
        Return ""
    End Function

    Function WriteInv(ByVal InvStr)
        Dim MyData As New Dictionary(Of String, Object)
        MyData("id") = "INVOICE_SN"
        MyData("cont1") = Trim(CStr(InvStr))
        _MyConfig.replace_config(MyData)
        Return ""
    End Function

End Class
