' Stand-in for Microsoft Office's Excel interop assembly, which can't be had here (no Office, no COM).
' It holds only the members ToExcel calls: a workbook keeps its sheet's cells in memory, and SaveAs
' writes them as tab-separated UTF-8 text, a line a row.

Public Class Application
    Public DisplayAlerts As Boolean = True
    Public ReadOnly Workbooks As New Workbooks

    ''' <summary>
    ''' A one-cell address, to be joined into a Range by Worksheet.Range.
    ''' </summary>
    Public Function Cells(ByVal Row As Integer, ByVal Column As Integer) As Range
        Return New Range(Nothing, Row, Column, Row, Column)
    End Function

    Public Function Transpose(ByVal Arg As Object) As Object
        Dim src As Array = Arg
        Dim r0 = src.GetLowerBound(0), c0 = src.GetLowerBound(1)
        Dim res(src.GetLength(1) - 1, src.GetLength(0) - 1) As Object
        For i = 0 To src.GetLength(0) - 1
            For j = 0 To src.GetLength(1) - 1
                res(j, i) = src.GetValue(r0 + i, c0 + j)
            Next
        Next
        Return res
    End Function

    Public Sub Quit()
    End Sub
End Class

Public Class ApplicationClass
    Inherits Application
End Class

Public Class Workbooks
    Public Function Add() As Workbook
        Return New Workbook
    End Function
End Class

Public Class Workbook
    Private ReadOnly SheetList As New List(Of Worksheet) From {New Worksheet}

    Public ReadOnly Property Sheets(ByVal Index As Integer) As Worksheet
        Get
            Return SheetList(Index - 1)
        End Get
    End Property

    ''' <summary>
    ''' Whatever the FileFormat, the first sheet is written as tab-separated UTF-8 text.
    ''' </summary>
    Public Sub SaveAs(ByVal Filename As Object, ByVal FileFormat As Object)
        Dim sheet = SheetList(0)
        Dim lines As New List(Of String)
        For r = 1 To sheet.MaxRow
            Dim row As New List(Of String)
            For c = 1 To sheet.MaxColumn
                Dim v As Object = Nothing
                sheet.CellValues.TryGetValue(r & "," & c, v)
                row.Add(If(v Is Nothing, "", v.ToString()))
            Next
            lines.Add(String.Join(vbTab, row))
        Next
        System.IO.File.WriteAllLines(CStr(Filename), lines, New System.Text.UTF8Encoding(False))
    End Sub

    Public Sub Close()
    End Sub
End Class

Public Class Worksheet
    Friend ReadOnly CellValues As New Dictionary(Of String, Object)
    Friend MaxRow, MaxColumn As Integer

    Public Function Range(ByVal Cell1 As Range, ByVal Cell2 As Range) As Range
        Return New Range(Me, Cell1.Row, Cell1.Column, Cell2.Row, Cell2.Column)
    End Function
End Class

Public Class Range
    Private ReadOnly Sheet As Worksheet
    Friend ReadOnly Row, Column, LastRow, LastColumn As Integer

    Friend Sub New(ByVal Sheet As Worksheet, ByVal Row As Integer, ByVal Column As Integer, ByVal LastRow As Integer, ByVal LastColumn As Integer)
        Me.Sheet = Sheet
        Me.Row = Row : Me.Column = Column : Me.LastRow = LastRow : Me.LastColumn = LastColumn
    End Sub

    ''' <summary>
    ''' A 2-D array fills the range from its top left cell; cells past the array's end stay empty.
    ''' Any other value goes into every cell.
    ''' </summary>
    Public WriteOnly Property Value As Object
        Set(ByVal v As Object)
            Dim arr = TryCast(v, Array)
            For r = Row To LastRow
                For c = Column To LastColumn
                    Dim cell As Object = v
                    If arr IsNot Nothing Then
                        Dim i = arr.GetLowerBound(0) + r - Row, j = arr.GetLowerBound(1) + c - Column
                        If i > arr.GetUpperBound(0) OrElse j > arr.GetUpperBound(1) Then Continue For
                        cell = arr.GetValue(i, j)
                    End If
                    Sheet.CellValues(r & "," & c) = cell
                    Sheet.MaxRow = Math.Max(Sheet.MaxRow, r)
                    Sheet.MaxColumn = Math.Max(Sheet.MaxColumn, c)
                Next
            Next
        End Set
    End Property
End Class
