Imports MySql.Data.MySqlClient

''' <summary>
''' The stock of one goods row (gs_sn).
''' </summary>
Public Class _StockInfo
    Private gs_sn

    Sub New(ByVal sn)
        gs_sn = sn
    End Sub

    ''' <summary>
    ''' A change typed in by the logged-in user: a goods_stock row keeps the stock before it, the
    ''' amount and who made it, then the amount is added to the stock.
    ''' </summary>
    Function ChgStock(ByVal amount)
        RunStockSql("INSERT INTO goods_stock (gs_sn, upd_time, upd_ur_sn, old_amt, upd_amt) " &
                    "SELECT gs_sn, now(), @ur_sn, gs_stock, @amt FROM goods WHERE gs_sn=@gs_sn", Val(amount))
        OIR_Stock(Val(amount))
        Return ""
    End Function

    ''' <summary>
    ''' Adds change to the stock and records nothing else; a sale passes minus its quantity.
    ''' </summary>
    Function OIR_Stock(ByVal change)
        RunStockSql("UPDATE goods SET gs_stock=gs_stock+@amt WHERE gs_sn=@gs_sn", Val(change))
        Return ""
    End Function

    Private Function RunStockSql(ByVal sql As String, ByVal amt As Double)
        If objMysql.conn Is Nothing OrElse objMysql.conn.State <> ConnectionState.Open Then
            objMysql.conn_mysql(0)
        End If
        Using cmd As New MySqlCommand(sql, objMysql.conn)
            cmd.Parameters.AddWithValue("@gs_sn", gs_sn)
            cmd.Parameters.AddWithValue("@amt", amt)
            cmd.Parameters.AddWithValue("@ur_sn", _MEMBER_INFO("SN"))
            cmd.ExecuteNonQuery()
        End Using
        Return ""
    End Function
End Class
