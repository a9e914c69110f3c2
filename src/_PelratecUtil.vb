' Shared helpers for the main forms. They choose and store the interface language through the INI
' values and the Form_sys radio buttons, and load the post region and district tables from MySQL
' into PostA1 and PostA2. They also set up DataGridViews and carry each grid's column setup across
' rebinding through the shared KeptColumns map. They encode and decode short strings into a
' tagged, reversed Base64 form, and print panels or group boxes as bitmaps by passing through
' MyDraw into the recursive DrawControlTree.
Option Strict Off
Option Explicit On

Public Class _PelratecUtil

    ''' <summary>
    ''' The mode picks one of three paths: "init" loads the language file chosen by VER/LANG,
    ''' "write" saves the radio button choice back to it, and any other mode shows the stored value
    ''' on the radio buttons; only that last path returns the value, the others return an empty
    ''' string.
    ''' </summary>
    Public Function SetLang(ByVal mode)
        Dim _lang
        Dim _getval
        ' Val gives 0 for a missing or non-numeric entry, so such a setting takes the Case Else
        ' file, the same as 0.
        _getval = Val(oIniInfo.GetIniValue("VER", "LANG"))
        _lang = ""

        If mode = "init" Then
            Select Case _getval
                Case 2
                    GetLangInfo(".\lang\en.lng")
                Case 1
                    GetLangInfo(".\lang\cn.lng")
                Case Else
                    GetLangInfo(".\lang\tw.lng")
            End Select
        ElseIf mode = "write" Then
            ' English is 2 and the cn button 1; with neither checked, 0 is written, matching the
            ' Case Else load above.
            If Form_sys.RadioButton_en.Checked Then
                _getval = 2
            ElseIf Form_sys.RadioButton_cn.Checked Then
                _getval = 1
            Else
                _getval = 0
            End If
            oIniInfo.MdiIniValue("VER", "LANG", _getval)
        Else
            Select Case _getval
                Case 2
                    Form_sys.RadioButton_en.Checked = True
                Case 1
                    Form_sys.RadioButton_cn.Checked = True
                Case Else
                    Form_sys.RadioButton_tw.Checked = True
            End Select
            _lang = _getval

        End If

        SetLang = _lang

    End Function
    ''' <summary>
    ''' Fills PostA1 from index 1 with each region name in p1_sn order and, for each region, adds to
    ''' PostA2 a district dictionary keyed by that name; one extra query runs per region.
    ''' </summary>
    Function SetPostArea()
        Dim pA1, pA2
        Dim _sql, i_rs, k_rs, p1, p2, p1_row, districts
        pA1 = 0
        pA2 = 0
        _sql = "SELECT * FROM post_a1 ORDER BY p1_sn "
        i_rs = objMysql.query_mysql(_sql, "all", vbNo)

        For Each p1 In i_rs
            pA1 = pA1 + 1
            p1_row = p1.value
            PostA1(pA1) = p1_row("p1_name")
            ' The district counter restarts per region, so every region's keys begin at 1.
            pA2 = 0
            _sql = "SELECT * FROM post_a2 WHERE p1_sn=" & p1_row("p1_sn") & " ORDER BY p1_sn "
            k_rs = objMysql.query_mysql(_sql, "all", vbNo)
            ' This region's districts. Integer keys become "1", "2" and onward.
            districts = New Dictionary(Of String, String)

            For Each p2 In k_rs
                pA2 = pA2 + 1
                districts.add(pA2, p2.value("p2_name"))
            Next
            PostA2.Add(PostA1(pA1), districts)
        Next
        SetPostArea = ""
    End Function

    ''' <summary>
    ''' Turns off sorting on every current column, limits selection to one row and sets the
    ''' alternating row colour; the handlers are hooked only on a grid's first call, so calling
    ''' again on the same grid just reapplies those settings.
    ''' </summary>
    Function MyCloseDataGridViewSort(ByVal DGVobj As DataGridView, ByVal SetInfo As Object)
        DGVobj.AlternatingRowsDefaultCellStyle.BackColor = System.Drawing.Color.AliceBlue
        Dim i, ColCount
        ColCount = DGVobj.Columns.Count
        DGVobj.MultiSelect = False
        For i = 0 To ColCount - 1
            DGVobj.Columns.Item(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        ' Mono drops a grid's generated columns, with how they were set up, whenever a page binds a
        ' new table; each column's setup is kept and given to the column that replaces it.
        If Not KeptColumns.ContainsKey(DGVobj) Then
            KeptColumns(DGVobj) = New Dictionary(Of String, DataGridViewColumn)
            AddHandler DGVobj.ColumnRemoved, AddressOf KeepColumn
            AddHandler DGVobj.DataBindingComplete, AddressOf RestoreColumns
        End If
        MyCloseDataGridViewSort = ""
    End Function

    Private KeptColumns As New Dictionary(Of DataGridView, Dictionary(Of String, DataGridViewColumn))

    Private Sub KeepColumn(ByVal sender As Object, ByVal e As DataGridViewColumnEventArgs)
        ' Columns are filed by DataPropertyName, so a later removed column with the same name
        ' replaces the earlier one; sender is always a grid registered above, so its map exists.
        KeptColumns(sender)(e.Column.DataPropertyName) = e.Column
    End Sub

    Private Sub RestoreColumns(ByVal sender As Object, ByVal e As EventArgs)
        Dim kept = KeptColumns(sender)
        ' Only new columns bound to a kept property name get the old setup; any others keep their
        ' defaults.
        Dim restored = CType(sender, DataGridView).Columns.Cast(Of DataGridViewColumn)().Where(Function(c) kept.ContainsKey(c.DataPropertyName))
        ' The columns are taken as a list before anything changes and are placed from the lowest
        ' old DisplayIndex upward, so kept positions 0, 2, 1 are assigned in the order 0, 1, 2.
        For Each col In restored.OrderBy(Function(c) kept(c.DataPropertyName).DisplayIndex).ToList()
            Dim old = kept(col.DataPropertyName)
            col.Visible = old.Visible
            col.HeaderText = old.HeaderText
            col.Width = old.Width
            col.SortMode = old.SortMode
            col.DefaultCellStyle = old.DefaultCellStyle
            col.HeaderCell.Style = old.HeaderCell.Style
            col.DisplayIndex = old.DisplayIndex
        Next
    End Sub
    ''' <summary>
    ''' A negative gs_sn marks an item whose text is looked up in _LANGDATA with str as the key; for
    ''' other items str is returned as is, or the NOTFOUND text when it is Nothing.
    ''' </summary>
    Function ChkSpcGoods(ByVal gs_sn, ByVal str)
        Dim _ans

        If gs_sn < 0 Then
            _ans = _LANGDATA(str)

        Else
            If str Is Nothing Then
                _ans = _LANGDATA("NOTFOUND")
            Else
                _ans = str
            End If
        End If
        ChkSpcGoods = _ans
    End Function


    ''' <summary>
    ''' Encoding builds prefix + body + flag: the body is the Base64 of the trimmed UTF-8 text with
    ''' +, - and = swapped for @, ~ and :, then reversed; the prefix is the body's length in hex;
    ''' the flag is the prefix's length in two digits. Decoding undoes this and returns Nothing when
    ''' the text cannot be parsed or its length disagrees with the prefix.
    ''' </summary>
    Function my_cod64V3(ByVal str, ByVal cmd)
        '*----------------------------------------------------*
        '* Func    : UTF8編碼轉換,Base64                                *
        '* Date    : 2003-10-31                               *
        '* Version : 3.0                                      *
        '*----------------------------------------------------*

        '* 函數，64bit
        Static table As New Dictionary(Of String, String)
        Dim t As Object
        '* 公用變數
        Dim code_type, str_l, str_p, flag, str_b, str_t, v_i
        v_i = Nothing

        '* 特殊字元
        If table.Count = 0 Then
            ' Filled on the first call only; a Static local keeps the entries between calls.
            table("+") = "@"
            table("-") = "~"
            table("=") = ":"
        End If

        '* 空字串
        If Trim(str) = "" Then
            ' Blank or whitespace-only input gives Nothing in both directions.
            my_cod64V3 = v_i
            Exit Function
        End If

        '* 內定
        code_type = "utf-8"

        '* 解碼
        If cmd = "decode" Then

            Try
                str_t = Trim(str)
                '* 取標記
                flag = Right(str, 2)
                ' The flag comes off the end and, below, the prefix off the front.
                str_t = Left(str_t, Len(str_t) - 2)
                ' Decoding "4jJWY01", made from "abc", gives flag 1, prefix "4", a stored length
                ' of 4 and the body "jJWY", whose 4 bytes match; reversed it is "YWJj", which
                ' decodes to "abc".
                flag = Convert.ToInt32(CStr(flag), 10)
                '* 取實際字串
                str_b = Left(str, flag)
                '* 保留標記
                str_l = Convert.ToInt32(CStr(str_b), 16)
                '* 取實際字串
                str_t = Mid(str_t, flag + 1)
                '* string.Length
                str_p = System.Text.Encoding.GetEncoding(code_type).GetBytes(str_t).length
            Catch ex As Exception
                '* 錯誤類型返回
                Exit Function
            End Try

            '* 是否被竄改過
            If str_l <> str_p Then Exit Function

            ' The length check runs before this swap, which keeps the count valid because each
            ' swap trades one ASCII character for another.
            For Each t In table
                str_t = Replace(str_t, t.value, t.key, 1, -1)
            Next

            my_cod64V3 = DecodeBase64(CStr(code_type), StrReverse(str_t))

        Else
            '* 編碼
            str_t = EncodeBase64(CStr(code_type), Trim(str))

            ' For "abc" the Base64 "YWJj" is 4 bytes, so the prefix is "4" and the flag "01", and
            ' after reversal the result is "4jJWY01".
            str_p = System.Text.Encoding.GetEncoding(code_type).GetBytes(str_t).length
            str_b = Hex(str_p)
            flag = Convert.ToString(Len(str_b), 16).PadLeft(2, "0"c)

            '* 切換特殊字元
            For Each t In table
                str_t = Replace(str_t, t.key, t.value, 1, -1)
            Next

            '* 組裝
            my_cod64V3 = str_b & StrReverse(str_t) & flag
        End If

    End Function
    '* base64編碼
    Public Function EncodeBase64(ByVal code_type As String, ByVal code As String) As String
        Dim encode As String
        encode = ""
        Dim bytes As [Byte]()
        ' If the encoding name is unknown or conversion fails, the input comes back unchanged
        ' instead of as Base64.
        Try
            bytes = System.Text.Encoding.GetEncoding(code_type).GetBytes(code)
            encode = Convert.ToBase64String(bytes)
        Catch
            encode = code
        End Try
        Return encode
    End Function

    '* base64解碼
    Public Function DecodeBase64(ByVal code_type As String, ByVal code As String) As String
        Dim decode As String
        decode = ""
        Dim bytes As [Byte]()

        ' Text that is not valid Base64 comes back unchanged rather than raising an error.
        Try
            bytes = Convert.FromBase64String(code)
            decode = System.Text.Encoding.GetEncoding(code_type).GetString(bytes)

        Catch
            decode = code
        End Try

        Return decode
    End Function

    '*畫面轉成圖片
    Public Function MyDraw(ByVal obj As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        Dim _bounds
        Dim pnl1 As System.Windows.Forms.Panel
        Dim bmp As Bitmap
        Dim grL1 As System.Windows.Forms.GroupBox
        Dim grbmp As Bitmap

        ' Bounds is relative to the control's parent, so the image lands on the page at the same
        ' offset the control has in its container.
        _bounds = obj.Bounds

        If TypeOf obj Is System.Windows.Forms.Panel Then
            pnl1 = obj
            bmp = New Bitmap(pnl1.Width, pnl1.Height)
            DrawControlTree(obj, bmp, 0, 0)
            e.Graphics.DrawImage(bmp, _bounds.left, _bounds.top)
        ElseIf TypeOf obj Is System.Windows.Forms.GroupBox Then
            grL1 = obj
            grbmp = New Bitmap(grL1.Width, grL1.Height)
            DrawControlTree(obj, grbmp, 0, 0)
            e.Graphics.DrawImage(grbmp, _bounds.left, _bounds.top)
        Else
            ' Any other control prints only its Text, laid out within its bounds, in its own font
            ' and colour.
            e.Graphics.DrawString(obj.Text, obj.Font, New SolidBrush(obj.ForeColor), _bounds)
        End If
        MyDraw = ""
    End Function

    ''' <summary>
    ''' Mono's Control.DrawToBitmap paints the control but none of its children, so each child is
    ''' painted too, at its place in the bitmap, the first in z-order last.
    ''' </summary>
    Private Sub DrawControlTree(ByVal ctl As Control, ByVal target As Bitmap, ByVal x As Integer, ByVal y As Integer)
        ' A zero-width or zero-height control still gets a 1 by 1 bitmap, since Bitmap rejects a
        ' zero size.
        Using part As New Bitmap(Math.Max(1, ctl.Width), Math.Max(1, ctl.Height))
            ctl.DrawToBitmap(part, New System.Drawing.Rectangle(0, 0, part.Width, part.Height))
            Using g = Graphics.FromImage(target)
                g.DrawImage(part, x, y)
            End Using
        End Using
        ' x and y add up each parent's Left and Top, so a nested child lands at its place within
        ' the outermost control; hidden controls are skipped along with everything inside them.
        For i = ctl.Controls.Count - 1 To 0 Step -1
            Dim child = ctl.Controls(i)
            If child.Visible Then DrawControlTree(child, target, x + child.Left, y + child.Top)
        Next
    End Sub


End Class
