''' <summary>
''' Collects how a bank amount was paid (mode, bank, cheque or card number, remarks) for the voucher
''' being saved. The caller may preset the four values and reads them back after OK.
''' </summary>
Public Class frmChequeDetails

    Public paymentMode As String = ""
    Public bankName As String = ""
    Public chequeNo As String = ""
    Public remarks As String = ""

    Private Sub frmChequeDetails_Load(sender As Object, e As EventArgs) Handles Me.Load
        cmbPaymentMode.Items.AddRange(New String() {"Cheque", "Card", "NEFT", "RTGS", "IMPS", "UPI"})
        cmbPaymentMode.Text = If(paymentMode = "", "Cheque", paymentMode)
        txtBankName.Text = bankName
        txtChequeNo.Text = chequeNo
        txtRemarks.Text = remarks
        loadControlsLanguage(Me)
    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        paymentMode = Trim(cmbPaymentMode.Text)
        bankName = Trim(txtBankName.Text)
        chequeNo = Trim(txtChequeNo.Text)
        remarks = Trim(txtRemarks.Text)
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

End Class
