''' <summary>
''' A dialog for entering an invoice serial number, which it returns in the form's Tag. Load closes
''' the form at once unless invoice printing is enabled in config, builds the on-screen keyboard
''' only while the "Form_EnKb" config value is 0, and prefills the box. A one-shot timer focuses the
''' box after Load, and Enter there saves the trimmed text to Tag and closes, so Tag stays empty
''' otherwise.
''' </summary>
Public Class Form_EnKb
    Public MainInputVar

    Private Sub Form_EnKb_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

    End Sub


    Private Sub Form_EnKb_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.GotFocus
    End Sub

    Private Sub Form_EnKb_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Full-width characters are narrowed before their code is read, so they give the same
        ' codes as their ASCII forms.
        Select Case Asc(StrConv(e.KeyChar, VbStrConv.Narrow))
            Case 13
                MsgBox("13")
                e.Handled = True
            Case Else
                e.Handled = EnNum_KeyPress(e, TextBox_input, 1)

        End Select

    End Sub

    Private Sub Form_EnKb_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Centres the form in Form_pos, e.g. width 800 and form 400 gives X = 200.
        Me.Location = New Point((Form_pos.Width - Me.Size.Width) / 2, _
                        (Form_pos.Height - Me.Size.Height) / 2)

        Me.Tag = ""
        Me.Text = "INVOICE SET"

        If _MyConfig.get_config("INVOICE_PRINT_YN", "cont1") <> 1 Then
            Tdebug_show(_LANGDATA("INV_MSG3"))
            MsgBox(_LANGDATA("INV_MSG3"))
            Me.Close()
            Exit Sub
        End If

        MainInputVar = TextBox_input

        If _MyConfig.get_config("Form_EnKb", "") = 0 Then
            Dim keyboard
            Panel_en_kb.Width = (Me.Width - 14)
            Panel_en_kb.Height = 220


            keyboard = New CreEnKeyBtn(Me, Panel_en_kb, "MAIN")

            ' Setting the flag to 1 makes later loads skip this block while it stays 1.
            _MyConfig.TmpTo_config("Form_EnKb", 1)
        End If

        Dim InvSn
        InvSn = Trim(_MyConfig.get_config("INVOICE_SN", "cont1"))
        ' A blank stored serial falls back to the default.
        If InvSn = "" Then
            TextBox_input.Text = "TE00000001"
        Else
            TextBox_input.Text = InvSn
        End If

        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer disables itself first so focus is set only once.
        Timer1.Enabled = False
        FocusInp()
    End Sub

    Private Sub TextBox_input_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_input.KeyPress
        Select Case Asc(e.KeyChar)

            Case 13 '一般KEY
                Me.Tag = Trim(TextBox_input.Text)

                Me.Close()
                Exit Sub

            Case Else

                e.Handled = EnNum_KeyPress(e, sender, 0)
        End Select
    End Sub

    Function FocusInp()
        TextBox_input.Focus()
        ' Caret at the end with no selection, so typing appends.
        TextBox_input.SelectionStart = Len(TextBox_input.Text)
        TextBox_input.SelectionLength = 0
        FocusInp = ""
    End Function

End Class
