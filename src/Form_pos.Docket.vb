' Holds startup and button helpers for the POS form, plus a query for the total of open sales.
' These cover docket numbering, customer selection, editing the quantity of a line in the purchase
' list, and checkout.
Imports MySql.Data.MySqlClient


Partial Public Class Form_pos
#Region "init"


    ''' <summary>
    ''' Keeps the docket counter in the PosPrintRank config entry and shows it as "P" plus four
    ''' digits. "init", or a missing entry, resets it to 1. "set" increments and stores it: a stored
    ''' 7 becomes 8 and shows "P0008". Any other mode only displays the stored value.
    ''' </summary>
    Function SetPosPrintRank(ByVal mode)
        Dim rs = TextBox_print_rank
        Dim rank = _MyConfig.get_config("PosPrintRank", "cont1")
        Dim R As New Dictionary(Of String, Object)
        R("id") = "PosPrintRank"
        If mode = "init" Or rank Is Nothing Then
            R("cont1") = 1
            _MyConfig.replace_config(R)
            rank = R("cont1")
        End If
        Dim pr = "P"
        Dim rtn
        If mode = "set" Then
            Dim rv = rank + 1
            R("cont1") = rv
            _MyConfig.replace_config(R)
            rtn = pr & Microsoft.VisualBasic.Format(rv, "0000")
        Else
            rtn = pr & Microsoft.VisualBasic.Format(Val(rank), "0000")
        End If
        rs.text = rtn
        Return ""
    End Function
    ''' <summary>
    ''' Looks up the customer whose ct_no matches Obj. If there is no match, or Obj is Nothing, it
    ''' falls back to the default customer from _MyDefault. The customer name is shown, and the sn
    ''' is kept in the Tag.
    ''' </summary>
    Function SetCust(ByVal Obj)
        Dim rtn = ""
        Dim sn = 0
        Dim ct_no = ""
        If Not Obj Is Nothing Then
            ct_no = Obj
            Dim sql = String.Format("SELECT * FROM  cust WHERE ct_no=trim('{0}') LIMIT 0,1", MySqlHelper.EscapeString(Convert.ToString(ct_no)))
            Dim rss = objMysql.query_mysql(sql, "all", MsgBoxResult.No)
            If rss.count = 0 Then
                MsgBox(_LANGDATA("NOTFOUND"))
            Else
                Dim rs = rss(0)
                rtn = rs("ct_name")
                sn = rs("ct_sn")
            End If
        End If
        If rtn = "" Then
            rtn = _MyDefault("ct_name")
            sn = _MyDefault("ct_sn")
        End If
        TextBox_ct_name.Text = rtn
        TextBox_ct_name.Tag = sn
        ' Clears the shared input box, which other handlers read their values from.
        MainInputVar.Text = ""
        Return ""
    End Function
#End Region

#Region "button event"
    ''' <summary>
    ''' 這個按鈕永遠都只是修改單重
    ''' </summary>
    Private Sub ListView_buy_Click(sender As System.Object, e As System.EventArgs) Handles ListView_buy.Click
        ' The number in MainInputVar becomes the new quantity of the focused line. For example, an
        ' input of 3 with a price of 50 sets the money column to 150, and the pay info is then
        ' refreshed.
        Dim Amt = Val(MainInputVar.Text)
        Dim AmtItem As System.Windows.Forms.ListViewItem.ListViewSubItem = Nothing
        If ListView_buy.SelectedIndices.Count > 0 And Amt > 0 Then
            AmtItem = ListView_buy.FocusedItem.SubItems(2)
            If Not AmtItem.text = Amt Then
                Dim Price = Val(ListView_buy.FocusedItem.SubItems(3).Text)
                Dim MoneyItem = ListView_buy.FocusedItem.SubItems(5)
                AmtItem.text = Amt
                MoneyItem.text = Price * Amt
                MainInputVar.Text = ""
                setShoping("UpdatePayInfo", "")
            End If

        End If

    End Sub
    Private Sub ListView_buy_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles ListView_buy.KeyPress
        ' Swallows every key press so the list cannot be edited from the keyboard.
        e.Handled = True
        Exit Sub
    End Sub
#End Region


    ''' <summary>
    ''' Totals om_smoney over sales not yet closed; Val converts the single result to a number.
    ''' </summary>
    Function CommPos_CHECK_ACCOUNTS()
        Dim sql = "SELECT SUM(om_smoney) FROM goods_out_main WHERE om_close=0 "
        Dim rss = objMysql.query_mysql(sql, "one", MsgBoxResult.No)
        Return Val(rss)
    End Function
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        setShoping("MONEYCHECKOUT", "")
    End Sub
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs)


    End Sub
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs)


    End Sub
End Class
