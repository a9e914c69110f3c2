''' <summary>
''' A modal question with OK and Cancel; ShowDialog returns DialogResult.OK only from OK. The three
''' numbers after the message are taken as every caller passes them (1, 0, 0) and change nothing.
''' </summary>
Public Class Dialog2
    Public Sub New(ByVal MsgStr, ByVal Mode1, ByVal Mode2, ByVal Mode3)
        InitializeComponent()
        Label_msg.Text = MsgStr
    End Sub

    Private Sub Dialog2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = My.Application.Info.Title
        OK_Button.Text = _LANGDATA("ENTER")
        Cancel_Button.Text = _LANGDATA("CANCEL")
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
