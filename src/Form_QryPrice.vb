''' <summary>
''' A price-lookup window: typing a code and pressing Enter passes it to SchGoods and shows the
''' result's gs_name and gs_price0 values, or "--" for both when reading those fields throws. With
''' KeyPreview on, the form's KeyPress handler sees every key first. When the input box lacks focus,
''' the handler builds the text itself, accepting letters, digits, one point, a leading minus and
''' backspace. MainInputVar, set during Load, is the box this handler edits.
''' </summary>
Public Class Form_QryPrice
    Public MainInputVar
    Private Sub Form_QryPrice_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Focusing the input box on every activation sends typed keys straight to it.
        TextBox_inp.Focus()
    End Sub

    Private Sub Form_QryPrice_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Centres the form within Form_pos's size rather than the screen.
        Me.Location = New Point((Form_pos.Width - Me.Size.Width) / 2, (Form_pos.Height - Me.Size.Height) / 2)
        Me.Tag = 0
        Me.KeyPreview = True
        ' MainInputVar must be set before any KeyPress, since the handler reads its Text and
        ' Focused through late binding.
        MainInputVar = TextBox_inp

        Me.Text = _LANGDATA("CHECK_PRICE") & _LANGDATA("WINDOWS")
        Label_inp.Text = _LANGDATA("INPUT")
        Label2.Text = _LANGDATA("NAME1")
        Label1.Text = _LANGDATA("PRICE")
        Button1.Text = _LANGDATA("CLOSE")
    End Sub

    Private Sub Form_QryPrice_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim PointPos
        Dim KeyVal = Asc(e.KeyChar)
        Dim KeyCancel = False

        Dim InputObj As Object = MainInputVar, TextCount

        ' The count ignores leading and trailing spaces, and it drives the point, minus and
        ' backspace rules below.
        TextCount = Len(Trim(InputObj.Text))
        PlayKeySound()
        Select Case KeyVal
            Case 13
                If InputObj.Text <> "" Then
                    Dim goods As Object = SchGoods(InputObj.Text, "")
                    Try
                        Label_name.Text = goods("gs_name")
                        Label_price.Text = goods("gs_price0")
                    Catch ex As Exception
                        Label_price.Text = "--"
                        Label_name.Text = "--"
                    End Try
                    ' Clearing after each lookup leaves the box empty for the next code.
                    InputObj.Text = ""
                End If
                KeyCancel = True
            Case 27
                InputObj.Text = ""
                KeyCancel = True
            ' Apostrophe (39) and backslash (92) are always swallowed.
            Case 39
                KeyCancel = True
            Case 92
                KeyCancel = True
            Case Else
                ' A focused box handles the key itself, so this code only appends characters when
                ' focus is elsewhere.
                If MainInputVar.Focused = False Then
                    Dim Isalpha = (KeyVal >= 65 And KeyVal <= 90) Or (KeyVal >= 97 And KeyVal <= 122)
                    If Not Isalpha And Not IsNumeric(e.KeyChar) And KeyVal <> 46 And KeyVal <> 8 And KeyVal <> 45 Then
                        KeyCancel = True
                        Exit Select
                    Else
                        Select Case KeyVal
                            ' A point needs existing text and no earlier point; "12" becomes
                            ' "12.", but "12.5" rejects another.
                            Case 46
                                PointPos = InStr(InputObj.Text, ".")
                                If TextCount = 0 Then
                                    KeyCancel = True
                                Else
                                    If PointPos = 0 Then
                                        InputObj.Text = InputObj.Text & e.KeyChar
                                        KeyCancel = False
                                    Else
                                        KeyCancel = True
                                    End If
                                End If
                            ' A minus is accepted only into empty text, so it can only be the
                            ' first character.
                            Case 45
                                If TextCount = 0 Then
                                    InputObj.Text = InputObj.Text & e.KeyChar
                                    KeyCancel = False
                                Else
                                    KeyCancel = True
                                End If
                            Case 8
                                If TextCount > 0 Then
                                    InputObj.Text = Mid(InputObj.Text, 1, TextCount - 1)
                                End If
                                ' The last character was already removed here, so the key is
                                ' cancelled to stop a second deletion.
                                KeyCancel = True
                            Case Else
                                InputObj.Text = InputObj.Text & e.KeyChar
                                KeyCancel = False
                        End Select
                    End If
                Else
                    KeyCancel = False
                End If
        End Select
        ' True stops the key from reaching the focused control.
        e.Handled = KeyCancel
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
