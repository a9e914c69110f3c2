''' <summary>
''' Asks the cashier to confirm the day close and shows the open-order total from
''' Form_pos.CommPos_CHECK_ACCOUNTS. ENTER sets Tag to 1 before closing, while CANCEL closes with
''' Tag still 0, and the caller reads Tag after the form closes.
''' </summary>
Public Class Form_DAYCHECKOUT

    Private Sub Form_DAYCHECKOUT_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.Location = New System.Drawing.Point((Form_pos.Width - Me.Width) / 2, (Form_pos.Height - Me.Height) / 2)
        ' Tag stays 0 unless ENTER confirms, and Form_pos runs the day close only on Tag 1.
        Me.Tag = 0
        Text = _LANGDATA("DAYCHECKOUT") & _LANGDATA("WINDOWS")
        Label1.Text = _LANGDATA("AMOUNT0")
        Button_s.Text = _LANGDATA("ENTER")
        Button_c.Text = _LANGDATA("CANCEL")
        ' The total is read once on load and is not refreshed while the form stays open.
        Label_money.Text = Form_pos.CommPos_CHECK_ACCOUNTS()
    End Sub

    Private Sub Button_s_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_s.Click
        Me.Tag = 1
        Me.Close()
    End Sub

    Private Sub Button_c_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_c.Click
        Me.Close()
    End Sub
End Class
