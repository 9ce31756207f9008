Partial Class frmInvoiceSettings
    Inherits System.Windows.Forms.Form

    Friend WithEvents chkDisplayCompanyHeader As System.Windows.Forms.CheckBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents chkDisplayTaxAmountInWords As System.Windows.Forms.CheckBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents txtDeliveryNoteFooter As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents chkDiscountValueInDiscountColumn As System.Windows.Forms.CheckBox
    Friend WithEvents txtRateIncTax As System.Windows.Forms.TextBox
    Friend WithEvents chkRateIncTax As System.Windows.Forms.CheckBox
    Friend WithEvents txtMRP As System.Windows.Forms.TextBox
    Friend WithEvents chkMRP As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayHSNSummary As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayTax As System.Windows.Forms.CheckBox
    Friend WithEvents txtSGSTTaxAccountLabel As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents panelColorTheme As System.Windows.Forms.GroupBox
    Friend WithEvents optColor2 As System.Windows.Forms.RadioButton
    Friend WithEvents optColor1 As System.Windows.Forms.RadioButton
    Friend WithEvents optColor8 As System.Windows.Forms.RadioButton
    Friend WithEvents optColor7 As System.Windows.Forms.RadioButton
    Friend WithEvents optColor6 As System.Windows.Forms.RadioButton
    Friend WithEvents optColor5 As System.Windows.Forms.RadioButton
    Friend WithEvents optColor4 As System.Windows.Forms.RadioButton
    Friend WithEvents optColor3 As System.Windows.Forms.RadioButton
    Friend WithEvents txtSalesPersonLabel As System.Windows.Forms.TextBox
    Friend WithEvents chkDisplaySalesPerson As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayWarehouse As System.Windows.Forms.CheckBox
    Friend WithEvents txtWarehouseLabel As System.Windows.Forms.TextBox
    Friend WithEvents txtBillTo As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents txtInvoiceNo As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents txtDueDate As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents txtDated As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents txtSubtotal As System.Windows.Forms.TextBox
End Class
