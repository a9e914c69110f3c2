' Lets the user choose which function each key of the main POS keypad runs, and saves those
' choices. On load, the stored MAIN key assignments are read into a map from rank to function
' string, and a 4×4 grid of combo boxes is built. Each combo box is named after the rank it edits.
' On save, each combo box's rank is parsed back from its name and its selection is written to that
' rank.
Imports MySql.Data.MySqlClient
Imports System.Runtime.InteropServices

Public Class Form_PosKeySet
    Private Sub Form_PosKeySet_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Text = _LANGDATA("POS_KEY_SET")
        Button_s.Text = _LANGDATA("SAVE")
        Button_c.Text = _LANGDATA("CANCEL")

        Dim obj = New GetPosKeyInfo
        Dim rs_Info = obj.RS
        Dim rss As Object
        Dim sql As Object = "SELECT * FROM pos_key_info WHERE ki_class='MAIN' and ki_str != '' ORDER BY ki_rank "
        rss = objMysql.query_mysql(sql, "all", MsgBoxResult.No)
        ' Maps ki_rank to ki_str. The query and the If both skip blank entries, so ranks with
        ' nothing assigned are simply absent from the map.
        Dim ky As New Dictionary(Of Integer, Object)
        Dim r1 As Object
        For Each r1 In rss
            If r1.value("ki_str") <> "" Then
                ky(r1.value("ki_rank")) = r1.value("ki_str")
            End If
        Next
        Dim btnSize As Size = New Size(510, 140)
        Dim cols As Object = 4
        Dim rows As Object = 4

        ' With the 510×140 area and 4×4 grid, each cell is floor(140/4)=35 high and
        ' floor(510/4)=127 wide.
        Dim hgt As Object = CSng(Math.Floor(btnSize.Height / rows))
        Dim wid As Object = CSng(Math.Floor(btnSize.Width / cols))

        'Need 1 pixel border either side of button
        Dim tblWidth As Single = (2)           'left and right boder
        Dim tblHeight As Single = (2)          'top and bottom border
        'Set basic table properties
        tbl.RowCount = rows
        tbl.ColumnCount = cols
        'Set some basic styles
        tbl.CellBorderStyle = TableLayoutPanelCellBorderStyle.Single

        tbl.RowStyles.Clear()
        tbl.ColumnStyles.Clear()

        Dim i, j, b
        Dim p = 0
        Dim btnT = ""
        ' CellBorderStyle.Single has the enum value 1, so each column adds its width plus one
        ' border pixel: 2 + (127+1)*4 = 514.
        tblWidth += (wid + tbl.CellBorderStyle) * cols

        For i = 0 To rows - 1

            tbl.RowStyles.Add(New RowStyle(SizeType.Absolute, hgt))
            ' Height grows the same way: 2 + (35+1)*4 = 146 after all four rows.
            tblHeight += (hgt + tbl.CellBorderStyle)
            For j = 0 To cols - 1
                tbl.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, wid))
                ' The rank for a cell uses a stride of 9 per row. For example, row 1, column 2
                ' gives p = 2 + 1*9 = 11.
                p = j + i * 9
                ' ky(p) throws if the rank has no stored key, and rs_Info(btnT) throws if the key
                ' string is unknown. Either case leaves the cell with no current function.
                Try
                    btnT = ky(p)
                    b = rs_Info(btnT)
                Catch ex As Exception
                    b = ""
                    btnT = ""
                End Try

                ''上面是初始化完成，下面是為了配置未定義位置 
                Dim cmbName = "CMBX_" & p
                Dim cmb As ComboBox
                cmb = New ComboBox
                cmb.Name = cmbName
                SetComboBox2(cmb, rs_Info, btnT, "set_spc")
                tbl.Controls.Add(cmb, j, i)
            Next
        Next
        tbl.Width = tblWidth
        tbl.Height = tblHeight
    End Sub

    Private Sub Button_s_Click(sender As System.Object, e As System.EventArgs) Handles Button_s.Click
        Dim rank, func, NameParts, sql
        Dim cmb As ComboBox
        ' Only ComboBox children are saved, and each one writes its own row, one statement per
        ' combo box.
        For Each x As Control In Me.tbl.Controls
            If TypeName(x) = "ComboBox" Then
                cmb = Me.tbl.Controls(x.Name)
                NameParts = Split(x.Name, "_")
                rank = Val(NameParts(1))
                ' A selection that is not a MyChkbItem is saved as an empty function string.
                Dim item2 As MyChkbItem = TryCast(cmb.Items(cmb.SelectedIndex), MyChkbItem)
                If item2 IsNot Nothing Then
                    func = item2.value
                Else
                    func = ""
                End If
                ' REPLACE INTO writes the row for this MAIN rank, and the function text is escaped
                ' before it goes into the SQL string.
                sql = " REPLACE INTO pos_key_info SET ki_class='MAIN' , ki_rank=" & rank & ",ki_str=trim('" & MySqlHelper.EscapeString(Convert.ToString(func)) & "') "
                objMysql.query_mysql(sql, "", MsgBoxResult.No)
            End If
        Next
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes the form without writing anything, so the stored assignments stay as they were.
    ''' </summary>
    Private Sub Button_c_Click(sender As System.Object, e As System.EventArgs) Handles Button_c.Click
        Me.Close()
    End Sub
End Class
