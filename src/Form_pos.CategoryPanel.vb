' Builds a paged grid of category buttons in a table layout panel on the POS form. setGC loads
' GC_SetData with a 3 by 4 grid, a 420 by 200 size, fill mode -2 and page 1, then calls
' SetupPanel_GC. On its first call that method sizes the rows and columns and counts the
' categories that have shown goods. On every call it reads one page of up to 12 categories and
' rebuilds one button per cell. The Button_gc_up and Button_gc_np tags hold target page numbers,
' and GC_SetData("Page") records the page that was drawn.
Option Strict Off
Imports MySql.Data.Types
Imports System.IO.File
Partial Public Class Form_pos
    Public Function SetupPanel_GC(ByVal VarObj) As Object
        ' These Static values live across calls, so the grid layout and the page count are set up
        ' only on the first call (SetupCount = 0). Later calls reuse the first category count.
        Static SetupCount = 0
        Static countData
        Static pageCount

        Dim btn As Button
        Dim objPanel = VarObj("TLPobj")
        Dim tableSize As Object = VarObj("tableSize")
        Dim rows As Object = VarObj("rows")
        Dim ColMax As Object = VarObj("cols")
        Dim FillMode As Object = VarObj("FillMode")
        Dim CurPage As Object = Val(VarObj("Page"))
        Dim CellColor = Nothing
        ' Sizes are floored, so setGC's values give rows of 66 (200 / 3) and columns of 105 (420 /
        ' 4).
        Dim RowHeight = CSng(Math.Floor(tableSize.Height / rows))
        Dim ColWidth = CSng(Math.Floor(tableSize.Width / ColMax))
        Dim PageRec = 12
        Dim tableName = "goods_cat_main"
        Dim JoinWhere = " AS a, goods AS b WHERE(a.ca_sn = b.ca_sn) AND b.gs_show =1 GROUP BY b.ca_sn "
        ' These start at 2 and grow per row and column, so setGC's grid ends at 422 by 200.
        Dim TableWidth As Single = 2
        Dim TableHeight As Single = 2

        Dim r, c As Integer

        If SetupCount = 0 Then
            objPanel.RowCount = rows
            objPanel.ColumnCount = ColMax

            objPanel.CellBorderStyle = TableLayoutPanelCellBorderStyle.None

            objPanel.RowStyles.Clear()
            objPanel.ColumnStyles.Clear()
            For r = 0 To rows - 1
                objPanel.RowStyles.Add(New RowStyle(SizeType.Absolute, RowHeight))
                ' The border style enum is added as a number. None is 0, so only the row height
                ' counts.
                TableHeight += RowHeight + objPanel.CellBorderStyle
            Next

            For c = 0 To ColMax - 1
                objPanel.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, ColWidth))
                TableWidth += ColWidth + objPanel.CellBorderStyle
            Next
            Dim ckSsql = "SELECT count(*) FROM (SELECT a.ca_sn FROM " & tableName & JoinWhere & ") AS t"
            countData = objMysql.query_mysql(ckSsql, "one", MsgBoxResult.No)
            ' Rounds up, so 13 categories give 2 pages. A count of 0 is raised to 1 below, so the
            ' paging test still has one valid page.
            pageCount = CSng(Math.Ceiling(countData / PageRec))
            If pageCount = 0 Then
                pageCount = 1
            End If
        End If
        Dim RecStart As Integer
        Dim Data = Nothing
        ' Any page outside 2 to pageCount, including 0 or a non-numeric value, falls back to page
        ' 1. Page 3 starts at record 24.
        If CurPage > 1 And CurPage <= pageCount Then
            RecStart = (CurPage - 1) * PageRec
        Else
            CurPage = 1
            RecStart = 0
        End If

        Dim schsql = "SELECT a.* FROM " & tableName & JoinWhere & " ORDER BY ca_idx " & " LIMIT " & RecStart & "," & PageRec
        Data = objMysql.query_mysql(schsql, "all", MsgBoxResult.No)
        Dim KeyMode = Val(FillMode)
        Dim ColorMode
        ' -2 colors each cell from MyColorData by its cell index. 0 or above gives every cell the
        ' single color at that index. Other negatives leave the default color.
        Select Case KeyMode
            Case -2
                ColorMode = 1      'col1
            Case Is > -1
                CellColor = Me.MyColorData(FillMode)
                ColorMode = 2
            Case Else
                ColorMode = 0    'default black
        End Select
        Dim DataCounter = 0
        Dim CaName = ""
        Dim CaSn As Object = 0
        Dim CellName = ""
        For r = 0 To rows - 1
            For c = 0 To ColMax - 1
                CaName = ""
                CaSn = 0
                ' Cells past the end of the page data keep an empty name and sn 0, so they become
                ' blank buttons with no click handler.
                If DataCounter < Data.Count Then
                    CaName = Data(DataCounter)("ca_name")
                    CaSn = Data(DataCounter)("ca_sn")
                End If
                DataCounter += 1
                CellName = "btn" & DataCounter
                ' Cells are named btn1, btn2 and so on by position. On later calls the button of
                ' the same name from the previous page is disposed before its replacement is
                ' added.
                If SetupCount > 0 Then
                    objPanel.Controls.Item(CellName).Dispose()
                End If

                btn = New Button

                btn.Name = CellName

                btn.Width = ColWidth
                btn.Height = RowHeight
                btn.Margin = New System.Windows.Forms.Padding(1, 1, 1, 1)
                If ColorMode = 2 Then
                    btn.BackColor = CellColor
                ElseIf ColorMode = 1 Then
                    btn.BackColor = Me.MyColorData(DataCounter - 1)
                End If

                '給文字
                If CaSn > 0 Then
                    btn.AutoSize = False
                    btn.AutoEllipsis = True
                    btn.Cursor = System.Windows.Forms.Cursors.Hand
                    btn.Text = CaName
                    ' The tag holds the category sn and the zero-based cell index, joined by
                    ' PipeStr, for ClassKbFunc.
                    btn.Tag = CaSn & PipeStr & DataCounter - 1
                    AddHandler btn.Click, AddressOf ClassKbFunc
                    ' Only while the title is empty does the first real category become the title
                    ' and GS_SetData("SN").
                    If Label_gc_title.Text = "" Then
                        Label_gc_title.Text = CStr(CaName)
                        GS_SetData("SN") = CaSn
                    End If
                End If
                objPanel.Controls.Add(btn, c, r)
            Next
        Next

        If SetupCount = 0 Then
            objPanel.Size = New Size(TableWidth, TableHeight)
        End If

        ' On page 1 the up tag wraps to the last page while the button stays disabled. On the last
        ' page the next tag wraps to 1.
        If CurPage = 1 And CurPage = pageCount Then
            Button_gc_up.Tag = 0
            Button_gc_np.Tag = 0
            Button_gc_up.Enabled = False
            Button_gc_np.Enabled = False
        ElseIf CurPage = 1 Then
            Button_gc_up.Tag = pageCount
            Button_gc_np.Tag = CurPage + 1
            Button_gc_up.Enabled = False
            Button_gc_np.Enabled = True
        Else
            Button_gc_up.Tag = CurPage - 1
            Button_gc_up.Enabled = True
            If CurPage = pageCount Then
                Button_gc_np.Tag = 1
                Button_gc_np.Enabled = False
            Else
                Button_gc_np.Tag = CurPage + 1
                Button_gc_np.Enabled = True
            End If
        End If
        ' Counting calls here makes later calls skip grid setup and dispose old buttons instead.
        SetupCount = SetupCount + 1
        GC_SetData("Page") = CurPage
        RunPosKeyFunc("ChgFocus")
        Return ""
    End Function
    Private Sub setGC()

        Dim tableSize As New Size(420, 200)
        Dim rows, cols As Integer
        rows = 3
        cols = 4

        ' The color table is filled before the grid is drawn because fill mode -2 reads it per
        ' cell.
        Module_other.SetMyColorData(MyColorData, 0)
        GC_SetData.Add("tableSize", tableSize)
        GC_SetData.Add("rows", rows)
        GC_SetData.Add("cols", cols)
        GC_SetData.Add("FillMode", -2)
        GC_SetData.Add("TLPobj", TableLayoutPanel_gc)
        GC_SetData.Add("Page", 1)

        SetupPanel_GC(GC_SetData)
    End Sub

End Class
