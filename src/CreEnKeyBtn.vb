''' <summary>
''' Builds an on-screen keyboard of buttons inside a given panel and sends each press to the owning
''' form's MainInputVar text box. The constructor fills a per-mode table of function keys, picks the
''' table for the requested mode and calls init. init lays out a 10-by-4 grid of letters, a 0-9
''' keypad and those function keys, and wires every button to MyEnKbFunc. MyEnKbFunc closes the form
''' with the typed text in its Tag on EXIT or ENTER. Otherwise it passes the button's Tag to
''' MyEnSendKey, which edits the text.
''' </summary>
Public Class CreEnKeyBtn
    ''' <summary>
    ''' Pixel offset of the first button; each new row restarts at start_x.
    ''' </summary>
    Dim start_x As Integer = 2, start_y As Integer = 0
    Dim TarPanel, TarForm, CreateMode
    Dim KeyInfo As New Dictionary(Of String, String)
    Dim Mode_info As New Dictionary(Of String, Object)
    ''' <summary>
    ''' The chosen mode's table: "CHK" holds the tag of the button drawn two cells wide, and "DATA"
    ''' holds the function-key entries keyed by string.
    ''' </summary>
    Dim Tar_Mode_info
    Dim Basic_Key_Set As New Dictionary(Of String, Object)
    Sub New(ByVal Form_Obj, ByVal Panel_obj, ByVal mode)
        Dim Main_KeyObj As New Dictionary(Of String, Object)
        TarPanel = Panel_obj
        TarForm = Form_Obj
        CreateMode = mode
        Main_KeyObj.Add("CHK", 41)
        Main_KeyObj.Add("DATA", New Dictionary(Of String, Object))
        Mode_info.Add("MAIN", Main_KeyObj)
        ' All three modes share one dictionary object, so the function keys added to MAIN below
        ' also appear under SUB1 and SUB2.
        Mode_info.Add("SUB1", Main_KeyObj)
        Mode_info.Add("SUB2", Main_KeyObj)

        '// Add Basic KEY FUNC
        '// EXIT, BACKSPACE, ESC, ENTER
        Main_KeyObj = New Dictionary(Of String, Object)
        Main_KeyObj("FUNC") = "EXIT"
        Main_KeyObj("STR") = _LANGDATA("EXIT")
        ' DATA keys are one less than the grid tag of the button that reads them, because init
        ' looks up KeyTag - 1, so "35" serves button 36.
        Mode_info("MAIN")("DATA")("35") = Main_KeyObj
        Main_KeyObj = New Dictionary(Of String, Object)
        Main_KeyObj("FUNC") = "BACKSPACE"
        Main_KeyObj("STR") = _LANGDATA("BACKSPACE")
        Mode_info("MAIN")("DATA")("36") = Main_KeyObj
        Main_KeyObj = New Dictionary(Of String, Object)
        Main_KeyObj("FUNC") = "ESC"
        Main_KeyObj("STR") = _LANGDATA("CLEAN")
        Mode_info("MAIN")("DATA")("38") = Main_KeyObj
        Main_KeyObj = New Dictionary(Of String, Object)
        Main_KeyObj("FUNC") = "ENTER"
        Main_KeyObj("STR") = _LANGDATA("ENTER")
        Mode_info("MAIN")("DATA")("39") = Main_KeyObj
        ' The mode must be MAIN, SUB1 or SUB2; any other value makes this lookup throw before init
        ' runs.
        Tar_Mode_info = Mode_info(CreateMode)
        init()
    End Sub
    Private Function init()
        Dim KeyEnBtn As Button
        Dim KeyEnInfo, KeyEnFont, Ori_Key_Font
        Dim Btn_Width, Btn_Height, RowStart
        '// 計算面板 Btn Width Height
        Dim MAX_CREATE_X As Object = 10, MAX_CREATE_Y As Object = 4
        Dim col, row
        Dim LetterCode, KeyTag
        Dim BtnGap As Object = 2 '間隔 Pixel
        Dim temp_next_start_x As Object = start_x, temp_next_start_y As Object = start_y
        Dim WideKey, KeyData
        Dim Current_Step
        Dim TempPanel_Width
        ' Example: a 420-pixel panel gives Int((420 - 20) / 10) = 40; Int floors the result, so
        ' leftover pixels are dropped.
        Btn_Width = Int((TarPanel.Width - (BtnGap * MAX_CREATE_X)) / MAX_CREATE_X)
        Btn_Height = Int((TarPanel.Height - (BtnGap * MAX_CREATE_Y)) / MAX_CREATE_Y)
        '//讀取按鍵功能設定
        WideKey = Tar_Mode_info("CHK")
        KeyData = Tar_Mode_info("DATA")
        '// 綠色按鍵 ，標準按鈕字形
        KeyTag = 0
        Current_Step = 1
        KeyEnFont = New Font("Arial Black", 18)
        Ori_Key_Font = New Font("", 14, FontStyle.Bold)
        LetterCode = Asc("A")

        For row = 1 To MAX_CREATE_Y
            For col = 1 To MAX_CREATE_X
                ' //輸出數值
                RowStart = ((row - 1) * MAX_CREATE_X)
                ' Buttons are numbered 1 to 40 row by row, e.g. row 3 column 2 is 2 + 20 = 22.
                KeyTag = col + RowStart
                KeyEnBtn = New Button
                KeyEnBtn.Font = KeyEnFont
                KeyEnBtn.Name = "KeyEnBtn" & KeyTag
                KeyEnBtn.Location = New Point(temp_next_start_x, temp_next_start_y)
                KeyEnBtn.Height = Btn_Height
                ' Columns 8-10 form the keypad, and Current_Step counts its buttons in row order:
                ' 1-9 fill rows 1-3, then row 4 gets "0", ESC (DATA "38") and ENTER (DATA "39").
                If KeyTag >= 8 + RowStart And KeyTag <= 10 + RowStart Then
                    '// 0~9 數字
                    Select Case Current_Step
                        Case 10
                            KeyEnBtn.Text = "0"
                            KeyEnBtn.Tag = KeyEnBtn.Text
                        Case 11
                            ' The late-bound lookup turns the Integer into the String key, e.g. 39
                            ' - 1 becomes "38".
                            KeyEnInfo = KeyData(KeyTag - 1)
                            KeyEnBtn.Font = Ori_Key_Font
                            KeyEnBtn.Text = KeyEnInfo("STR")
                            KeyEnBtn.Tag = KeyEnInfo("FUNC")
                        Case 12
                            KeyEnInfo = KeyData(KeyTag - 1)
                            KeyEnBtn.Font = Ori_Key_Font
                            KeyEnBtn.Text = KeyEnInfo("STR")
                            KeyEnBtn.Tag = KeyEnInfo("FUNC")
                        Case Else
                            KeyEnBtn.Text = Current_Step
                            KeyEnBtn.Tag = KeyEnBtn.Text
                    End Select
                    Current_Step += 1
                ElseIf KeyTag >= 0 + RowStart And KeyTag <= 8 + RowStart Then
                    If LetterCode < 91 Then
                        KeyEnBtn.Text = Chr(LetterCode)
                        KeyEnBtn.Tag = KeyEnBtn.Text
                        LetterCode += 1
                    Else
                        KeyEnInfo = KeyData(KeyTag - 1)
                        KeyEnBtn.Text = KeyEnInfo("STR")
                        KeyEnBtn.Tag = KeyEnInfo("FUNC")
                        KeyEnBtn.Font = Ori_Key_Font
                    End If
                Else
                    Try
                        KeyEnInfo = KeyData(KeyTag - 1)
                        KeyEnBtn.Text = KeyEnInfo("STR")
                        KeyEnBtn.Tag = KeyEnInfo("FUNC")
                    Catch
                        ' Any button with no DATA entry gets a placeholder label and no Tag.
                        KeyEnBtn.Text = "btn" & KeyTag - 1
                    End Try


                End If
                ' A button whose tag equals CHK spans two cells plus the gap between them, and col
                ' is advanced to skip the covered cell.
                If KeyTag = WideKey Then
                    KeyEnBtn.Width = (Btn_Width * 2) + BtnGap
                    col += 1
                Else
                    KeyEnBtn.Width = Btn_Width
                End If
                AddHandler KeyEnBtn.Click, AddressOf MyEnKbFunc
                temp_next_start_x += Btn_Width + BtnGap
                TarPanel.Controls.Add(KeyEnBtn)
            Next
            ' Example: with 40-pixel buttons, x ends a row at 2 + 10 × 42 = 422, so the panel
            ' becomes 422 + 42 = 464 wide; its height is left unchanged.
            TempPanel_Width = temp_next_start_x + Btn_Width + BtnGap
            temp_next_start_x = start_x
            temp_next_start_y += Btn_Height + BtnGap
        Next
        TarPanel.Width = TempPanel_Width
        ' The constructor ignores this return value.
        Return ""
    End Function
    Sub MyEnKbFunc(ByVal sender As Object, ByVal e As EventArgs)
        Dim BtnTag, InputObj
        BtnTag = Trim(sender.tag)
        InputObj = TarForm.MainInputVar
        PlayKeySound()
        ' EXIT and ENTER both return the trimmed text through the form's Tag before closing, so
        ' the caller must read the result from Tag.
        Select Case BtnTag
            Case "EXIT"
                TarForm.Tag = Trim(InputObj.text)
                TarForm.Close()
            Case "ENTER"
                TarForm.Tag = Trim(InputObj.text)
                TarForm.Close()
            Case Else
                MyEnSendKey(BtnTag)
                ' Clicking a button can take focus from the text box, so focus is restored and the
                ' caret is moved after the last character.
                If TarForm.MainInputVar.Focused = False Then
                    TarForm.MainInputVar.Focus()
                    TarForm.MainInputVar.SelectionStart = Len(TarForm.MainInputVar.Text)
                    TarForm.MainInputVar.SelectionLength = 0
                End If
        End Select
    End Sub
    Function MyEnSendKey(ByVal KeyStr) As Object
        Dim TextCount, KeyName
        ' Only BACKSPACE returns True; MyEnKbFunc ignores the result.
        Dim Result As Object = False
        KeyName = Trim(KeyStr)
        TextCount = Len(TarForm.MainInputVar.Text)
        Select Case KeyName
            Case "ESC"
                ' ESC is the key labelled CLEAN, and it empties the whole text.
                TarForm.MainInputVar.text = ""
            Case "BACKSPACE"
                If TextCount > 0 Then
                    ' Mid is 1-based: for "ABC", Mid(text, 1, 2) keeps "AB"; empty text is left
                    ' alone.
                    TarForm.MainInputVar.Text = Mid(TarForm.MainInputVar.Text, 1, TextCount - 1)
                End If
                Result = True
            Case Else
                With TarForm.MainInputVar
                    ' Letters and digits are always appended at the end, wherever the caret is.
                    .Text = .Text & KeyName
                End With
                Result = False
        End Select
        Return Result
    End Function
End Class
