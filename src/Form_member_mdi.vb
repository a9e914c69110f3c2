''' <summary>
''' Edit dialog for one member account, opened over Form_member and working on its table now_tab. On
''' load it centres itself on Form_member's member group box, sets the localized captions and labels
''' the rights checkboxes from Menu_info. It then either fills the fields from the grid's current
''' row (mdi mode) or prepares a new record with ur_sn = 0. The checkbox handlers and upd_power keep
''' the shared Pow_tmp dictionary in step with the boxes, and save turns Pow_tmp into a comma list
''' of rights. Save and delete both refresh Form_member's list through update_list before closing.
''' </summary>
Public Class Form_member_mdi
    '引用上層物件
    Public ur_sn
    ''' <summary>
    ''' Read from Form_member when this form is created; it names the table for every statement
    ''' built here.
    ''' </summary>
    Public now_tab = Form_member.now_tab

    Private Sub Form_member_mdi_Load(ByVal sender As System.Object, _
                                     ByVal e As System.EventArgs) Handles MyBase.Load
        Dim rcd
        Dim iL
        Dim itemData
        Dim intI
        Dim posX
        Dim posY
        Dim rowIdx
        '定位編輯視窗位置
        posX = Form_member.GroupBox_member.Location.X + (Form_member.GroupBox_member.Width - Me.Size.Width) / 2
        posY = Form_member.GroupBox_member.Location.Y + (Form_member.GroupBox_member.Height - Me.Size.Height) / 2 + 62
        Me.Location = New Point(posX, posY)
        '設定密碼不顯示字母
        TextBox_ur_pwd.PasswordChar = "*"
        '設定語系
        Me.GroupBox1.Text = _LANGDATA("EDITWIN")
        Me.CheckBox_quit.Text = _LANGDATA("ACCOUNTID") & _LANGDATA("NON-USE")
        Me.Label1.Text = _LANGDATA("ACCOUNTID")
        Me.Label2.Text = _LANGDATA("NAME0")
        Me.Label3.Text = _LANGDATA("PWD")
        Me.Label4.Text = _LANGDATA("POWER")
        Me.Button1_save.Text = _LANGDATA("SAVE")
        Me.Button_del.Text = _LANGDATA("DEL")
        Me.Button2.Text = _LANGDATA("CANCEL")
        '顯示傳入設定值:各項目
        intI = 1
        ' The n-th Menu_info entry labels CheckBoxn, so each entry needs a matching checkbox, and
        ' the order must agree with the keys hardcoded in the CheckBox1 to CheckBox6 handlers.
        For Each itemData In Menu_info
            iL = Me.GroupBox1.Controls.Item("CheckBox" & intI)
            iL.text = itemData.value.text
            intI += 1
        Next
        '顯示傳入設定值:mdi 當列資料內容
        If Form_member.mdi_mode = "mdi" Then
            ' The grid's current row index is used directly as an index into the DataSource
            ' table's Rows.
            rowIdx = Form_member.DataGridView_member.CurrentRow.Index  '取得現在游標位置!
            rcd = Form_member.DataGridView_member.DataSource.Rows(rowIdx)  '先抓資料
            ur_sn = rcd("ur_sn")
            Me.TextBox_ur_id.Text = rcd("ur_id")
            Me.TextBox_ur_name.Text = rcd("ur_name")
            Me.TextBox_ur_pwd.Text = rcd("ur_pwd")
            ' An ur_quit of 1 ticks the not-in-use box, and any other value clears it.
            If rcd("ur_quit") = 1 Then
                CheckBox_quit.Checked = True
            Else
                CheckBox_quit.Checked = False
            End If
            ' ur_power is stored as a comma list, e.g. "sys,pos" becomes {"sys","pos"}, which
            ' ticks those two boxes.
            Dim PwrAry() As String = Split(rcd("ur_power"), ",")
            upd_power(PwrAry)
        Else
            'mdi新增模式
            Me.Button_del.Visible = False
            ' A key of 0 makes save issue an INSERT.
            ur_sn = 0
            ' A new member starts with no rights: Pow_tmp still holds the last member's.
            upd_power(New String() {})
        End If
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    Private Sub Button1_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1_save.Click
        Dim ur_id
        Dim ur_name
        Dim ur_pwd
        Dim sql_str As String
        Dim cnt
        Dim strSql As String
        Dim str_menu_power
        Dim result
        Dim page As Integer
        Dim ur_quit
        Dim Pw
        Dim SqlErr
        '檢查欄位
        If Trim(Me.TextBox_ur_id.Text) = "" Then
            MsgBox(_LANGDATA("PLEASEINPUT") & _LANGDATA("ACCOUNTID"))
            Me.TextBox_ur_id.Focus()
            Exit Sub
        End If
        If Trim(Me.TextBox_ur_name.Text) = "" Then
            MsgBox(_LANGDATA("PLEASEINPUT") & _LANGDATA("NAME0"))
            Me.TextBox_ur_name.Focus()
            Exit Sub
        End If
        If Trim(Me.TextBox_ur_pwd.Text) = "" Then
            MsgBox(_LANGDATA("PLEASEINPUT") & _LANGDATA("PWD"))
            Me.TextBox_ur_pwd.Focus()
            Exit Sub
        End If
        ' The cleaned values are concatenated with no quotes added, so check_text's output serves
        ' as the SQL literal itself.
        ur_id = objMysql.check_text(Me.TextBox_ur_id.Text)
        ur_name = objMysql.check_text(Me.TextBox_ur_name.Text)
        ur_pwd = objMysql.check_text(Me.TextBox_ur_pwd.Text)
        sql_str = "ur_id=" & ur_id
        sql_str = sql_str & ",ur_name=" & ur_name
        sql_str = sql_str & ",ur_pwd=" & ur_pwd
        '選擇權限組合
        cnt = 1
        str_menu_power = ""
        For Each Pw In Pow_tmp
            If Pw.Value = True Then
                If cnt = 1 Then
                    str_menu_power = Pw.key
                Else
                    str_menu_power = str_menu_power & "," & Pw.key
                End If
                cnt = cnt + 1
            End If
        Next
        sql_str = sql_str & ",ur_power =trim('" & str_menu_power & "') "
        If CheckBox_quit.Checked = True Then
            ur_quit = 1
        Else
            ur_quit = 0
        End If
        sql_str = sql_str & ",ur_quit =" & ur_quit & " "
        ' A new record returns the list to page 1, while an update keeps Form_member's current
        ' page.
        If ur_sn = 0 Then
            strSql = "INSERT INTO " & now_tab & " SET "
            strSql = strSql & sql_str
            page = 1 'mdi新增
        Else
            strSql = "UPDATE " & now_tab & " SET "
            strSql = strSql & sql_str
            strSql = strSql & " WHERE ur_sn=trim('" & ur_sn & "')"
            page = Form_member.now_Page
        End If
        result = objMysql.query_mysql(strSql, "", MsgBoxResult.Yes)
        ' A result of 0 counts as success; any other value keeps the dialog open with its input,
        ' so a duplicate account id can be changed and saved again.
        SqlErr = my_SQLHandling(result, SQL_DUPLICATE, _LANGDATA("ACCOUNTID") & _LANGDATA("HASEXISTED"))
        '檢查有沒有sql重複key的狀態
        If SqlErr = 0 Then
            Form_member.update_list(page)
            '無錯誤,離開對話窗
            Me.Close()
        End If
    End Sub
    Private Sub Button_del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_del.Click
        Dim confirm
        Dim chk_cnt
        Dim sSql As String
        Dim Item
        ' Maps each related table to the column in it that holds a member's ur_sn.
        Dim strCheckTable As New Dictionary(Of String, String)    'List所有關聯檔的資料表
        Dim myDialog As Dialog2
        Dim msgDialog As Dialog1
        confirm = _LANGDATA("DELNOTRESTORE") & "," & vbNewLine & vbNewLine
        confirm = confirm & _LANGDATA("ACCOUNTID") & _LANGDATA("DELMSG0") & vbNewLine & vbNewLine
        confirm = confirm & _LANGDATA("DELSURE")

        strCheckTable("goods_stock") = "upd_ur_sn"
        strCheckTable("goods_out_main") = "om_ur_no"
        '依關聯檔案一項一項檢查
        For Each Item In strCheckTable
            sSql = String.Format("SELECT COUNT(*) FROM {0} WHERE {1}=trim('{2}')", Item.key, Item.value, ur_sn)
            chk_cnt = objMysql.query_mysql(sSql, "one", MsgBoxResult.No)
            If chk_cnt > 0 Then
                msgDialog = New Dialog1(_LANGDATA("DELMSG1"), 1, 0, 0)  '設定
                msgDialog.ShowDialog()
                Exit Sub
            End If
        Next
        myDialog = New Dialog2(confirm, 1, 0, 0)
        ' The record is deleted only after OK in Dialog2, and the list is then reloaded at the
        ' current page.
        If myDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            sSql = "DELETE FROM " & now_tab & " WHERE ur_sn=trim('" & ur_sn & "')"
            objMysql.query_mysql(sSql, "", MsgBoxResult.No)
            Form_member.update_list(Form_member.now_Page)
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Each handler mirrors its box into one fixed Pow_tmp key. Setting Checked in upd_power also
    ''' fires these handlers, which write the same value again.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            Pow_tmp("sys") = True
        Else
            Pow_tmp("sys") = False
        End If
    End Sub
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked = True Then
            Pow_tmp("memb") = True
        Else
            Pow_tmp("memb") = False
        End If
    End Sub
    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        If CheckBox3.Checked = True Then
            Pow_tmp("cust") = True
        Else
            Pow_tmp("cust") = False
        End If
    End Sub
    Private Sub CheckBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged
        If CheckBox4.Checked = True Then
            Pow_tmp("goods") = True
        Else
            Pow_tmp("goods") = False
        End If
    End Sub
    Private Sub CheckBox5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged
        If CheckBox5.Checked = True Then
            Pow_tmp("pos") = True
        Else
            Pow_tmp("pos") = False
        End If
    End Sub
    Private Sub CheckBox6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox6.CheckedChanged
        If CheckBox6.Checked = True Then
            Pow_tmp("allreport") = True
        Else
            Pow_tmp("allreport") = False
        End If
    End Sub
    ''' <summary>
    ''' For each Menu_info entry, ticks its checkbox and sets Pow_tmp to True when the key is in
    ''' PwrAry, compared without regard to case, and sets both to False otherwise. Every Menu_info
    ''' key therefore ends with an explicit value, so an empty array clears all rights left over
    ''' from an earlier member. It returns an empty string that callers ignore.
    ''' </summary>
    Function upd_power(ByVal PwrAry)
        '設定權限至Dictionary
        Dim itemData
        Dim intI
        Dim itmCheckBox
        Dim hasPw
        '顯示權限內容
        intI = 1
        For Each itemData In Menu_info
            itmCheckBox = Me.GroupBox1.Controls.Item("CheckBox" & intI)
            ' PwrAry must be convertible to a String array, and an entry of "SYS" matches the key
            ' "sys".
            hasPw = Array.FindAll(CType(PwrAry, String()), Function(p) StrComp(p, itemData.key, vbTextCompare) = 0)
            If hasPw.Length > 0 Then
                itmCheckBox.Checked = True
                Pow_tmp(itemData.key) = True
            Else
                itmCheckBox.Checked = False
                Pow_tmp(itemData.key) = False
            End If
            intI += 1
        Next
        Return ""
    End Function
    Private Sub TextBox_ur_id_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_ur_id.KeyPress
        ' The result of EnNum_KeyPress becomes e.Handled, and True discards the keystroke from the
        ' account id box.
        e.Handled = EnNum_KeyPress(e, sender, 0)
    End Sub
End Class
