''' <summary>
''' Settings for payment links on invoices: the gateway, its account, and whether new invoices ask
''' for a link by default. OK tells the caller they were saved.
''' </summary>
Public Class frmOnlineInvoicePayment

    Private Sub frmOnlineInvoicePayment_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        loadControlsLanguage(Me)
        cmbOnlinePaymentMode.Items.AddRange({"None", _online_payment_razorPay, _online_payment_cashfree, _online_payment_bk_razorpay})
        cmbOnlinePaymentMode.SelectedItem = My.Settings.onlinePaymentMode
        If cmbOnlinePaymentMode.SelectedIndex < 0 Then
            cmbOnlinePaymentMode.SelectedIndex = 0
        End If
        txtUserId.Text = My.Settings.onlinePaymentUserId
        txtPassword.Text = My.Settings.onlinePaymentPassword
        chkPreferredMode.Checked = My.Settings.onlinePaymentPreferredMode
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        My.Settings.onlinePaymentMode = cmbOnlinePaymentMode.Text
        My.Settings.onlinePaymentUserId = Trim(txtUserId.Text)
        My.Settings.onlinePaymentPassword = Trim(txtPassword.Text)
        My.Settings.onlinePaymentPreferredMode = chkPreferredMode.Checked
        My.Settings.Save()
        onlinePaymentMode = My.Settings.onlinePaymentMode

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

End Class
