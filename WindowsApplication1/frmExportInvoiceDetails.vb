''' <summary>
''' Collects the port code and shipping bill of an export invoice for the voucher being saved. With
''' isSetValues the dialog opens with the values the caller read from the voucher.
''' </summary>
Public Class frmExportInvoiceDetails

    Public isSetValues As Boolean = False
    Public PortCode As String = ""
    Public ShippingBillNo As String = ""
    Public ShippingBillDate As DateTime = Now

    Private Sub frmExportInvoiceDetails_Load(sender As Object, e As EventArgs) Handles Me.Load
        If isSetValues Then
            txtPortCode.Text = PortCode
            txtShippingBillNo.Text = ShippingBillNo
            calShippingBillDate.Value = ShippingBillDate
        End If
        loadControlsLanguage(Me)
    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        PortCode = Trim(txtPortCode.Text)
        ShippingBillNo = Trim(txtShippingBillNo.Text)
        ShippingBillDate = calShippingBillDate.Value
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

End Class
