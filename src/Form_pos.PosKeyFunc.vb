' Runs point-of-sale function keys by name: simulated key presses, member and order-number entry,
' special-goods sales, invoice recording, dialogs, day close and shutdown. Most branches work on
' the control held in MainInputVar through late binding, so it must be set before a call. The day
' close marks open sales headers closed in MySQL and resets the print statistics. setGS fills
' GS_SetData with the goods shelf layout and passes it to SetupPanel_GS.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class Form_pos
    ''' <summary>
    ''' Late-bound input control; branches read and clear its text property, so a control without
    ''' one fails at run time.
    ''' </summary>
    Public MainInputVar As Object

    Public Function RunPosKeyFunc(FuncKey) As Object
        '執行按鈕功能
        '2012/11/17

        Dim inputText = MainInputVar
        Dim bVk, InputValue
        ' Keys are matched exactly as strings; the function always returns an empty string.
        Select Case FuncKey
            Case "ENTER"
                bVk = Keys.Enter '按下 Enter 鍵
                ' Simulates an Enter press: flag 0 sends key down and KEYEVENTF_KEYUP key up; without the
                ' second call the key stays held.
                keybd_event(bVk, 2, 0, 0)
                keybd_event(bVk, &H0, KEYEVENTF_KEYUP, 0)

            Case "SET_MEMBER"
                SetCust(inputText.text)

            Case "ChgFocus"
                inputText.Focus()

            Case "ADD_SPC_GOOD_Y"
                Chk_SPC_GOOD(SPC_Y_SN)

            Case "ADD_SPC_GOOD_N"
                Chk_SPC_GOOD(SPC_N_SN)

            Case "EXITPOS"
                Dim msg = _LANGDATA("CLOSEPOSWIN") & vbCrLf & vbCrLf
                Dim resp
                resp = MsgBox(msg, vbYesNo)
                If resp = vbYes Then
                    ' The timer is stopped before closing so it does not fire on a form that is
                    ' being closed.
                    Timer1.Stop()
                    Timer1.Enabled = False
                    Me.Close()
                End If

            Case "SET_OM_NSN"
                InputValue = inputText.text
                TextBox_UNO.Text = InputValue
                ' The entry is moved into TextBox_UNO and the input box is emptied for the next
                ' scan.
                inputText.text = ""

            Case "SET_INVOICE"
                Form_EnKb.ShowDialog()
                ' The keyboard dialog returns its text in Tag. A blank result still clears the
                ' invoice box but writes nothing.
                InputValue = Trim(Form_EnKb.Tag)
                TextBox_invoice_sn.Text = InputValue
                If InputValue <> "" Then
                    '寫入資料庫
                    Dim InvCpuObj As New InvCPU
                    InvCpuObj.WriteInv(InputValue)
                End If

            Case "CHECK_PRICE"
                Dim FormObj = New Form_QryPrice
                FormObj.ShowDialog()

                If FormObj.Tag = 1 Then
                End If
                FormObj.Dispose()

            Case "CHECK_ACCOUNTS"
                Dim FormObj = New Form_CHECK_ACCOUNTS
                FormObj.ShowDialog()
                FormObj.Dispose()

            Case "DAYCHECKOUT"
                Dim FormObj = New Form_DAYCHECKOUT
                FormObj.ShowDialog()
                If FormObj.Tag = 1 Then
                    DAYCHECKOUT()
                End If
                FormObj.Dispose()

            Case "CHG_OM_RANK"
                ' LogMode is set to 1 before the login dialog opens. A Tag of 1 on return then
                ' runs the day close.
                _MyConfig.TmpTo_config("LogMode", 1)
                Dim FormObj = New Form_login
                FormObj.ShowDialog()

                If FormObj.Tag = 1 Then
                    DAYCHECKOUT()
                End If
                FormObj.Dispose()

            Case "BECOME_DOCKET"
                Dim FormObj = New Form_BECOME_DOCKET
                FormObj.ShowDialog()
                FormObj.Dispose()

            Case "ALL_DISCOUNT"
                '全場打折
                setShoping("ALL_DISCOUNT", "")

            Case Else
                MsgBox("執行< " & FuncKey & " >的相關處理")
        End Select

        Return ""
    End Function

    Private Function DAYCHECKOUT()
        '日結
        TextBox_ur_name.Text = _MEMBER_INFO("NAME")

        ' Every header still open is closed, whatever its date, and stamped with the database
        ' server's now().
        Dim strSql = " UPDATE goods_out_main SET " &
                     " om_close=1 " &
                     ",om_close_date=now() " &
                     " WHERE om_close=0 "

        objMysql.query_mysql(strSql, "", vbYes)

        '重設統計
        SetPosPrintRank("init")
        Return ""
    End Function

    Function Chk_SPC_GOOD(sn) As Object
        '登錄特殊商品

        Dim ginfo As New Dictionary(Of String, String)
        Dim price As Object
        Dim inputText = MainInputVar
        ' Val turns text such as "abc" into 0, which fails the check below. "12abc" gives 12.
        price = Val(inputText.text)

        If price < 1 Then
            MsgBox(_LANGDATA("PLEASEINPUT"))
            Return ""
        End If

        ' If the lookup or a key read fails, the exception is swallowed, nothing is added, and the
        ' input is still cleared.
        Dim TlpObj = SchGoods(sn, "SN")
        Try
            ginfo("SN") = sn
            ginfo("NAME") = _LANGDATA(TlpObj("gs_name"))
            ginfo("PRICE") = price
            ginfo("LbPrint") = 0

            setShoping("add", ginfo)

        Catch ex As Exception

        End Try

        ''***   重置輸入欄 ***
        inputText.Text = ""
        Return ""
    End Function


#Region "貨架設定"
    Private Sub setGS()

        Dim Gs_cols, Gs_rows As Integer 'GS字串設定欄位/筆數

        Dim TableSize = New Size(420, 520)
        Gs_rows = 8
        ' 8 rows by 4 columns gives 32 cells per page in a 420 by 520 table.
        Gs_cols = 4  '利用單雙數做不同的字型大小設定

        GS_SetData.Add("tableSize", TableSize)
        GS_SetData.Add("rows", Gs_rows)
        GS_SetData.Add("cols", Gs_cols)
        GS_SetData.Add("FillMode", TableLayoutPanel_gs.Tag)

        GS_SetData.Add("TLPobj", TableLayoutPanel_gs)
        ' Paging always starts on the first page.
        GS_SetData("Page") = 1
        ' No category with goods on sale leaves "SN" unset: category 0, no WHERE.
        If Not GS_SetData.ContainsKey("SN") Then GS_SetData("SN") = 0


        SetupPanel_GS(GS_SetData)
    End Sub
#End Region

End Class
