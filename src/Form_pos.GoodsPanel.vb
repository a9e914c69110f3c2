' Builds one page of goods cells inside a TableLayoutPanel for the point-of-sale form.
' SetupPanel_GS reads layout, page and category settings from its argument, counts the matching
' goods rows, fetches one page of up to 32 rows and fills every grid cell with a Panel. Each cell
' that holds a row gets two clickable labels wired to GoodsKbFunc. A static call counter makes the
' first call set up the row and column styles and the table size, while later calls dispose the
' previous cell panels by name before adding new ones. GS_PageMax drives the Tag and Enabled state
' of the paging buttons, and the chosen page is written back to GS_SetData.
Imports System.Security.Cryptography
Imports System.Text
Imports System.Drawing.Printing
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports System.Text.RegularExpressions 'regex
Imports System.Collections.Generic
Imports Microsoft.VisualBasic
Imports System.Data.OleDb

Partial Public Class Form_pos
    ''' <summary>
    ''' Row count from the count query, refreshed on every call.
    ''' </summary>
    Private GS_TotalCount As Object
    ''' <summary>
    ''' Number of 32-row pages, forced to at least 1 so the paging logic always has a valid last
    ''' page.
    ''' </summary>
    Private GS_PageMax As Object

    Public Function SetupPanel_GS(ByVal VarObj As Object) As Object
        ' Keeps its value across calls; 0 means the grid styles have not been built and no earlier
        ' cell panels exist yet.
        Static SetupCount As Object = 0
        Dim TLPobj As Object = VarObj("TLPobj")
        Dim tableSize As Object = VarObj("tableSize")
        Dim FullRows As Object = VarObj("rows")
        Dim FullCols As Object = VarObj("cols")
        Dim FillMode As Object = VarObj("FillMode")
        ' Val turns a missing or non-numeric page into 0, which falls back to page 1 below.
        Dim NewPage As Object = Val(VarObj("Page"))
        ' A category of 0 or less leaves WhereKeyStr empty, so the gs_show and gs_sn filters are
        ' dropped as well and all goods rows are listed.
        Dim CaSN As Object = Val(VarObj("SN"))
        Dim newpanel As Panel
        Dim CellColor, newH, newW As Object
        Dim MargIn, PageRec As Object
        Dim CellName As Object
        Dim GS_Name, GS_SN, GS_Price0, GS_PLB As Object
        Dim RecStart As Integer
        Dim gs_sql As Object
        Dim datasetNew As Object
        Dim r, c As Integer

        CellColor = Nothing

        ' Floor keeps cells from overflowing; a height of 400 with 3 rows gives 133 per row.
        newH = CSng(Math.Floor(tableSize.Height / FullRows))

        newW = CSng(Math.Floor(tableSize.Width / FullCols))

        PageRec = 32

        Dim TableName As Object = "goods"
        Dim WhereKeyStr As Object = ""
        Dim SumW As Single = 2
        Dim SumH As Single = 2
        Dim defaultFont As Object = New Font("", 12)

        MargIn = New Padding(1, 1, 1, 1)

        If CaSN > 0 Then WhereKeyStr = " WHERE ca_sn=" & CaSN & " and gs_sn>0 and gs_show=1 "
        If SetupCount = 0 Then
            With TLPobj
                .RowCount = FullRows
                .ColumnCount = FullCols
                .CellBorderStyle = TableLayoutPanelCellBorderStyle.None
                .RowStyles.Clear()
                .ColumnStyles.Clear()
                For r = 0 To FullRows - 1
                    .RowStyles.Add(New RowStyle(SizeType.Absolute, newH))
                    ' CellBorderStyle None converts to 0, so each step adds only the row height to
                    ' the running total.
                    SumH += newH + .CellBorderStyle
                Next

                For c = 0 To FullCols - 1
                    .ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, newW))
                    SumW += newW + .CellBorderStyle
                Next
            End With

        End If
        '-------------------------------

        gs_sql = "SELECT count(*) FROM " & TableName & WhereKeyStr
        GS_TotalCount = objMysql.query_mysql(gs_sql, "one", MsgBoxResult.No)
        ' 70 rows give 70/32 = 2.19, rounded up to 3 pages; 0 rows give 0, corrected on the next
        ' line.
        GS_PageMax = CSng(Math.Ceiling(GS_TotalCount / PageRec))
        If GS_PageMax = 0 Then GS_PageMax = 1
        Button_gs_end.Tag = GS_PageMax
        ' Only pages 2 through GS_PageMax keep their number; page 3 starts at record 64, and
        ' anything else resets to page 1.
        If NewPage > 1 And NewPage <= GS_PageMax Then
            RecStart = (NewPage - 1) * PageRec
        Else
            NewPage = 1
            RecStart = 0
        End If
        ' Ordering by gs_id keeps page boundaries stable between calls, and LIMIT start,count
        ' selects the page.
        gs_sql = "SELECT gs_sn,gs_name,gs_price0,gs_print_lb FROM " & TableName & WhereKeyStr & " ORDER BY gs_id " & " LIMIT " & RecStart & "," & PageRec
        datasetNew = objMysql.query_mysql(gs_sql, "all", MsgBoxResult.No)

        '-----------------
        Dim newtag As Object = Val(FillMode)
        Dim ColorMode As Object
        ' FillMode -2 colours each cell by its own index, values above -1 give every cell one
        ' colour, and anything else leaves BackColor unset.
        Select Case newtag
            Case -2
                ColorMode = 1
            Case Is > -1
                CellColor = MyColorData(FillMode)
                ColorMode = 2
            Case Else
                ColorMode = 0
        End Select
        Dim ItemNo As Object = 0
        Dim ThirdH As Object = Int(newH / 3)
        Dim PricePos As Object = New Point(1, ThirdH * 2)

        For r = 0 To FullRows - 1
            For c = 0 To FullCols - 1
                ' Cells past the fetched rows get GS_SN 0, so they become empty panels with no
                ' labels or click handlers.
                If ItemNo < datasetNew.Count Then
                    GS_Name = datasetNew(ItemNo)("gs_name")
                    GS_SN = datasetNew(ItemNo)("gs_sn")
                    GS_Price0 = datasetNew(ItemNo)("gs_price0")
                    GS_PLB = datasetNew(ItemNo)("gs_print_lb")
                Else
                    GS_Name = ""
                    GS_SN = 0
                    GS_Price0 = ""
                    GS_PLB = ""

                End If
                ItemNo = ItemNo + 1
                ' Names run btn1, btn2 and so on in row-major order; later calls look up these
                ' same names to dispose the previous panels.
                CellName = "btn" & ItemNo
                If SetupCount > 0 Then
                    TLPobj.Controls.Item(CellName).Dispose()
                End If

                newpanel = New Panel

                newpanel.Name = CellName
                newpanel.Width = newW
                newpanel.Height = newH

                newpanel.Margin = MargIn
                If ColorMode = 2 Then
                    newpanel.BackColor = CellColor
                ElseIf ColorMode = 1 Then
                    newpanel.BackColor = MyColorData(ItemNo - 1)
                End If

                If Not GS_SN = 0 Then
                    newpanel.Font = defaultFont
                    newpanel.Cursor = Cursors.Hand
                    newpanel.AutoSize = False
                    '-------
                    newpanel.Tag = GS_SN & PipeStr & GS_Name & PipeStr & GS_Price0 & PipeStr & GS_PLB
                    Dim newLabel As Label = New Label
                    newLabel.Name = CellName & "L1"
                    newLabel.Width = newpanel.Width
                    ' The name label fills the top two thirds, and the price label starts at that
                    ' boundary through PricePos.
                    newLabel.Height = ThirdH * 2
                    newLabel.AutoSize = False
                    newLabel.AutoEllipsis = True
                    newLabel.Text = GS_Name
                    newLabel.Tag = newpanel.Tag
                    AddHandler newLabel.Click, AddressOf GoodsKbFunc
                    newpanel.Controls.Add(newLabel)

                    ''price
                    newLabel = New Label
                    newLabel.Location = PricePos
                    newLabel.Name = CellName & "L2"
                    newLabel.Width = newpanel.Width
                    newLabel.Text = "$ " & GS_Price0
                    newLabel.Tag = newpanel.Tag
                    AddHandler newLabel.Click, AddressOf GoodsKbFunc
                    newpanel.Controls.Add(newLabel)
                End If

                TLPobj.Controls.Add(newpanel, c, r)
            Next
        Next


        If SetupCount = 0 Then
            TLPobj.Size = New Size(SumW, SumH)

        End If

        ' A single page disables both buttons; page 1 disables previous but points its Tag at the
        ' last page; the last page disables next with Tag 1.
        If NewPage = 1 And NewPage = GS_PageMax Then
            Button_gs_up.Tag = 0
            Button_gs_np.Tag = 0
            Button_gs_up.Enabled = False
            Button_gs_np.Enabled = False
        ElseIf NewPage = 1 Then
            Button_gs_up.Tag = GS_PageMax
            Button_gs_up.Enabled = False
            Button_gs_np.Tag = NewPage + 1
            Button_gs_np.Enabled = True
        Else
            Button_gs_up.Tag = NewPage - 1
            Button_gs_up.Enabled = True

            If NewPage = GS_PageMax Then
                Button_gs_np.Tag = 1
                Button_gs_np.Enabled = False
            Else
                Button_gs_np.Tag = NewPage + 1
                Button_gs_np.Enabled = True
            End If
        End If
        ' Raising the counter makes the next call take the dispose path and skip the style setup.
        SetupCount = SetupCount + 1
        GS_SetData("Page") = NewPage
        RunPosKeyFunc("ChgFocus")
        Return ""
    End Function

End Class
