''' <summary>
''' When the form loads, it asks for an .xls path. It then loads every report row matching
''' Form_SELLREPORT's current filter from MySQL into a string array, with a header row on top. That
''' array is written into a new Excel workbook through COM interop, and the form closes itself. The
''' fields copy the table, filter and record count from Form_SELLREPORT when the form is created;
''' update_list builds the array and CreateExecl consumes it.
''' </summary>
Public Class ToExcel

    Public now_Total_Rec = Form_SELLREPORT.now_Total_Rec
    Public now_Where As String = Form_SELLREPORT.now_Where
    Public MySubWhere = Form_SELLREPORT.MySubWhere
    ''' <summary>
    ''' The page size equals the total record count, so the LIMIT clause returns all matching rows
    ''' at once.
    ''' </summary>
    Public list_PageRec = now_Total_Rec
    Public now_tab = Form_SELLREPORT.now_tab

    Private Sub ToExcel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dialog As New SaveFileDialog()
        Dim updatelist
        dialog.FileName = ""
        dialog.Filter = "Excel 活頁簿 |*.xls"
        If dialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            updatelist = update_list(1)
            Call CreateExecl(dialog, updatelist)
            GC.Collect()
        End If
        Me.Close()
    End Sub

    Function CreateExecl(ByVal infoObj As SaveFileDialog, ByVal DataArray As Array)
        Dim vXls As Microsoft.Office.Interop.Excel.Application = New Microsoft.Office.Interop.Excel.ApplicationClass
        Dim vRet

        Dim vXlsCnt As Long
        Dim vRowCnt As Long

        'VAL是1表示用CreateObject方式開啟，可能出錯,因為CreateObject無法解析Office 2003的CLASSID
        vRet = 0
        If Err.Number <> 0 Then
            Err.Clear()
            vXls = CreateObject("Excel.Application") '另一種開啟
            If Err.Number <> 0 Then
                MsgBox("電腦沒有安裝Excel")
                Return ""
            End If
            vRet = 1
        End If
        Err.Clear()
        vXls.DisplayAlerts = False
        Dim book1 As Microsoft.Office.Interop.Excel.Workbook = vXls.Workbooks.Add 'Add一本新的book1
        Dim sheet1 As Microsoft.Office.Interop.Excel.Worksheet = book1.Sheets(1)
        vRowCnt = UBound(DataArray, 1) + 1
        vXlsCnt = UBound(DataArray, 2)
        ' The array is indexed (column, row), so Transpose turns its rows into sheet rows. With 3
        ' headers and 10 records the array is 4 by 12, and the range spans 11 rows by 4 columns.
        Dim a2 As Microsoft.Office.Interop.Excel.Range = sheet1.Range(vXls.Cells(1, 1), vXls.Cells(vXlsCnt, vRowCnt))
        a2.Value = vXls.Transpose(DataArray)
        book1.SaveAs(infoObj.FileName, 56) ' 56: an Excel 97-2003 workbook, what an .xls file holds

        book1.Close()
        ' Quit runs only when Excel was started through ApplicationClass, not through
        ' CreateObject.
        If vRet <> 1 Then
            vXls.Quit()
        End If
        vXls.DisplayAlerts = True
        If System.Runtime.InteropServices.Marshal.IsComObject(vXls) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(vXls)
        vXls = Nothing
        Return ""
    End Function


    Function update_list(ByVal page)
        Dim DGV_headerinfo = Form_SELLREPORT.DGVHeaderInfo
        Dim list_PageRec = Me.list_PageRec
        Dim totalArr(,) As String
        Dim i, j
        Dim ii, jj
        Dim rs
        Dim list_sql = ""
        Dim list_Where
        If Me.MySubWhere = "" Then
            list_Where = Me.now_Where
        Else
            list_Where = Me.now_Where & Me.MySubWhere
        End If
        Dim NowStart As Integer = 0

        list_sql = "SELECT a.*,b.ct_name FROM " & Me.now_tab & " as a LEFT JOIN  cust as b ON a.ct_sn=b.ct_sn " & list_Where & " ORDER BY om_no " & " LIMIT " & NowStart & "," & list_PageRec
        rs = objMysql.query_mysql(list_sql, "all", MsgBoxResult.No)

        ' Row index 0 holds the header captions and the record rows start at 1.
        ReDim totalArr(DGV_headerinfo.count, rs.count + 1) '後面再加一筆 列出欄位名稱

        Dim item


        i = 0
        For Each item In DGV_headerinfo
            totalArr(i, 0) = item.value
            i += 1
        Next
        j = 1

        Dim row
        For Each ii In rs
            row = ii.value
            i = 0
            For Each jj In DGV_headerinfo
                ' Each cell is read by the header's key, so the sheet's column order follows
                ' DGVHeaderInfo.
                totalArr(i, j) = row(jj.key)
                i += 1
            Next
            j += 1
        Next

        Return totalArr
    End Function

End Class
