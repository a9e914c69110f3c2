''' <summary>
''' Builds a 9 by 4 grid of on-screen POS key buttons on a given panel and routes their clicks back
''' to the owning form. The constructor reads key assignments from the pos_key_info table, resolves
''' each function code to its caption through the GetPosKeyInfo dictionary, pins DEL and EXITPOS to
''' fixed slots, selects the layout for the requested mode, then calls init to draw it. Number keys
''' become synthetic keystrokes through MySendKey, other keys call setShoping or RunPosKeyFunc on
''' the form, and every click ends by handing focus back through RunPosKeyFunc("ChgFocus").
''' </summary>
Public Class CreKeyBtn

    Private start_x As Integer = 2
    Private start_y As Integer = 0
    Private TarPanel
    Private TarForm
    Private CreateMode
    Private KeyInfo As New Dictionary(Of String, String)

    ''' <summary>
    ''' Maps a mode name to a layout holding CHK, the number of the double-width button, and DATA,
    ''' the rank-to-key dictionary.
    ''' </summary>
    Private Mode_info As New Dictionary(Of String, Object)

    Private Tar_Mode_info
    ''' <summary>
    ''' Maps a function code to its caption; MyKbFunc matches clicks by comparing captions against
    ''' it.
    ''' </summary>
    Private Basic_Key_Set As New Dictionary(Of String, Object)


    Public Sub New(ByVal Form_Obj, ByVal Panel_obj, ByVal mode)
        ' 建立按鍵
        Dim main_dic As New Dictionary(Of String, Object)


        TarPanel = Panel_obj
        TarForm = Form_Obj
        CreateMode = mode

        '取得基本功能按鍵
        Basic_Key_Set = New GetPosKeyInfo().RS

        ' 建立基本功能按鍵與Mode模組
        main_dic.Add("CHK", 35)
        main_dic.Add("DATA", New Dictionary(Of String, Object))
        ' MAIN, NUM and SUB2 all point to this one dictionary, so rows of every class share one
        ' DATA map and a rank used by two classes collides.
        Mode_info.Add("MAIN", main_dic)
        Mode_info.Add("NUM", main_dic)
        Mode_info.Add("SUB2", main_dic)


        Dim sql
        Dim rs
        Dim tmp_obj


        sql = "SELECT * FROM pos_key_info ORDER BY ki_class,ki_rank"
        rs = objMysql.query_mysql(sql, "all", MsgBoxResult.No)


        For Each res As Object In rs
            If Not (res.value("ki_str") = "") Then
                main_dic = New Dictionary(Of String, Object)
                tmp_obj = res.value("ki_str")
                Try
                    main_dic.Add("FUNC", tmp_obj)
                    ' A code absent from Basic_Key_Set throws here before tmp_obj is reassigned,
                    ' so the message shows the code. A failing Add below, from an unknown class or
                    ' a duplicate rank, shows the caption instead. Either way that row is skipped.
                    tmp_obj = Basic_Key_Set(main_dic("FUNC"))
                    main_dic.Add("STR", tmp_obj)
                    Mode_info(res.value("ki_class"))("DATA").Add(res.value("ki_rank"), main_dic)
                Catch ex As Exception
                    MsgBox(tmp_obj)
                End Try
            End If
        Next

        ' 取得並增加刪除與離開按鈕
        main_dic = New Dictionary(Of String, Object)
        ' Assigning through the indexer overwrites any row ranked 17 or 26. With the KeyNo - 1
        ' lookup in init, DEL lands on button 18 (row 2, column 9) and EXITPOS on button 27 (row
        ' 3, column 9).
        main_dic("FUNC") = "DEL"
        main_dic("STR") = Basic_Key_Set(main_dic("FUNC"))
        Mode_info("MAIN")("DATA")("17") = main_dic

        main_dic = New Dictionary(Of String, Object)
        main_dic("FUNC") = "EXITPOS"
        main_dic("STR") = Basic_Key_Set(main_dic("FUNC"))
        Mode_info("MAIN")("DATA")("26") = main_dic

        ' 定位要描繪的MODE
        Tar_Mode_info = Mode_info(CreateMode)
        ' 開始描繪
        init()
    End Sub
    ''' <summary>
    ''' Creates the buttons of the current mode on TarPanel row by row and returns an empty string;
    ''' Tar_Mode_info must already be set.
    ''' </summary>
    Private Function init()
        Dim KeyBtn As Button
        Dim GpWidth
        Dim GpHeight

        ' GPWidth、GPHeight為 n x n 時, 最右側那一行/最下面那一行與外側的空白(邊緣效果)
        GpWidth = 9
        Dim new_key_set

        Dim KeySize
        Dim KeyHeight
        Dim KeyGap
        Dim KeyFont
        Dim num_Font
        Dim KeyNo
        Dim tmp_x As Object = start_x
        Dim tmp_y As Object = start_y

        GpHeight = 4
        KeyGap = 2


        ' KeyData : FUNC + STR
        Dim KeyData
        Dim NumStep
        Dim RowStart

        Dim i, j, WideKey

        ' One gap per cell is reserved before splitting, e.g. a 900 by 400 panel gives (900 - 18)
        ' / 9 = 98 pixels wide and (400 - 8) / 4 = 98 high.
        KeySize = Int((TarPanel.Width - KeyGap * GpWidth) / GpWidth)
        KeyHeight = Int((TarPanel.Height - KeyGap * GpHeight) / GpHeight)

        ' 取得模板資訊
        WideKey = Tar_Mode_info("CHK")
        KeyData = Tar_Mode_info("DATA")

        ' 初始化
        KeyNo = 0
        NumStep = 1
        num_Font = New Font("Arial Black", 18)

        ' When the LANG setting is 2, captions use 8 point instead of 12.
        If (_MyConfig.get_config("LANG", "") = 2) Then
            KeyFont = New Font("", 8, FontStyle.Bold)
        Else
            KeyFont = New Font("", 12, FontStyle.Bold)
        End If


        For i = 1 To GpHeight
            For j = 1 To GpWidth
                RowStart = (i - 1) * GpWidth
                ' Buttons are numbered 1 to 36 left to right, top to bottom, e.g. row 3, column 4
                ' gives 4 + 18 = 22.
                KeyNo = j + RowStart
                KeyBtn = New Button
                KeyBtn.Font = KeyFont
                KeyBtn.Name = "KeyBtn" & KeyNo
                KeyBtn.Location = New Point(tmp_x, tmp_y)
                KeyBtn.Height = KeyHeight
                KeyBtn.AutoEllipsis = True
                KeyBtn.AutoSize = False
                ' Columns 5 to 7 of every row form the number pad. NumStep runs 1 to 12, giving
                ' 1-9 on rows 1 to 3 and then 0, 00 and "." on row 4.
                If KeyNo >= 5 + RowStart And KeyNo <= 7 + RowStart Then
                    KeyBtn.Font = num_Font
                    Select Case NumStep
                        Case 10
                            KeyBtn.Text = "0"
                        Case 11
                            KeyBtn.Text = "00"
                        Case 12
                            KeyBtn.Text = "."
                        Case Else
                            KeyBtn.Text = NumStep
                    End Select
                    AddHandler KeyBtn.Click, AddressOf MyKbFunc
                    NumStep = NumStep + 1
                Else
                    Try
                        ' Entries are looked up by KeyNo - 1, so button n shows the row ranked n
                        ' - 1. A missing entry throws, and the button is left blank with no click
                        ' handler.
                        new_key_set = KeyData(KeyNo - 1)
                        KeyBtn.Text = new_key_set("STR")
                        KeyBtn.Tag = new_key_set("FUNC")
                        AddHandler KeyBtn.Click, AddressOf MyKbFunc
                    Catch eq As Exception
                        KeyBtn.Text = ""
                    End Try
                End If

                ' 處理大按鈕
                If KeyNo = WideKey Then
                    ' With CHK at 35 (row 4, column 8) the button spans two cells plus their gap,
                    ' and bumping j skips the covered cell, so button 36 is never created.
                    KeyBtn.Width = KeySize * 2 + KeyGap
                    j = j + 1
                Else
                    KeyBtn.Width = KeySize
                End If

                tmp_x = tmp_x + (KeySize + KeyGap)
                TarPanel.Controls.Add(KeyBtn)
            Next
            tmp_x = start_x
            tmp_y = tmp_y + (KeyHeight + KeyGap)
        Next
        Return ""
    End Function
    ''' <summary>
    ''' Shared click handler. Number keys carry no Tag, so kb_tag is empty for them; other keys are
    ''' matched by caption, and only the Case Else branch uses the Tag.
    ''' </summary>
    Sub MyKbFunc(ByVal sender As Object, ByVal e As EventArgs)
        Dim kb_str = Trim(sender.text)
        Dim kb_tag = Trim(sender.tag)
        ' "00" passes IsNumeric and is sent as two 0 keystrokes.
        If (IsNumeric(kb_str) = True) Or (kb_str = ".") Then
            MySendKey(kb_str)
        Else
            ' The Cases look up captions in order until one matches, so a code missing from
            ' Basic_Key_Set throws, and if two codes share a caption the earlier Case wins.
            Select Case kb_str
                Case Basic_Key_Set("DEL_DOCKET")
                    PlayKeySound()
                    TarForm.setShoping("CLEAN", "")
                ' Unlike the other shopping actions, DEL plays no key sound.
                Case Basic_Key_Set("DEL")
                    TarForm.setShoping("DEL", "")
                Case Basic_Key_Set("CLEAN")
                    Call MySendKey("ESC")
                Case Basic_Key_Set("BACKSPACE")
                    Call MySendKey("BACKSPACE")
                Case Basic_Key_Set("SHOPING_DISCOUNT")
                    PlayKeySound()
                    TarForm.setShoping("SHOPING_DISCOUNT", "")
                Case Basic_Key_Set("DISCOUNT_INPUT")
                    PlayKeySound()
                    TarForm.setShoping("DISCOUNT_INPUT", "")
                Case Basic_Key_Set("MONEYCHECKOUT")
                    PlayKeySound()
                    TarForm.setShoping("MONEYCHECKOUT", "")
                Case Basic_Key_Set("RETURN_GOODS")
                    PlayKeySound()
                    TarForm.setShoping("RETURN_GOODS", "")
                Case Else
                    ' 預設按下鍵盤按鈕後自動對應鍵盤聲音
                    PlayKeySound()
                    TarForm.RunPosKeyFunc(kb_tag)
            End Select
        End If
        ' 回到主群
        TarForm.RunPosKeyFunc("ChgFocus")

    End Sub

    ''' <summary>
    ''' Sends input with keybd_event to whatever control has focus, each key as a press followed by
    ''' a release, and returns an empty string.
    ''' </summary>
    Function MySendKey(ByVal KeyStr) As Object
        Dim i, VKey
        Dim KeyName

        KeyName = Trim(KeyStr)

        Dim user_keyin_len = Len(KeyName)
        Select Case KeyName
            Case "."
                ' Keys.Decimal is used because Asc(".") is 46, which is Keys.Delete.
                VKey = Keys.Decimal
                keybd_event(VKey, 2, 0, 0)
                ' The second call, with KEYEVENTF_KEYUP, releases the key pressed just above.
                keybd_event(VKey, 0, KEYEVENTF_KEYUP, 0)
            Case "ESC"
                VKey = Keys.Escape
                keybd_event(VKey, 2, 0, 0)
                keybd_event(VKey, 0, KEYEVENTF_KEYUP, 0)
            Case "BACKSPACE"
                VKey = Keys.Back
                keybd_event(VKey, 2, 0, 0)
                keybd_event(VKey, 0, KEYEVENTF_KEYUP, 0)

            Case Else
                ' Each character's code is used as the virtual key; for digits (48 to 57) this
                ' matches the top-row digit keys, e.g. "12" sends 1 then 2.
                For i = 1 To user_keyin_len
                    VKey = Asc(Mid(KeyName, i, 1))
                    keybd_event(VKey, 2, 0, 0)
                    keybd_event(VKey, 0, KEYEVENTF_KEYUP, 0)
                Next
        End Select

        Return ""
    End Function

End Class
