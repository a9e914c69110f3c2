''' <summary>
''' Shows the amount from Form_pos.CommPos_CHECK_ACCOUNTS behind a password check: on load the
''' window centres itself over Form_pos and opens Form_ChkPwd modally, and it fills the amount and
''' language captions only if that dialog is not cancelled.
''' </summary>
Public Class Form_CHECK_ACCOUNTS

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        '關閉窗口按鈕
        Me.Close()
    End Sub

    Private Sub Form_CHECK_ACCOUNTS_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        '窗體開啟置中方法
        '---------------------------------------------
        Me.Location = New System.Drawing.Point((Form_pos.Width - Me.Width) / 2, (Form_pos.Height - Me.Height) / 2)
        '---------------------------------------------
        Me.Tag = 0
        Dim Form_ChkPwd As New Form_ChkPwd
        If Form_ChkPwd.ShowDialog() = DialogResult.Cancel Then
            Form_ChkPwd.Dispose()
            ' Setting DialogResult closes this form when it is shown modally, and the early exit
            ' leaves the amount and captions unset.
            Me.DialogResult = DialogResult.Cancel
            Exit Sub
        End If
        Form_ChkPwd.Dispose()

        Label_money.Text = Form_pos.CommPos_CHECK_ACCOUNTS()

        Text = _LANGDATA("CHECK_ACCOUNTS") & _LANGDATA("WINDOWS")
        Button1.Text = _LANGDATA("CLOSE")
        Label1.Text = _LANGDATA("AMOUNT0")
    End Sub
End Class
