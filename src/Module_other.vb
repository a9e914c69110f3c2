''' <summary>
''' Holds shared helpers. SetMyColorData fills a keyed collection with a fixed palette of twelve
''' colours under keys 0 to 11. SchGoods and CreateBill_Sn both query MySQL through objMysql.
''' SchGoods returns the first matching goods row, or "" after a not-found message. CreateBill_Sn
''' builds the next daily sequence number for a prefix in any table column.
''' </summary>
Module Module_other
    Public Function SetMyColorData(ByVal obj, ByVal mode)
        ' Clearing first means a repeated call rebuilds keys 0 to 11 instead of adding them on top
        ' of the existing entries.
        obj.clear()
        obj.add(0, Drawing.Color.FromArgb(150, 211, 194))
        obj.add(1, Drawing.Color.FromArgb(252, 155, 202))
        obj.add(2, Drawing.Color.FromArgb(255, 154, 1))
        obj.add(3, Drawing.Color.FromArgb(97, 139, 195))
        obj.add(4, Drawing.Color.FromArgb(204, 155, 206))
        obj.add(5, Drawing.Color.FromArgb(255, 204, 159))
        obj.add(6, Drawing.Color.FromArgb(205, 205, 205))
        obj.add(7, Drawing.Color.FromArgb(244, 11, 7))
        obj.add(8, Drawing.Color.FromArgb(156, 255, 254))
        obj.add(9, Drawing.Color.FromArgb(255, 253, 157))
        obj.add(10, Drawing.Color.FromArgb(191, 253, 158))
        obj.add(11, Drawing.Color.FromArgb(2, 250, 4))
        Return ""
    End Function
    '查尋資料函數
    Public Function SchGoods(ByVal GoodsSn, ByVal mode)
        Dim reObj : reObj = "" : Dim Sqlstr, Where, rs
        Dim KeyStr : KeyStr = objMysql.check_text(GoodsSn)
        Dim DKey, DVal
        ' Mode "SN" matches gs_sn only. Any other mode tries the same key against both gs_id and
        ' gs_bcode, so a scanned barcode or an id finds the row.
        If mode = "SN" Then
            DKey = "gs_sn"
            Where = String.Format(" WHERE {0}={1} ", DKey, KeyStr)
        Else
            DKey = "gs_id"
            Where = String.Format(" WHERE gs_id={0} OR gs_bcode={0} ", KeyStr)
        End If
        Sqlstr = "SELECT * FROM goods" & Where & " LIMIT 0,1"
        Tdebug_show(Sqlstr)
        rs = objMysql.query_mysql(Sqlstr, "all", MsgBoxResult.No)
        If rs.Count = 0 Then
            MsgBox(_LANGDATA("NOTFOUND"))
            Return reObj
        End If
        ' A hit returns the row object and a miss returns "", so callers must tell the two apart.
        DVal = rs(0) : reObj = DVal
        Return reObj
    End Function
    Public Function CreateBill_Sn(ByVal KeyStr, ByVal tab, ByVal col)
        '創立一個訂單編號
        Dim MyKey, MySn, Sqlstr, rs '具有唯一性 
        ' The prefix is trimmed and upper-cased and then followed by eight date digits, so " po "
        ' becomes a ten-character key "PO" plus the date.
        MyKey = Trim(UCase(KeyStr)) & Format(Now, "yyyyMMdd")
        MySn = Len(MyKey) : CreateBill_Sn = ""
        ' Placeholders: {0} is the column, {1} the key, {2} the key length and {3} the table.
        ' Sorting descending returns today's highest existing number for this prefix.
        Sqlstr = "SELECT {0} FROM {3} WHERE LEFT({0},{2})='{1}' ORDER BY {0} DESC LIMIT 0,1 "
        Sqlstr = String.Format(Sqlstr, col, MyKey, MySn, tab)
        rs = objMysql.query_mysql(Sqlstr, "one", MsgBoxResult.No)
        If rs = "" Then
            rs = MyKey & Format(1, "0000")
        Else
            ' The last four characters are the counter. A stored "…0007" yields "…0008", and the
            ' first number of the day gets "0001".
            rs = MyKey & Format(Val(Right(rs, 4)) + 1, "0000")
        End If
        CreateBill_Sn = rs
    End Function


End Module
