Partial Class frmInvoiceSettings
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents chkDisplaySecondaryAddress As System.Windows.Forms.CheckBox
    Friend WithEvents txtSecondaryAddressLabel As System.Windows.Forms.TextBox
    Friend WithEvents lblCompanyLogoSize As System.Windows.Forms.Label
	Friend WithEvents cmbCompanyLogoSize As System.Windows.Forms.ComboBox
    Friend WithEvents chkDisplayAmountInWords As System.Windows.Forms.CheckBox
	Friend WithEvents cmbNumberingSystem As System.Windows.Forms.ComboBox
	Friend WithEvents lblNumberingSystem As System.Windows.Forms.Label
    Friend WithEvents txtSecondaryUnit As System.Windows.Forms.TextBox
	Friend WithEvents lblCurrencySubunit As System.Windows.Forms.Label
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmbInvoiceSize As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbInvoiceFontSize As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmbInvoiceFontStyle As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cmbNumberOfItemsPerPage As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lblPreviewText As System.Windows.Forms.Label
    Friend WithEvents txtTaxNo3Label As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtTaxNo2Label As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtTaxNoLabel As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents chkDisplayDispatchDetails As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayLast3ReceiptPaymentDetails As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayReceiptPaymentDetails As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayPaidStamp As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayOutstandingAmount As System.Windows.Forms.CheckBox
	Friend WithEvents chkDisplayNetAmount As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayNarration As System.Windows.Forms.CheckBox
	Friend WithEvents chkDisplayItemName As System.Windows.Forms.CheckBox
	Friend WithEvents chkDisplayItemDescription As System.Windows.Forms.CheckBox
	Friend WithEvents chkDisplayDueDate As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayInvoiceNoInReceiptPaymentSRPR As System.Windows.Forms.CheckBox

End Class
