''' <summary>
''' Password prompt dialog: captions come from _LANGDATA, the enter button accepts only an entry
''' matching _MEMBER_INFO("PWD") and closes with OK, and the close button closes with Cancel.
''' </summary>
Public Class Form_ChkPwd

    Private Sub Form_ChkPwd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = _LANGDATA("PWD_INPUT")
        Me.Button_s.Text = _LANGDATA("ENTER")
        Me.Button_c.Text = _LANGDATA("CLOSE")
    End Sub

    Private Sub Button_c_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_c.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Button_s_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_s.Click
        ' Trimmed first, so " abc " is checked as "abc"; an empty or wrong entry shows a message
        ' and leaves the dialog open for another try.
        Dim input As Object = Trim(Me.TextBox1.Text)
        If input = "" Then
            MsgBox(_LANGDATA("PLEASEINPUT") & _LANGDATA("PWD"))
            Exit Sub
        End If
        If input <> _MEMBER_INFO("PWD") Then
            MsgBox("[" & _LANGDATA("PWD") & "]" & _LANGDATA("ERROR"))
            Exit Sub
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
