''' <summary>
''' Builds a grid three buttons wide and four tall on the given panel. Digit keys append to the host
''' form's MainInputVar text box.
''' </summary>
Public Class CreNumKeyBtn
    Dim start_x As Integer = 2
    Dim start_y As Integer = 0
    Dim TarPanel As Object
    Dim TarForm As Object
    Dim CreateMode As Object
    Dim KeyInfo As New Dictionary(Of String, String)
    Dim Mode_info As New Dictionary(Of String, Object)
    Dim Tar_Mode_info As Object
    Dim Basic_Key_Set As New Dictionary(Of String, Object)

    Sub New(ByVal Form_Obj As Object, ByVal Panel_obj As Object, ByVal mode As Object)
        Dim Temp_mode_info As New Dictionary(Of String, Object)
        Dim Temp_KeyInfo_mode_info As New Dictionary(Of String, String)

        TarPanel = Panel_obj
        TarForm = Form_Obj
        CreateMode = mode
        Temp_mode_info.Add("CHK", 41)
        Temp_mode_info.Add("DATA", New Dictionary(Of String, Object))
        Mode_info.Add("MAIN", Temp_mode_info)
        ' MAIN, SUB1 and SUB2 share one dictionary, so changing one mode's settings changes all
        ' three.
        Mode_info.Add("SUB1", Temp_mode_info)
        Mode_info.Add("SUB2", Temp_mode_info)


        ' The mode must be MAIN, SUB1 or SUB2, or this lookup throws.
        Tar_Mode_info = Mode_info(CreateMode)
        init()
    End Sub
    Private Function init()
        Dim Tempfont, TempFont_02, PanelHeight, PanelWidth As Object
        Dim NewBtn As New Button
        Dim i As Object
        Dim NM_row As Object = 3
        Dim NM_col As Object = 4
        Dim TempX As Object
        Dim Temp_y As Object
        Dim SpaceX As Object = 2
        Dim TempBtnWidth As Object
        Dim TempBtnHeight As Object
        Dim tempBtnCount As Object
        Dim Temp_sum As Object
        Dim cc_col As Object
        Dim CHK As Object
        Dim TempData As Object


        TempX = start_x
        Temp_y = start_y
        ' PanelHeight holds the button width. For a panel 200 wide: Int((200 - 6) / 3) = 64. The
        ' next line divides the height over four rows the same way.
        PanelHeight = Int((TarPanel.Width - (SpaceX * NM_row)) / NM_row)
        PanelWidth = Int((TarPanel.Height - (SpaceX * NM_col)) / NM_col)
        CHK = Tar_Mode_info("CHK")
        TempData = Tar_Mode_info("DATA")
        tempBtnCount = 0
        cc_col = 1
        Tempfont = New Font("Arial Black", 18)
        TempFont_02 = New Font("", 14, FontStyle.Bold)
        Temp_sum = 0
        For tx = 1 To NM_col
            For ty = 1 To NM_row
                TempBtnHeight = ((tx - 1) * NM_row)
                ' Buttons are numbered 1 to 12 row by row. Row 3, column 2 gives 2 + 6 = 8.
                tempBtnCount = ty + TempBtnHeight
                NewBtn = New Button()
                NewBtn.Font = Tempfont
                NewBtn.Name = "KeyEnBtn" & tempBtnCount
                NewBtn.Location = New System.Drawing.Point(TempX, Temp_y)
                NewBtn.Height = PanelWidth
                ' The first ten buttons show 1 to 9, then 0. Buttons 11 and 12 stay blank and get
                ' no click handler.
                If tempBtnCount <= 10 Then

                    Select Case cc_col
                        Case 10
                            NewBtn.Text = "0"
                            NewBtn.Tag = NewBtn.Text
                        Case Else
                            NewBtn.Text = cc_col
                            NewBtn.Tag = NewBtn.Text
                    End Select
                    cc_col = cc_col + 1

                    Dim clickExcoutor As New EventHandler(AddressOf MyEnKbFunc)
                    AddHandler NewBtn.Click, clickExcoutor
                Else
                    NewBtn.Text = ""
                End If
                ' The button whose number equals CHK is double width. Stepping ty makes it take
                ' the next slot as well.
                If tempBtnCount = CHK Then
                    NewBtn.Width = (PanelHeight * 2) + SpaceX
                    ty = ty + 1
                Else
                    NewBtn.Width = PanelHeight
                End If

                TempX = TempX + (PanelHeight + SpaceX)
                TarPanel.Controls.Add(NewBtn)
            Next
            ' Each row leaves start_x plus four steps here, e.g. 2 + 4 * 66 = 266, which becomes
            ' the panel width.
            Temp_sum = TempX + PanelHeight + SpaceX
            TempX = start_x
            Temp_y = Temp_y + (PanelWidth + SpaceX)
        Next
        TarPanel.Width = Temp_sum
        Return ""
    End Function

    Public Sub MyEnKbFunc(sender As Object, e As EventArgs)
        Dim tmpText As Object
        Dim tmpKeycode As Object

        tmpText = Trim(sender.text)
        tmpKeycode = Trim(sender.tag)
        Dim tmpMainInputVar As Object = TarForm.MainInputVar
        PlayKeySound()
        Select Case tmpKeycode
            Case "EXIT"
                TarForm.Close()
            Case "ENTER"
                ' The trimmed input goes back to the caller through the form's Tag.
                TarForm.Tag = Trim(tmpMainInputVar.text)
                TarForm.Close()
            Case Else
                MyEnSendKey(tmpKeycode)
                ' Focus returns to the box with the caret at the end, so new digits follow the
                ' last one.
                If TarForm.MainInputVar.Focused = False Then
                    TarForm.MainInputVar.Focus()
                    TarForm.MainInputVar.SelectionStart = Len(TarForm.MainInputVar.Text)
                    TarForm.MainInputVar.SelectionLength = 0
                End If
        End Select


    End Sub

    Public Function MyEnSendKey(KeyStr As Object) As Object
        Dim TmpVarLen As Object
        Dim next_key_arr As Object = False
        Dim textBox As Object
        Dim tmpwords As Object
        tmpwords = Trim(KeyStr)
        textBox = TarForm.MainInputVar
        TmpVarLen = Len(Trim(textBox.Text))
        ' Only BACKSPACE returns True. ESC clears the box, and any other key is appended as is.
        Select Case tmpwords
            Case "ESC"
                textBox.text = ""
            Case "BACKSPACE"
                ' Empty text is left unchanged.
                If TmpVarLen > 0 Then
                    textBox.Text = Mid(textBox.Text, 1, TmpVarLen - 1)

                End If
                next_key_arr = True
            Case Else
                With textBox
                    .Text = .Text & tmpwords

                    next_key_arr = False
                End With

        End Select
        Return next_key_arr
    End Function

End Class
