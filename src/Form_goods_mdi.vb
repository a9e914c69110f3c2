''' <summary>
''' A dialog that adds or edits one goods record and can delete it. When it loads, it reads
''' Form_goods.mdi_mode: "mdi" fills the fields from the selected grid row, and any other mode
''' starts a new record with gs_sn = 0 and the categories taken from Form_goods. Save checks the
''' input and builds one SET clause, which it sends as an INSERT or an UPDATE against now_tab; if
''' that succeeds, it reloads Form_goods' list and closes. A change of main category refills the
''' sub-category combo, and a change of sub-category can generate the next free goods ID.
''' </summary>
Public Class Form_goods_mdi
    ''' <summary>
    ''' Holds the record key; 0 marks a new record. Save chooses INSERT or UPDATE by this value, and
    ''' Delete uses it in its WHERE clauses.
    ''' </summary>
    Public gs_sn
    ''' <summary>
    ''' Read from Form_goods when the dialog is created; every insert, update and delete of the
    ''' record itself targets this table name.
    ''' </summary>
    Public now_tab = Form_goods.now_tab
    ''' <summary>
    ''' The main and sub-category serials used to preselect the two combos; in add mode they come
    ''' from Form_goods.
    ''' </summary>
    Public CaSn, C2Sn
    Public lang_cm = _LANGDATA("CAT_MAIN")
    Public lang_cs = _LANGDATA("CAT_SUB")
    Public lang_id = _LANGDATA("ID")
    Public lang_name = _LANGDATA("NAME1")
    Private Sub Form_goods_mdi_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim x, y, sl, sl_data

        '設定視窗位置
        x = Form_goods.GroupBox_goods.Location.X + (Form_goods.GroupBox_goods.Width - Me.Size.Width) / 2
        y = Form_goods.GroupBox_goods.Location.Y + 112
        Me.Location = New Point(x, y)
        If Form_goods.mdi_mode = "mdi" Then
            '設定內容
            sl = Form_goods.DataGridView_goods.CurrentRow.Index
            sl_data = Form_goods.DataGridView_goods.DataSource.Rows(sl)
            Me.gs_sn = sl_data("gs_sn")
            TextBox_gs_id.Text = sl_data("gs_id")
            TextBox_gs_bcode.Text = sl_data("gs_bcode")
            TextBox_gs_name.Text = sl_data("gs_name")
            TextBox_gs_unit.Text = sl_data("gs_unit")
            TextBox_gs_price0.Text = sl_data("gs_price0")
            TextBox_gs_cost.Text = sl_data("gs_cost")
            TextBox_gs_ps.Text = sl_data("gs_ps")
            ' A stored value of 1 selects Yes; any other value selects No. The label-printing flag
            ' below works the same way.
            If sl_data("gs_show") = 1 Then
                RadioButton_gs_show_1.Checked = True
            Else
                RadioButton_gs_show_0.Checked = True
            End If
            If sl_data("gs_print_lb") = 1 Then
                RadioButton_print_lb_1.Checked = True
            Else
                RadioButton_print_lb_0.Checked = True
            End If
            Me.CaSn = sl_data("ca_sn")
            Me.C2Sn = sl_data("c2_sn")
        Else
            ' A new record has nothing to delete. Defaults are show = yes and print label = no,
            ' and gs_sn = 0 makes Save insert.
            Button_del.Visible = False
            RadioButton_gs_show_1.Checked = True
            RadioButton_print_lb_0.Checked = True
            gs_sn = 0
            CaSn = Form_goods.CaSn
            C2Sn = Form_goods.C2Sn
        End If

        ' In edit mode, the sub-category combo is then set explicitly from the stored C2Sn. In add
        ' mode, it is filled only if the main-category selection change runs
        ' ComboBox_gcm_TextChanged.
        SetGcmSel(ComboBox_gcm, CaSn, "set")
        If Form_goods.mdi_mode = "mdi" Then
            SetGcs(ComboBox_gcs, CaSn, C2Sn, "set")
        End If

        GroupBox_gcs_mdi.Text = _LANGDATA("EDITWIN")
        Label2.Text = lang_cm
        Label4.Text = lang_cs
        Label1.Text = lang_id
        Label3.Text = _LANGDATA("BARCODE")
        Label5.Text = lang_name
        Label6.Text = _LANGDATA("UNIT")
        Label7.Text = _LANGDATA("PRICE")
        Label8.Text = _LANGDATA("COST")
        RadioButton_gs_show_1.Text = _LANGDATA("YES")
        RadioButton_gs_show_0.Text = _LANGDATA("NOT")
        Label9.Text = _LANGDATA("SHOWYN")
        Label10.Text = _LANGDATA("PS")
        Button1_save.Text = _LANGDATA("SAVE")
        Button_del.Text = _LANGDATA("DEL")
        Button2.Text = _LANGDATA("CANCEL")

    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1_save.Click


        ' Nothing is chosen when SelectedIndex is -1, and TryCast yields Nothing if the item is
        ' not a MyChkbItem; in either case Save stops with a prompt.
        Dim MyChkbItem_ca_main As MyChkbItem = If(ComboBox_gcm.SelectedIndex = -1, Nothing, TryCast(ComboBox_gcm.Items(ComboBox_gcm.SelectedIndex), MyChkbItem))
        Dim MyChkbItem_ca_sub As Object = If(ComboBox_gcs.SelectedIndex = -1, Nothing, TryCast(ComboBox_gcs.Items(ComboBox_gcs.SelectedIndex), MyChkbItem))
        Dim ca_sn, c2_sn
        If MyChkbItem_ca_main IsNot Nothing Then
            ca_sn = MyChkbItem_ca_main.value
        Else
            MsgBox(_LANGDATA("PLEASEINPUT") & lang_cm)
            Exit Sub
        End If
        If MyChkbItem_ca_sub IsNot Nothing Then
            c2_sn = MyChkbItem_ca_sub.value
        Else
            MsgBox(_LANGDATA("PLEASEINPUT") & lang_cs)
            Exit Sub
        End If

        Dim show_sn, print_lb_sn
        ' The radio states become 1/0, matching how gs_show and gs_print_lb are read back on load.
        If RadioButton_gs_show_1.Checked Then
            show_sn = 1
        Else
            show_sn = 0
        End If
        If RadioButton_print_lb_1.Checked Then
            print_lb_sn = 1
        Else
            print_lb_sn = 0
        End If

        If Trim(TextBox_gs_id.Text) = "" Then
            MsgBox(_LANGDATA("PLEASEINPUT") & lang_id)
            TextBox_gs_id.Focus()
            Exit Sub
        End If
        If Trim(TextBox_gs_name.Text) = "" Then
            MsgBox(_LANGDATA("PLEASEINPUT") & lang_name)
            TextBox_gs_name.Focus()
            Exit Sub
        End If
        ' A barcode is required only when label printing is switched on.
        If Trim(TextBox_gs_bcode.Text) = "" AndAlso RadioButton_print_lb_1.Checked Then
            MsgBox(_LANGDATA("LABEL_PRINT_ERR1"))
            TextBox_gs_bcode.Focus()
            Exit Sub
        End If

        Dim strSQL As String, strField As String, sql_data
        ' Each check_text result is placed straight after "=" with no added quotes, so it serves
        ' as the whole SQL value expression.
        Dim check_id = objMysql.check_text(TextBox_gs_id.Text)
        Dim check_name = objMysql.check_text(TextBox_gs_name.Text)
        Dim check_bcode = objMysql.check_text(TextBox_gs_bcode.Text)
        Dim check_cost = objMysql.check_text(TextBox_gs_cost.Text)
        Dim check_price0 = objMysql.check_text(TextBox_gs_price0.Text)
        Dim check_unit = objMysql.check_text(TextBox_gs_unit.Text)
        Dim check_ps = objMysql.check_text(TextBox_gs_ps.Text)

        ' One SET list serves both the MySQL INSERT ... SET and UPDATE ... SET forms. ca_sn goes
        ' in unquoted, while the flags and c2_sn are wrapped in trim('...').
        strField = "ca_sn=" & ca_sn & ""
        strField = strField & ",c2_sn=trim('" & c2_sn & "') "

        strField = strField & ",gs_show=trim('" & show_sn & "') "
        strField = strField & ",gs_id=" & check_id
        strField = strField & ",gs_name=" & check_name
        strField = strField & ",gs_bcode=" & check_bcode
        strField = strField & ",gs_cost=" & check_cost
        strField = strField & ",gs_price0=" & check_price0
        strField = strField & ",gs_unit=" & check_unit
        strField = strField & ",gs_ps=" & check_ps
        strField = strField & ",gs_print_lb=trim('" & print_lb_sn & "') "
        ' After a new record, the list reloads at page 1; after an edit, it stays on the page the
        ' user was viewing.
        Dim pageSN As Integer
        If gs_sn = 0 Then
            strSQL = "INSERT INTO " & now_tab & " SET "
            strSQL = strSQL & strField
            pageSN = 1
        Else
            strSQL = "UPDATE " & now_tab & " SET "
            strSQL = strSQL & strField
            strSQL = strSQL & " WHERE gs_sn=trim('" & gs_sn & "')"

            pageSN = Form_goods.now_Page
        End If

        sql_data = objMysql.query_mysql(strSQL, "", MsgBoxResult.Yes)
        ' A duplicate key is reported here as an existing ID. A result of 0
        ' means the save succeeded; any other result leaves the dialog open for correction.
        Dim SqlErr = my_SQLHandling(sql_data, SQL_DUPLICATE, lang_id & _LANGDATA("HASEXISTED"))

        ' The reload keeps the list's current filter, MySubWhere.
        If SqlErr = 0 Then
            Form_goods.update_list(pageSN, Form_goods.MySubWhere)
            Me.Close()
        End If

    End Sub

    Private Sub Button_del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_del.Click
        Dim strMSG As Object = _LANGDATA("DELNOTRESTORE") & "," & vbCrLf & vbCrLf
        strMSG = strMSG & (_LANGDATA("GOODS") & _LANGDATA("DELMSG0") & vbCrLf & vbCrLf)
        strMSG = strMSG & _LANGDATA("DELSURE")
        ' Any row in goods_out_detail that refers to this item blocks deletion with an information
        ' dialog, before the user is ever asked to confirm.
        Dim strSQL As String = "SELECT COUNT(*) FROM goods_out_detail WHERE gs_sn=trim('" & gs_sn & "')"
        Dim sql_data = objMysql.query_mysql(strSQL, "one", MsgBoxResult.No)
        If sql_data > 0 Then
            Dim dlg_show As Dialog1 = New Dialog1(_LANGDATA("DELMSG1"), 1, 0, 0)
            dlg_show.ShowDialog()
            Exit Sub
        End If


        Dim dlg_del As Dialog2 = New Dialog2(strMSG, 1, 0, 0)
        ' Any result other than OK cancels the deletion.
        If dlg_del.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If


        ' Removes the record from now_tab, then its rows in goods_stock, both keyed by gs_sn.
        strSQL = "DELETE FROM " & now_tab & " WHERE gs_sn=trim('" & gs_sn & "')"
        objMysql.query_mysql(strSQL, "", MsgBoxResult.No)
        strSQL = "DELETE FROM goods_stock WHERE gs_sn=trim('" & gs_sn & "')"
        objMysql.query_mysql(strSQL, "", MsgBoxResult.No)
        Form_goods.D_index = 0
        Form_goods.update_list(Form_goods.now_Page, Form_goods.MySubWhere)
        Me.Close()
    End Sub

    ' SelectedIndexChanged as well: Mono raises no TextChanged when a drop-down list's choice changes.
    Private Sub ComboBox_gcm_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_gcm.TextChanged, ComboBox_gcm.SelectedIndexChanged
        ' An empty combo text skips the handler. Because both events are handled, one change can
        ' refill the sub-category list twice.
        If ComboBox_gcm.Text <> "" Then
            Dim MyChkbItem_ca_main As MyChkbItem = If(ComboBox_gcm.SelectedIndex = -1, Nothing, TryCast(ComboBox_gcm.Items(ComboBox_gcm.SelectedIndex), MyChkbItem))
            Dim ca_sn
            If MyChkbItem_ca_main IsNot Nothing Then
                ca_sn = MyChkbItem_ca_main.value
            Else
                MsgBox(_LANGDATA("PLEASEINPUT") & lang_cm)
                Exit Sub
            End If
            SetGcs(ComboBox_gcs, ca_sn, C2Sn, "set") '設定細類別
            If Form_goods.mdi_mode = "add" Then
                ' In add mode, when the refilled sub-category combo shows no text, the generated
                ' ID is cleared, since it was built from the previous categories.
                If ComboBox_gcs.Text = "" Then
                    TextBox_gs_id.Text = ""
                End If
            End If
        End If
    End Sub

    Private Sub ComboBox_gcs_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox_gcs.SelectedIndexChanged
        ' In add mode, the ID is regenerated on every sub-category change. In edit mode, it is
        ' generated only when the ID box is empty, so an existing ID is kept.
        If Form_goods.mdi_mode = "add" OrElse TextBox_gs_id.Text.Trim = "" Then
            GetGoodsID()
        End If
    End Sub

    Private Sub TextBox_gs_cost_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_gs_cost.KeyPress
        ' Setting Handled to True drops the key, so num_KeyPress decides which characters reach
        ' the box.
        e.Handled = num_KeyPress(e, TextBox_gs_cost)
    End Sub

    Private Sub TextBox_gs_price0_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_gs_price0.KeyPress
        e.Handled = num_KeyPress(e, TextBox_gs_price0)
    End Sub

    ''' <summary>
    ''' Writes the next free ID into TextBox_gs_id and always returns an empty string. The ID is
    ''' "2", then c2_id and ca_id as two digits each (a five-character prefix), then a four-digit
    ''' sequence. For example, c2_id 3 and ca_id 12 give the prefix "20312"; with no match the ID is
    ''' "203120001", and if the highest match is "203120007" the next is "203120008".
    ''' </summary>
    Private Function GetGoodsID()
        Dim sql_data, gs_id1, gs_id2


        If ComboBox_gcs.SelectedIndex = -1 Then
            Return ""
        End If

        Dim MyChkbItem_ca_sub As Object = TryCast(ComboBox_gcs.Items(ComboBox_gcs.SelectedIndex), MyChkbItem)

        Dim ca_sn_sql = MyChkbItem_ca_sub.value

        ' Joins the sub-category to its main category so both ID codes come from one row.
        Dim stSQL = "SELECT a.*,b.ca_id FROM goods_cat_2 as a ,goods_cat_main as b WHERE a.ca_sn=b.ca_sn and c2_sn=trim('" & ca_sn_sql & "') LIMIT 0, 1 "
        Dim sql_data2 = objMysql.query_mysql(stSQL, "all", MsgBoxResult.No)
        If sql_data2.count = 0 Then '如因刪除主類別或次類別為空，則重新設定為空
            Return ""
        End If
        Dim mydata = sql_data2(0)
        gs_id1 = "2" & Format(Val(mydata("c2_id")), "00") & Format(Val(mydata("ca_id")), "00")

        ' Searches the goods table for the highest ID with this prefix. Descending string order
        ' finds it because the sequence part has a fixed width of four digits.
        Dim strSQL = "SELECT gs_id FROM goods WHERE LEFT(gs_id,5)='" & gs_id1 & "' ORDER BY gs_id DESC LIMIT 0, 1 "
        sql_data = objMysql.query_mysql(strSQL, "one", MsgBoxResult.No)
        ' Val turns the ID into a number and Mid reads its string form. The leading "2" keeps the
        ' character positions intact, so Mid(…, 6, 4) is the sequence part.
        sql_data = Val(sql_data)

        If sql_data = 0 Then
            gs_id2 = gs_id1 & "0001"
        Else
            gs_id2 = Val(Mid(sql_data, 6, 4)) + 1
            gs_id2 = gs_id1 & Format(gs_id2, "0000")
        End If
        TextBox_gs_id.Text = gs_id2
        Return ""
    End Function
    Private Sub TextBox_gs_id_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_gs_id.KeyPress
        ' The third argument, 0, is passed unchanged to EnNum_KeyPress, and the barcode box below
        ' uses the same filter.
        e.Handled = EnNum_KeyPress(e, sender, 0)
    End Sub

    Private Sub TextBox_gs_bcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_gs_bcode.KeyPress
        e.Handled = EnNum_KeyPress(e, sender, 0)
    End Sub
End Class
