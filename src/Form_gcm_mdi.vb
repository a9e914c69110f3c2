' Edits one top-level category row in the table named by now_tab. Form_goods_cat_main opens it
' either to change the grid's current row (mdi_mode "mdi") or to add a new row. Save checks the
' inputs and the uniqueness of ca_id, then inserts or updates the row. For a category with no
' negative-keyed subcategory, save also adds a placeholder subcategory and a hidden placeholder
' goods row. Delete refuses while real subcategories exist. Each handler that finishes refreshes
' the main list and closes the form; ca_sn carries the record key between the handlers.
Imports System.Data.OleDb
Imports System.Math


Imports MySql.Data
Imports MySql.Data.MySqlClient

Public Class Form_gcm_mdi
    ''' <summary>
    ''' Key of the record being edited; 0 marks a record not yet stored, and save replaces it with
    ''' the new key after an insert.
    ''' </summary>
    Public ca_sn
    ''' <summary>
    ''' Copied from the main form when this form is created, so later changes there are not seen
    ''' here.
    ''' </summary>
    Public now_tab = Form_goods_cat_main.now_tab
    Public name_str = Form_goods_cat_main.name_str

    Private Sub Form_gcm_mdi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim txt_x, txt_y
        Dim sql
        Dim rowIdx, row_data, maxIdx

        ' Centres the dialog over GroupBox_gcm, for example X 10, width 600 and form width 300
        ' give 10 + 150 = 160, and places it 112 pixels below the box's top.
        txt_x = Form_goods_cat_main.GroupBox_gcm.Location.X + (Form_goods_cat_main.GroupBox_gcm.Width - Me.Size.Width) / 2
        txt_y = Form_goods_cat_main.GroupBox_gcm.Location.Y + 112
        Me.Location = New Point(txt_x, txt_y)

        If Form_goods_cat_main.mdi_mode = "mdi" Then
            ' Edit mode reads the grid's DataSource row at the current row's index, so a current
            ' row must exist.
            rowIdx = Form_goods_cat_main.DataGridView_gcm.CurrentRow.Index()
            row_data = Form_goods_cat_main.DataGridView_gcm.DataSource.Rows(rowIdx)

            ca_sn = row_data("ca_sn")
            TextBox_ca_idx.Text = row_data("ca_idx")
            TextBox_ca_name.Text = row_data("ca_name")
            TextBox_ca_id.Text = row_data("ca_id")
        Else
            ' Add mode suggests one more than the highest rank; Val turns an empty result into 0,
            ' giving 1.
            sql = "SELECT ca_idx FROM " & now_tab & " ORDER BY ca_idx DESC LIMIT 0 ,1 "
            maxIdx = objMysql.query_mysql(sql, "one", MsgBoxResult.No)
            TextBox_ca_idx.Text = Val(maxIdx) + 1
            ' Hidden because there is no stored row to delete yet.
            Button_del.Visible = False
            ca_sn = 0
        End If

        ' A blank, zero or non-numeric class ID defaults to the rank.
        If Val(TextBox_ca_id.Text) = 0 Then
            TextBox_ca_id.Text = TextBox_ca_idx.Text
        End If

        GroupBox_gcm_mdi.Text = _LANGDATA("EDITWIN")
        Label1.Text = _LANGDATA("RANK0")
        Label3.Text = name_str
        Button1_save.Text = _LANGDATA("SAVE")
        Button_del.Text = _LANGDATA("DEL")
        Button2.Text = _LANGDATA("CANCEL")
        Label2.Text = _LANGDATA("CLASSID")

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1_save.Click
        Dim sql
        Dim record_str, result, SqlErr, dep_rows, dep_c2_sn, dep_gs_sn
        Dim page, tmpobj_idx, tmpobj_name, tmpobj_id

        If Trim(TextBox_ca_idx.Text) = "" Then
            Dim dgm As New Dialog1(_LANGDATA("PLEASEINPUT") & _LANGDATA("RANK0"), 1, 0, 0)

            dgm.ShowDialog()
            TextBox_ca_idx.Focus()
            Exit Sub
        End If
        If Trim(TextBox_ca_name.Text) = "" Then
            Dim dgm As New Dialog1(_LANGDATA("PLEASEINPUT") & name_str, 1, 0, 0)

            dgm.ShowDialog()
            TextBox_ca_name.Focus()
            Exit Sub
        End If

        ' These values are placed straight after "=" in the SQL text, so check_text must return a
        ' valid SQL literal.
        tmpobj_idx = objMysql.check_text(TextBox_ca_idx.Text)
        tmpobj_name = objMysql.check_text(TextBox_ca_name.Text)
        tmpobj_id = objMysql.check_text(TextBox_ca_id.Text)

        ' Counts other rows that already use this class ID; the row being edited is excluded by
        ' its own ca_sn.
        sql = "SELECT count(*) FROM " & now_tab & " WHERE ca_sn !=trim('" & ca_sn & "')" & " and ca_id=" & tmpobj_id
        record_str = objMysql.query_mysql(sql, "one", MsgBoxResult.No)
        If Val(record_str) > 0 Then
            Dim dgm As New Dialog1("(" & _LANGDATA("CLASSID") & ")" & _LANGDATA("HASEXISTED"), 1, 0, 0)
            dgm.ShowDialog()
            Exit Sub
        End If

        record_str = "ca_idx=" & tmpobj_idx
        record_str = record_str & ",ca_name=" & tmpobj_name
        record_str = record_str & ",ca_id=" & tmpobj_id

        ' A new key is one more than the current maximum, for example 7 gives 8; page 1 is shown
        ' afterwards.
        If ca_sn = 0 Then
            sql = "SELECT MAX(ca_sn) FROM " & now_tab & " "
            ca_sn = Val(objMysql.query_mysql(sql, "one", MsgBoxResult.No)) + 1
            sql = "INSERT INTO " & now_tab & " SET "
            sql = sql & record_str
            sql = sql & ",ca_sn=" & ca_sn
            page = 1
        Else
            sql = "UPDATE " & now_tab & " SET "
            sql = sql & record_str
            sql = sql & " WHERE ca_sn=trim('" & ca_sn & "')"
            page = Form_goods_cat_main.now_Page

        End If

        result = objMysql.query_mysql(sql, "", MsgBoxResult.Yes)

        ' A duplicate key is reported here. The follow-up steps run only when the result is 0.
        SqlErr = my_SQLHandling(result, SQL_DUPLICATE, "(" & name_str & ")" & _LANGDATA("HASEXISTED"))
        ' A refused new row stays new, so the next save inserts it again.
        If SqlErr <> 0 And Form_goods_cat_main.mdi_mode <> "mdi" Then ca_sn = 0
        If SqlErr = 0 Then

            ' A negative c2_sn marks this category's placeholder subcategory; it is created only
            ' once.
            sql = "SELECT * FROM goods_cat_2 WHERE ca_sn =trim('" & ca_sn & "')" & " and c2_sn < 0 "
            dep_rows = objMysql.query_mysql(sql, "all", MsgBoxResult.No)

            record_str = ""
            dep_c2_sn = 0
            If dep_rows.count = 0 Then
                ' The smallest key is taken. If it is positive, -1 is used; otherwise one less is
                ' used, for example -3 gives -4, so placeholder keys go down and never meet the
                ' positive keys.
                sql = "SELECT c2_sn FROM goods_cat_2 ORDER BY c2_sn LIMIT 0,1 "
                dep_c2_sn = Val(objMysql.query_mysql(sql, "one", MsgBoxResult.No))
                If dep_c2_sn > 0 Then
                    dep_c2_sn = -1
                Else
                    dep_c2_sn = dep_c2_sn - 1
                End If
                record_str = record_str & "INSERT INTO goods_cat_2 SET "
                record_str = record_str & "c2_sn=" & dep_c2_sn & ""
                record_str = record_str & ",ca_sn=" & ca_sn & ""
                record_str = record_str & ",c2_idx=0"
                record_str = record_str & ",c2_name='DEP'"
                record_str = record_str & ",c2_id=0"

                objMysql.query_mysql(record_str, "", MsgBoxResult.No)

                ' Same rule for goods keys; the gs_id is built from the absolute value, for
                ' example -4 gives DEP_4, and gs_show is 0.
                sql = "SELECT gs_sn FROM goods ORDER BY gs_sn LIMIT 0,1 "
                dep_gs_sn = Val(objMysql.query_mysql(sql, "one", MsgBoxResult.No))
                If dep_gs_sn > 0 Then
                    dep_gs_sn = -1
                Else
                    dep_gs_sn = dep_gs_sn - 1
                End If
                record_str = "INSERT INTO goods SET "
                record_str = record_str & "gs_sn=" & dep_gs_sn & ""
                record_str = record_str & ",ca_sn=" & ca_sn & ""
                record_str = record_str & ",c2_sn=" & dep_c2_sn & ""
                record_str = record_str & ",gs_id='DEP_" & Abs(dep_gs_sn) & "'"
                record_str = record_str & ",gs_name='MONEYTODEP'"
                record_str = record_str & ",gs_show=0"
                objMysql.query_mysql(record_str, "", MsgBoxResult.No)
            End If

            ' Refreshes the main list at the page chosen above before closing.
            Form_goods_cat_main.update_list(page)
            SetGcmSel("", "", "init")
            Me.Close()
        End If
    End Sub

    Private Sub Button_del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_del.Click
        Dim sql As String
        Dim restore_msg
        Dim subCount

        restore_msg = _LANGDATA("DELNOTRESTORE") & "," & vbCrLf & vbCrLf
        restore_msg = restore_msg & _LANGDATA("CAT_MAIN") & _LANGDATA("DELMSG0") & vbCrLf & vbCrLf
        restore_msg = restore_msg & _LANGDATA("DELSURE")

        ' Counts only real subcategories; the negative-keyed placeholder does not block deletion.
        sql = "SELECT COUNT(*) FROM goods_cat_2 WHERE ca_sn=trim('" & ca_sn & "') and c2_sn>0"
        subCount = objMysql.query_mysql(sql, "one", MsgBoxResult.No)
        If subCount > 0 Then
            Dim dgm As New Dialog1(_LANGDATA("DELMSG1"), 1, 0, 0)
            dgm.ShowDialog()
            Exit Sub
        End If

        Dim dgm2 As New Dialog2(restore_msg, 1, 0, 0)

        If dgm2.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Runs only after confirmation: removes the category, then at most one placeholder row
            ' from each of goods_cat_2 and goods.
            sql = "DELETE FROM " & now_tab & " WHERE ca_sn=trim('" & ca_sn & "')"
            objMysql.query_mysql(sql, "", MsgBoxResult.No)

            sql = "DELETE FROM goods_cat_2 WHERE ca_sn=trim('" & ca_sn & "') and c2_sn<0 LIMIT 1"
            objMysql.query_mysql(sql, "", MsgBoxResult.No)
            sql = "DELETE FROM goods WHERE ca_sn=trim('" & ca_sn & "') and c2_sn<0 LIMIT 1"
            objMysql.query_mysql(sql, "", MsgBoxResult.No)

            SetGcmSel("", "", "init")
            Form_goods_cat_main.update_list(Form_goods_cat_main.now_Page)
            Me.Close()
        End If
    End Sub

    Private Sub TextBox_ca_idx_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_ca_idx.KeyPress
        ' Setting Handled to the value from num_KeyPress drops the key whenever it returns True.
        e.Handled = num_KeyPress(e, TextBox_ca_idx)
    End Sub

    Private Sub TextBox_ca_id_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_ca_id.KeyPress
        e.Handled = num_KeyPress(e, TextBox_ca_id)
    End Sub
End Class
