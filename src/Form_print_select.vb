''' <summary>
''' Barcode labels for the goods of Form_goods' current filter that have a barcode, one label per
''' checked item.
''' </summary>
Public Class Form_print_select
    ''' <summary>
    ''' Holds the rows from the load query; the print loop reads them back by the same position as
    ''' the checked list items.
    ''' </summary>
    Private GoodsData

    Private Sub Form_print_select_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Text = _LANGDATA("PRINT") & _LANGDATA("WINDOWS")
        Button_print.Text = _LANGDATA("PRINT")
        Button_c.Text = _LANGDATA("CLOSE")

        ' The appended " and" needs Form_goods' now_Where or MySubWhere to have opened a WHERE
        ' clause already; only goods with a non-empty barcode are listed, in gs_sn order.
        Dim sql = "SELECT * FROM " & Form_goods.now_tab & Form_goods.now_Where & Form_goods.MySubWhere & " and gs_bcode<>'' ORDER BY gs_sn "
        GoodsData = objMysql.query_mysql(sql, "all", MsgBoxResult.No)
        For Each row In GoodsData
            ' Each item keeps gs_sn as its value and shows id, name and barcode.
            CheckedListBox_goods.Items.Add(New MyChkbItem(row.value("gs_sn"), row.value("gs_id") & "  " & row.value("gs_name") & "  " & row.value("gs_bcode")))
        Next
    End Sub

    Private Sub Button_print_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_print.Click
        Dim myLP As _MYLABLE_PRINT = New _MYLABLE_PRINT
        ' Without LABEL_PRINT_YN equal to 1, the printer built with no driver stays in use.
        If _MyConfig.get_config("LABEL_PRINT_YN", "cont1") = 1 Then
            myLP = New _MYLABLE_PRINT(_MyConfig.get_config("LABEL_PRINT_DRIVE", "cont1"))
        End If
        ' Label printing off, or a printer that is not valid, prints nothing.
        If myLP.InitFlag <> 1 Then
            MsgBox(_LANGDATA("LABEL_PRINT") & " " & _LANGDATA("ERROR"))
            Exit Sub
        End If
        myLP.Mode = 1
        myLP.Title = _MyConfig.get_config("LABEL_PRINT_TITLE", "cont1")
        ' CheckedIndices are used as GoodsData indexes, so list items must stay in the order they
        ' were added.
        For Each i In CheckedListBox_goods.CheckedIndices
            Dim row = GoodsData(i)
            Dim myDict1 As New Dictionary(Of String, Object)
            myDict1("NameStr") = row("gs_name")
            myDict1("PriceStr") = "$" & row("gs_price0")
            myDict1("RankStr") = ""
            myDict1("BarCode") = row("gs_bcode")
            myLP.PrintLb(myDict1)
        Next
    End Sub

    Private Sub Button_c_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_c.Click
        Me.Close()
    End Sub
End Class
