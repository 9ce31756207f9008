Partial Class frmTransactionSettings
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmdSaveCreateVoucher As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkIncreaseQuantityWhileAddingSameItem As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayConfirmationMsgBeforeDeletingItem As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayColOfDiscountAmount As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayColOfRateInc As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrintInvoiceAfterVoucherEntry As System.Windows.Forms.CheckBox
    Friend WithEvents chkViewInvoiceAfterVoucherEntry As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayFilterOptionInDeliveryNote As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayNegativeUnitWarning As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnableAutoRoundoff As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnableNepaliDate As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents optUseCurrentDateAsDefaultVoucherDate As System.Windows.Forms.RadioButton
    Friend WithEvents calCustomDateForVouchers As System.Windows.Forms.DateTimePicker
    Friend WithEvents optUseCustomDate As System.Windows.Forms.RadioButton
    Friend WithEvents optUseLastVoucherDate As System.Windows.Forms.RadioButton
    Friend WithEvents chkDisplayWarningForDuplicateInvoiceNumber As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnablePOS As System.Windows.Forms.CheckBox
    Friend WithEvents lblDefaultAccountForCreatingInvoice As System.Windows.Forms.Label
    Friend WithEvents cmbDefaultAccountForInvoice As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDefaultWarehouseForCreatingInvoice As System.Windows.Forms.ComboBox
    Friend WithEvents lblDefaultWarehouseForCreatingInvoice As System.Windows.Forms.Label
    Friend WithEvents chkFocusOnItems As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayPOSCashTender As System.Windows.Forms.CheckBox
    Friend WithEvents chkMfgJournalRatePrefrence As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkFetchPurchaseRateWhileConvertingPurchaseToSale As System.Windows.Forms.CheckBox
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
End Class
