''' <summary>
''' Builds a three-by-four grid of numeric key buttons inside the given panel and sends their clicks
''' to the text box that the given form exposes as MainInputVar. The constructor looks up the mode
''' settings by key: MAIN, SUB1 and SUB2 all point at one shared dictionary, and any other mode
''' throws before init runs. init sizes and places the buttons and wires only the ten digit keys to
''' MyEnKbFunc. That handler plays a key sound, then either closes the form or passes the key to
''' MyEnSendKey, which edits the text box.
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

        TarPanel = Panel_obj
        TarForm = Form_Obj
        CreateMode = mode
        Temp_mode_info.Add("CHK", 41)
        Temp_mode_info.Add("DATA", New Dictionary(Of String, Object))
        Mode_info.Add("MAIN", Temp_mode_info)
        Mode_info.Add("SUB1", Temp_mode_info)
        Mode_info.Add("SUB2", Temp_mode_info)


        Tar_Mode_info = Mode_info(CreateMode)
        init()
    End Sub
    Private Function init()
        Dim NumFont, BtnWidth, BtnHeight As Object
        Dim NewBtn As Button
        Dim NM_cols As Object = 3
        Dim NM_rows As Object = 4
        Dim TempX As Object
        Dim Temp_y As Object
        Dim SpaceX As Object = 2
        Dim RowStart As Object
        Dim BtnNo As Object
        Dim RowEnd As Object
        Dim Digit As Object
        Dim CHK As Object


        ' Placement starts at start_x, start_y; TempX moves right by one button plus gap for each
        ' slot, and Temp_y moves down one row after each row.
        TempX = start_x
        Temp_y = start_y
        ' Three buttons share the width: for a panel 200 wide, Int((200 - 6) / 3) = 64. The
        ' next line divides the height over four rows the same way.
        BtnWidth = Int((TarPanel.Width - (SpaceX * NM_cols)) / NM_cols)
        BtnHeight = Int((TarPanel.Height - (SpaceX * NM_rows)) / NM_rows)
        CHK = Tar_Mode_info("CHK")
        BtnNo = 0
        Digit = 1
        NumFont = New Font("Arial Black", 18)
        RowEnd = 0
        For row = 1 To NM_rows
            For col = 1 To NM_cols
                RowStart = ((row - 1) * NM_cols)
                ' Buttons are numbered row by row from 1, so row 2, col 1 gives 3 + 1 = 4.
                BtnNo = col + RowStart
                NewBtn = New Button()
                NewBtn.Font = NumFont
                NewBtn.Name = "KeyEnBtn" & BtnNo
                NewBtn.Location = New System.Drawing.Point(TempX, Temp_y)
                NewBtn.Height = BtnHeight
                ' The first ten buttons carry 1 to 9 and then 0, with a Tag equal to the text so
                ' the click handler can read the key; buttons 11 and 12 stay blank and get no
                ' handler.
                If BtnNo <= 10 Then

                    Select Case Digit
                        Case 10
                            NewBtn.Text = "0"
                            NewBtn.Tag = NewBtn.Text
                        Case Else
                            NewBtn.Text = Digit
                            NewBtn.Tag = NewBtn.Text
                    End Select
                    Digit = Digit + 1

                    AddHandler NewBtn.Click, AddressOf MyEnKbFunc
                Else
                    NewBtn.Text = ""
                End If
                ' The button whose number equals CHK is double width. Stepping col makes it take
                ' the next slot as well.
                If BtnNo = CHK Then
                    NewBtn.Width = (BtnWidth * 2) + SpaceX
                    col = col + 1
                Else
                    NewBtn.Width = BtnWidth
                End If

                TempX = TempX + (BtnWidth + SpaceX)
                TarPanel.Controls.Add(NewBtn)
            Next
            ' After the last column, TempX already stands past the third button, so with start_x
            ' 2, width 64 and gap 2 it is 200 and RowEnd becomes 266, which then becomes the
            ' panel's width.
            RowEnd = TempX + BtnWidth + SpaceX
            TempX = start_x
            Temp_y = Temp_y + (BtnHeight + SpaceX)
        Next
        TarPanel.Width = RowEnd
        Return ""
    End Function

    Public Sub MyEnKbFunc(sender As Object, e As EventArgs)
        Dim KeyTag As Object

        KeyTag = Trim(sender.tag)
        Dim InputObj As Object = TarForm.MainInputVar
        PlayKeySound()
        Select Case KeyTag
            Case "EXIT"
                TarForm.Close()
            Case "ENTER"
                ' The caller reads the entered text back from the form's Tag once the form has
                ' closed.
                TarForm.Tag = Trim(InputObj.text)
                TarForm.Close()
            Case Else
                MyEnSendKey(KeyTag)
                ' Focus goes back to the input with the caret at the end, so later keys keep
                ' appending.
                If TarForm.MainInputVar.Focused = False Then
                    TarForm.MainInputVar.Focus()
                    TarForm.MainInputVar.SelectionStart = Len(TarForm.MainInputVar.Text)
                    TarForm.MainInputVar.SelectionLength = 0
                End If
        End Select


    End Sub

    Public Function MyEnSendKey(KeyStr As Object) As Object
        Dim TextCount As Object
        Dim Result As Object = False
        Dim textBox As Object
        Dim Key As Object
        Key = Trim(KeyStr)
        textBox = TarForm.MainInputVar
        TextCount = Len(Trim(textBox.Text))
        Select Case Key
            Case "ESC"
                textBox.text = ""
            Case "BACKSPACE"
                ' TextCount is the length after trimming, and Mid keeps that many characters minus
                ' one from the start, so "123" becomes "12".
                If TextCount > 0 Then
                    textBox.Text = Mid(textBox.Text, 1, TextCount - 1)

                End If
                ' Only BACKSPACE returns True; ESC and appended keys return False.
                Result = True
            Case Else
                With textBox
                    .Text = .Text & Key

                    Result = False
                End With

        End Select
        Return Result
    End Function

End Class
