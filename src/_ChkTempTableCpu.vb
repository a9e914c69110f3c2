Imports MySql.Data.MySqlClient

''' <summary>
''' Keeps one report's rows in a shared temporary table, told apart by tmp_sn = TargetSn.
''' </summary>
Public Class _ChkTempTableCpu
    Public TargetSn
    Public TargetTable

    ''' <summary>
    ''' The report's rows are removed before sql (the INSERT … SELECT that fills them) runs, so a
    ''' report loaded again never doubles them.
    ''' </summary>
    Function ChkTempTable(ByVal sql)
        CleanTempTable()
        objMysql.query_mysql(sql, "", MsgBoxResult.No)
        Return ""
    End Function

    Function CleanTempTable()
        If objMysql.conn Is Nothing OrElse objMysql.conn.State <> ConnectionState.Open Then
            objMysql.conn_mysql(0)
        End If
        Using cmd As New MySqlCommand("DELETE FROM " & TargetTable & " WHERE tmp_sn=@tmp_sn", objMysql.conn)
            cmd.Parameters.AddWithValue("@tmp_sn", TargetSn)
            cmd.ExecuteNonQuery()
        End Using
        Return ""
    End Function
End Class
