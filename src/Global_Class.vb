' Provides a ListView column comparer and an in-memory settings cache backed by a database table.
' The comparer sorts items by one column's text, and its mode can reverse the order. The config
' class fills a dictionary keyed by each row's id when it is constructed, then adds entries that
' exist only in memory. get_config reads from that cache, reget_config refreshes it from the
' table, and replace_config writes a row back and updates the cache.
Imports System.IO.Ports
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop

Public Class ListViewItemComparer
    Implements System.Collections.IComparer
    Private col As Integer
    Dim m As Integer
    Public Sub New()
        col = 0
        m = 0
    End Sub
    Public Sub New(ByVal column As Integer, ByVal mode As Integer)
        col = column
        m = mode
    End Sub
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        Dim t1, t2
        t1 = CType(x, ListViewItem).SubItems(col).Text
        t2 = CType(y, ListViewItem).SubItems(col).Text
        ' When the first text is numeric, both are compared as numbers, e.g. 20 sorts before 100.
        If IsNumeric(t1) Then
            t1 = Val(t1)
            t2 = Val(t2)
        End If
        ' Mode 0 sorts ascending. Any other value negates the result, so the sort becomes
        ' descending.
        If m = 0 Then
            Return Comparer.Default.Compare(t1, t2)
        Else
            Return -Comparer.Default.Compare(t1, t2)
        End If
    End Function
End Class
Public Class _PelratecConfig
    Private Data As Dictionary(Of String, Object) = New Dictionary(Of String, Object)
    Private ConfigTab = "myconfig"
    ''' <summary>
    ''' Passing an empty key builds the query without a WHERE clause, so every table row is loaded
    ''' before the in-memory entries are added.
    ''' </summary>
    Sub New()
        Me.reget_config("", "")

        Me.TmpTo_config("INVOICE_PRINT_TITLE", PelratecUtil.my_cod64V3(oIniInfo.GetIniValue("DATA", "INV_PTi"), "decode"))
        Me.TmpTo_config("INVOICE_PRINT_ADD", PelratecUtil.my_cod64V3(oIniInfo.GetIniValue("DATA", "INV_PAd"), "decode"))

        Dim keystr = PelratecUtil.SetLang("get")
        Me.TmpTo_config("LANG", keystr)

        Dim mac As String = ""
        ' The first interface with a non-empty physical address wins. If there is none, MAC is
        ' stored as an empty string.
        For Each netInterface In System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces
            mac = netInterface.GetPhysicalAddress.ToString
            If mac <> "" Then Exit For
        Next
        Me.TmpTo_config("MAC", mac)
    End Sub
    ''' <summary>
    ''' Returns the whole cached row for KeyStr, or one column of it when Col is not blank. A
    ''' missing key or column raises an exception, which is swallowed, so the result is Nothing.
    ''' </summary>
    Function get_config(ByVal KeyStr, ByVal Col)
        get_config = Nothing
        Try
            get_config = Data(KeyStr)
            If Trim(Col) <> "" Then
                get_config = (get_config)(Col)
            End If
        Catch ex As Exception
        End Try
    End Function
    Function reget_config(ByVal KeyStr, ByVal Col)
        reget_config = Nothing
        Dim sSQL, RowData
        sSQL = "SELECT * FROM " & ConfigTab
        If Not KeyStr = "" Then
            sSQL = sSQL & " WHERE id=trim(" & objMysql.check_text(KeyStr) & ")"
        End If
        For Each RowData In objMysql.query_mysql(sSQL, "all", MsgBoxResult.No)
            Dim GDat As Object = RowData.value
            ' Each row replaces any cached entry with the same id. With no key, the function
            ' returns True if at least one row was read.
            Data(GDat("id")) = GDat
            reget_config = True
        Next
        If Not KeyStr = "" Then
            reget_config = get_config(KeyStr, Col)
        End If
    End Function
    ''' <summary>
    ''' Requires an "id" entry; without one it shows a message and returns Nothing. For example,
    ''' {"id":"A","Val":"1"} builds "id = …,val = …," with the keys lowercased, and Mid then drops
    ''' the trailing comma.
    ''' </summary>
    Function replace_config(ByVal DatObj)
        replace_config = Nothing
        Dim KeyStr = ""
        Try
            KeyStr = Trim(DatObj("id"))
        Catch e As Exception
            MsgBox(_LANGDATA("PARERR"))
            Exit Function
        End Try
        Dim UpStr As String = ""
        For Each RowData In DatObj
            UpStr = UpStr & LCase(RowData.key) & " = " & objMysql.check_text(RowData.value) & ","
        Next
        UpStr = Trim(UpStr)
        If Not UpStr = "" Then
            UpStr = " REPLACE INTO " & ConfigTab & " SET " & Mid(UpStr, 1, Len(UpStr) - 1)
            objMysql.query_mysql(UpStr, "", MsgBoxResult.No)
            replace_config = True
            Data(KeyStr) = DatObj
        End If
    End Function
    ''' <summary>
    ''' Sets a value in the cache only and never writes it to the table.
    ''' </summary>
    Function TmpTo_config(ByVal keystr, ByVal value)
        TmpTo_config = Nothing
        keystr = Trim(keystr)
        Data(keystr) = value
    End Function
End Class
