''' <summary>
''' Adds or edits one sub-category row in the table named by now_tab, working against the state of
''' Form_goods_cat_main. On load, an mdi_mode of "mdi" copies the grid's current row into the text
''' boxes and keeps its c2_sn. Any other mode proposes the next rank and sets c2_sn to 0, which
''' later makes saving INSERT rather than UPDATE. Saving checks the main-category choice and the
''' required fields, and rejects a c2_id already used by another row of the same main category. It
''' then writes the row, refreshes the parent list and closes. Deleting is refused while any goods
''' row still refers to this c2_sn.
''' </summary>
Public Class Form_gcs_mdi

    ''' <summary>
    ''' Row key of the record being edited; 0 marks a new record and chooses INSERT on save.
    ''' </summary>
    Public c2_sn
    ''' <summary>
    ''' Read once when the form is created, so later changes on the main form are not seen here.
    ''' </summary>
    Public now_tab = Form_goods_cat_main.now_tab2
    Public name_str = Form_goods_cat_main.name_str
    Private Sub Form_gcs_mdi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '=== 置中 ===
        Dim scn_x = Form_goods_cat_main.GroupBox_gcs.Location.X + (Form_goods_cat_main.GroupBox_gcs.Width - Size.Width) / 2
        Dim scn_y = Form_goods_cat_main.GroupBox_gcs.Location.Y + 112
        Location = New Point(scn_x, scn_y)
        If Form_goods_cat_main.mdi_mode = "mdi" Then
            Dim MyNow_row = Form_goods_cat_main.DataGridView_gcs.CurrentRow.Index
            Dim MyRow = Form_goods_cat_main.DataGridView_gcs.DataSource.Rows(MyNow_row)
            c2_sn = MyRow("c2_sn")
            TextBox_c2_idx.Text = MyRow("c2_idx")
            TextBox_c2_name.Text = MyRow("c2_name")
            TextBox_c2_id.Text = MyRow("c2_id")
        Else '=== insert ===
            ' Highest rank in the current main category; LIMIT 0,1 keeps only the top row.
            Dim sql_idx = "SELECT c2_idx FROM " & now_tab & " WHERE ca_sn=" & Form_goods_cat_main.NOW_ca_sn & " ORDER BY c2_idx DESC LIMIT 0 ,1 "
            Dim r_idx = objMysql.query_mysql(sql_idx, "one", MsgBoxResult.No)
            ' Val of an empty result is 0, so the first entry gets rank 1; a top rank of 7 gives
            ' 8.
            TextBox_c2_idx.Text = Val(r_idx) + 1
            Button_del.Visible = False
            c2_sn = 0
        End If
        ' An empty or zero id falls back to the rank value.
        If Val(TextBox_c2_id.Text) = 0 Then TextBox_c2_id.Text = TextBox_c2_idx.Text

        SetGcmSel(ComboBox_gcm, Form_goods_cat_main.NOW_ca_sn, "set")

        '=== 語系 ===
        GroupBox_gcs_mdi.Text = _LANGDATA("EDITWIN")
        Label1.Text = _LANGDATA("RANK0")
        Label2.Text = _LANGDATA("CAT_MAIN")
        Label3.Text = name_str
        Button1_save.Text = _LANGDATA("SAVE")
        Button_del.Text = _LANGDATA("DEL")
        Button2.Text = _LANGDATA("CANCEL")
        Label_c2_id.Text = _LANGDATA("CLASSID")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1_save.Click
        '=== 檢查資料 ====
        Dim MyItm As MyChkbItem = Nothing
        ' TryCast gives Nothing for a non-MyChkbItem entry, which is then treated like no
        ' selection.
        If ComboBox_gcm.SelectedIndex >= 0 Then MyItm = TryCast(ComboBox_gcm.Items(ComboBox_gcm.SelectedIndex), MyChkbItem)
        Dim key_ca_sn
        If MyItm IsNot Nothing Then
            key_ca_sn = MyItm.value
        Else
            MsgBox(_LANGDATA("PLEASEINPUT") & _LANGDATA("CAT_MAIN"))
            Exit Sub
        End If
        If Trim(TextBox_c2_idx.Text) = "" Then
            Dim dlg_show As New Dialog1(_LANGDATA("PLEASEINPUT") & _LANGDATA("RANK0"), 1, 0, 0)
            dlg_show.ShowDialog()
            TextBox_c2_idx.Focus()
            Exit Sub
        End If
        If Trim(TextBox_c2_name.Text) = "" Then
            Dim dlg_show As New Dialog1(_LANGDATA("PLEASEINPUT") & name_str, 1, 0, 0)
            dlg_show.ShowDialog()
            TextBox_c2_name.Focus()
            Exit Sub
        End If

        Dim key_c2_idx = objMysql.check_text(TextBox_c2_idx.Text)
        Dim key_c2_name = objMysql.check_text(TextBox_c2_name.Text)

        Dim key_c2_id = objMysql.check_text(TextBox_c2_id.Text)

        ' The c2_sn != clause leaves out the edited row itself, so saving without changing its id
        ' does not count as a duplicate.
        Dim str_chk = "SELECT count(*) FROM " & now_tab & " WHERE ca_sn =trim('" & key_ca_sn & "')" & " and c2_sn != " & c2_sn & " and c2_id=" & key_c2_id
        Dim r_chk = objMysql.query_mysql(str_chk, "one", MsgBoxResult.No)
        If Val(r_chk) > 0 Then
            Dim dlg_show As New Dialog1("(" & _LANGDATA("CLASSID") & ")" & _LANGDATA("HASEXISTED"), 1, 0, 0)
            dlg_show.ShowDialog()
            Exit Sub
        End If

        Dim str_set As String = "ca_sn=" & key_ca_sn
        str_set &= ",c2_idx=" & key_c2_idx
        str_set &= ",c2_name=" & key_c2_name
        str_set &= ",c2_id=" & key_c2_id
        Dim sql_exe As String, now_page2 As Integer
        ' New rows send the list back to page 1; edits keep the page the user was on.
        If c2_sn = 0 Then
            sql_exe = "INSERT INTO " & now_tab & " SET "
            sql_exe &= str_set
            now_page2 = 1
        Else
            sql_exe = "UPDATE " & now_tab & " SET "
            sql_exe &= str_set
            sql_exe &= " WHERE c2_sn=trim('" & c2_sn & "')"
            now_page2 = Form_goods_cat_main.now_Page2
        End If

        Dim tmp_r = objMysql.query_mysql(sql_exe, "", MsgBoxResult.Yes)
        Dim chk_pk = my_SQLHandling(tmp_r, SQL_DUPLICATE, name_str & _LANGDATA("HASEXISTED"))
        ' Only a zero result refreshes and closes; otherwise the dialog stays open with the user's
        ' input.
        If chk_pk = 0 Then
            SetGcs("", "", "", "init")
            Form_goods_cat_main.update_gcs_list(now_page2)
            Me.Close()
        End If

    End Sub

    Private Sub Button_del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_del.Click
        Dim str_msg = _LANGDATA("DELNOTRESTORE") & "," & vbCrLf & vbCrLf
        str_msg &= _LANGDATA("CAT_SUB") & _LANGDATA("DELMSG0") & vbCrLf & vbCrLf
        str_msg &= _LANGDATA("DELSURE")

        ' Checked before asking for confirmation, so a referenced category never reaches the
        ' delete prompt.
        Dim sql_Chk As String = "SELECT COUNT(*) FROM goods WHERE c2_sn=trim('" & c2_sn & "')"
        Dim r_Chk = objMysql.query_mysql(sql_Chk, "one", MsgBoxResult.No)
        If r_Chk > 0 Then
            Dim dlg_show As New Dialog1(_LANGDATA("DELMSG1"), 1, 0, 0)
            dlg_show.ShowDialog()
            Exit Sub
        End If

        Dim dlg_del As New Dialog2(str_msg, 1, 0, 0)
        If dlg_del.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim sql_del As String
            sql_del = "DELETE FROM " & now_tab & " WHERE c2_sn=trim('" & c2_sn & "')"
            objMysql.query_mysql(sql_del, "", MsgBoxResult.No)
            SetGcs("", "", "", "init")
            Form_goods_cat_main.update_gcs_list(Form_goods_cat_main.now_Page2)
            Me.Close()
        End If
    End Sub

    Private Sub TextBox_c2_id_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_c2_id.KeyPress
        ' Setting e.Handled from num_KeyPress's result suppresses the key; the rank box below uses
        ' the same rule.
        e.Handled = num_KeyPress(e, TextBox_c2_id)
    End Sub

    Private Sub TextBox_c2_idx_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_c2_idx.KeyPress
        e.Handled = num_KeyPress(e, TextBox_c2_idx)
    End Sub
End Class
