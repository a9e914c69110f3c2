''' <summary>
''' Checkout summary window: on load it centres itself over Form_pos, fills its captions from
''' _LANGDATA and its amounts from PayMoneyInfo, and computes the change. The caller can read Tag
''' afterwards, which is 1 only when the checkout button closed the form and 0 otherwise.
''' </summary>
Public Class Form_checkout

    Private Sub Form_checkout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Uses Form_pos's size, not its position, so a 1024x768 Form_pos and a 400x300 form give
        ' (312, 234), measured from the screen origin.
        Me.Location = New Point((Form_pos.Width - Me.Size.Width) / 2, (Form_pos.Height - Me.Size.Height) / 2)
        Me.Tag = 0
        Me.Text = _LANGDATA("Form_checkout_title") & _LANGDATA("WINDOWS")
        Me.Label4.Text = _LANGDATA("ALL_MONEY")
        Me.Label3.Text = _LANGDATA("DISCOUNT_INPUT")
        Me.Label2.Text = _LANGDATA("SHOPING_DISCOUNT")
        Me.Label5.Text = _LANGDATA("COLLECTIONSS")
        Me.Label1.Text = _LANGDATA("GetMONEY")
        Me.Label6.Text = _LANGDATA("GiveMONEY")
        Me.Button_save.Text = _LANGDATA("checkout_bt")
        Me.Button2.Text = _LANGDATA("CANCEL")

        Me.Label7.Text = PayMoneyInfo("Smoney")
        Me.Label9.Text = PayMoneyInfo("Sdiscount")
        Me.Label_Odiscount.Text = PayMoneyInfo("Odiscount")
        Me.Label11.Text = PayMoneyInfo("paymoney")
        Me.Label10.Text = PayMoneyInfo("PayMoneyTrue")
        ' Change is the amount received minus the amount payable, e.g. 100 - 85 = 15.
        Me.Label_chg.Text = PayMoneyInfo("PayMoneyTrue") - PayMoneyInfo("paymoney")
    End Sub

    Private Sub Button_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_save.Click
        Me.Tag = 1
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Form_checkout_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub
End Class
