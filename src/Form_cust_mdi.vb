''' <summary>
''' Edits one customer record in a popup centred over the customer list, or creates a new one when
''' the list is not in "mdi" mode. Load copies the selected grid row into the controls and sets
''' ct_sn, which later decides whether save builds an INSERT or an UPDATE and which row delete
''' removes. Save and delete both write to the table named in now_tab, then refresh Form_cust's list
''' and close the popup.
''' </summary>
Public Class Form_cust_mdi
    Public ct_sn
    ''' <summary>
    ''' now_tab is copied once when the form is created, so a later change to Form_cust.now_tab does
    ''' not reach a form that is already open.
    ''' </summary>
    Public now_tab = Form_cust.now_tab
    Private Sub Form_cust_mdi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim ct_bdate
        '----set from position
        Dim X, Y, rowIdx
        ' Centres the form over the group box. For example, a box at X 20 that is 600 wide and a
        ' form 400 wide give 20 + (600 - 400) / 2 = 120; Y is also shifted 85 pixels down.
        X = Form_cust.GroupBox_cust.Location.X + (Form_cust.GroupBox_cust.Width - Me.Size.Width) / 2
        Y = Form_cust.GroupBox_cust.Location.Y + (Form_cust.GroupBox_cust.Height - Me.Size.Height) / 2 + 85
        Me.Location = New Point(X, Y)
        Me.Text = _LANGDATA("CUST_MENU")
        GroupBox1.Text = _LANGDATA("EDITWIN")
        Label1.Text = _LANGDATA("ID")
        Label2.Text = _LANGDATA("NAME0")
        Label6.Text = _LANGDATA("CITY")
        Label5.Text = _LANGDATA("TEL1")
        Label7.Text = _LANGDATA("AREA")
        Label3.Text = _LANGDATA("BDATE")
        Label4.Text = _LANGDATA("ADDRESS")
        Button1_save.Text = _LANGDATA("SAVE")
        Button_del.Text = _LANGDATA("DEL")
        Button1.Text = _LANGDATA("CANCEL")
        DateTimePicker_bdate.CustomFormat = _MyConfig.get_config("DateFormat", "")
        DateTimePicker_bdate.Format = DateTimePickerFormat.Custom
        ' In "mdi" mode the current grid row is edited; otherwise the fields start empty, delete
        ' is hidden and ct_sn 0 marks a new record.
        If Form_cust.mdi_mode = "mdi" Then
            rowIdx = Form_cust.DataGridView_cust.CurrentRow.Index
            Dim row = Form_cust.DataGridView_cust.DataSource.Rows(rowIdx)
            ct_sn = row("ct_sn")
            ' A negative serial number marks a default row, which the form refuses and closes
            ' before any field is filled.
            If ct_sn < 0 Then
                MsgBox(_LANGDATA("DEFAULTDATA0MSG"))
                Me.Close()
                Exit Sub
            End If
            ' A null birth date leaves ct_bdate as an empty string, so the TypeOf check below
            ' keeps the picker's current value.
            If IsDBNull(row("ct_bdate")) Then
                ct_bdate = ""
            Else
                ct_bdate = row("ct_bdate")
            End If
            TextBox_ct_no.Text = row("ct_no")
            TextBox_ct_name.Text = row("ct_name")
            TextBox_ct_tel.Text = row("ct_tel")
            TextBox_ct_add_str.Text = row("ct_add_str")
            ' Value, not Text: Mono parses Text only in the picker's own format, and not at all when empty.
            If TypeOf ct_bdate Is Date Then DateTimePicker_bdate.Value = ct_bdate
            ' Area 2 is set after area 1 because any change to ComboBox_a1's text runs SetPostA2
            ' on ComboBox_a2 through the handler below.
            SetPostA1(ComboBox_a1, row("ct_add_a1"))
            ComboBox_a2.Text = row("ct_add_a2")
        Else
            Button_del.Visible = False
            ct_sn = 0
            SetPostA1(ComboBox_a1, "")
        End If
    End Sub

    ' SelectedIndexChanged as well: Mono raises no TextChanged when a drop-down list's choice changes.
    Private Sub ComboBox_a1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_a1.TextChanged, ComboBox_a1.SelectedIndexChanged
        ' An empty area 1 leaves the area 2 list as it is.
        If ComboBox_a1.Text <> "" Then
            SetPostA2(ComboBox_a2, ComboBox_a1.Text, "")
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Button1_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1_save.Click
        Dim ct_no0, ct_name0, ct_tel0, ct_add_str0
        Dim result
        Dim data_sql As String
        Dim exesql As String
        Dim page As Integer
        Dim SqlErr
        ' Only the ID and the name are required; the first empty one is reported and focused, and
        ' the save stops there.
        If Trim(TextBox_ct_no.Text) = "" Then
            MsgBox(_LANGDATA("PLEASEINPUT") & _LANGDATA("ID"))
            TextBox_ct_no.Focus()
            Exit Sub
        ElseIf Trim(TextBox_ct_name.Text) = "" Then
            MsgBox(_LANGDATA("PLEASEINPUT") & _LANGDATA("NAME0"))
            TextBox_ct_name.Focus()
            Exit Sub
        End If
        ct_no0 = objMysql.check_text(TextBox_ct_no.Text)
        ct_name0 = objMysql.check_text(TextBox_ct_name.Text)
        ct_tel0 = objMysql.check_text(TextBox_ct_tel.Text)
        ct_add_str0 = objMysql.check_text(TextBox_ct_add_str.Text)
        data_sql = "ct_no=" & ct_no0
        data_sql = data_sql & ",ct_name=" & ct_name0
        ' The birth date comes from the picker's displayed text, so it follows the DateFormat
        ' setting applied in Load.
        data_sql = data_sql & ",ct_bdate=trim('" & DateTimePicker_bdate.Text & "') "
        data_sql = data_sql & ",ct_tel=" & ct_tel0
        data_sql = data_sql & ",ct_add_a1=trim(" & objMysql.check_text((ComboBox_a1.Text)) & ") "
        data_sql = data_sql & ",ct_add_a2=trim(" & objMysql.check_text((ComboBox_a2.Text)) & ") "
        data_sql = data_sql & ",ct_add_str=" & ct_add_str0
        ' A new record sends the list back to page 1, while an edit keeps the page that is
        ' currently shown.
        If ct_sn = 0 Then
            exesql = "INSERT INTO " & now_tab & " SET "
            exesql = exesql & data_sql
            page = 1
        Else
            exesql = "UPDATE " & now_tab & " SET "
            exesql = exesql & data_sql
            exesql = exesql & " WHERE ct_sn=trim('" & ct_sn & "')"
            page = Form_cust.now_Page
        End If
        result = objMysql.query_mysql(exesql, "", MsgBoxResult.Yes)
        ' A duplicate-key error is reported as an existing ID. The list is refreshed and the form
        ' closed only when the result is 0, so after an error the input stays in place.
        SqlErr = my_SQLHandling(result, SQL_DUPLICATE, _LANGDATA("ID") & _LANGDATA("HASEXISTED"))
        If SqlErr = 0 Then
            Form_cust.update_list(page)
            Me.Close()
        End If
    End Sub


    Private Sub Button_del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_del.Click
        Dim exesql As String
        Dim msg_c
        Dim sales
        Dim mydia As seltavel.Dialog2
        Dim Dialog1 As seltavel.Dialog1

        msg_c = _LANGDATA("DELNOTRESTORE") & "," & vbCrLf & vbCrLf
        msg_c = msg_c & _LANGDATA("CUST") & _LANGDATA("DELMSG0") & vbCrLf & vbCrLf
        msg_c = msg_c & _LANGDATA("DELSURE")

        ' Deleting is refused while any goods_out_main row still refers to this customer; the
        ' "one" mode returns the count as a single value.
        exesql = "SELECT COUNT(*) FROM goods_out_main WHERE ct_sn =trim('" & ct_sn & "')"
        sales = objMysql.query_mysql(exesql, "one", MsgBoxResult.No)

        If sales > 0 Then
            Dialog1 = New seltavel.Dialog1(_LANGDATA("DELMSG1"), 1, 0, 0)
            Dialog1.ShowDialog()
            Exit Sub
        End If

        mydia = New seltavel.Dialog2(msg_c, 1, 0, 0)
        ' Only OK on the confirmation dialog deletes the record; any other answer leaves the form
        ' open.
        If mydia.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            exesql = "DELETE FROM " & now_tab & " WHERE ct_sn=trim('" & ct_sn & "')"
            objMysql.query_mysql(exesql, "", MsgBoxResult.No)

            Form_cust.update_list(Form_cust.now_Page)
            Me.Close()
        End If
    End Sub

    Private Sub TextBox_ct_no_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_ct_no.KeyPress
        ' The result of EnNum_KeyPress decides whether the keystroke is swallowed.
        e.Handled = EnNum_KeyPress(e, sender, 0)
    End Sub
End Class
