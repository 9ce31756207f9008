Partial Class frmTransactionSettings
    Inherits System.Windows.Forms.Form

    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rdoUseLastVoucherDetails As System.Windows.Forms.RadioButton
    Friend WithEvents rdoUseAccountDetails As System.Windows.Forms.RadioButton
    Friend WithEvents chkAllowModificationOfRate As System.Windows.Forms.CheckBox
    Friend WithEvents cmbDefaultSalesAccount As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkUseBatchASBarcode As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayZeroRateZeroQtyWarning As System.Windows.Forms.CheckBox
    Friend WithEvents chkDeleteTransactionPassword As System.Windows.Forms.CheckBox
    Friend WithEvents txtDeleteTransationPassword As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents optPartyWiseItemRateDiscount As System.Windows.Forms.RadioButton
    Friend WithEvents optItemDefaultRateDiscount As System.Windows.Forms.RadioButton
    Friend WithEvents txtRateType1 As System.Windows.Forms.TextBox
    Friend WithEvents txtRateType2 As System.Windows.Forms.TextBox
    Friend WithEvents txtRateType3 As System.Windows.Forms.TextBox
    Friend WithEvents chkEnableMultiplePricing As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnableRateType4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnableRateType3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnableRateType2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnableRateType1 As System.Windows.Forms.CheckBox
    Friend WithEvents txtRateType4 As System.Windows.Forms.TextBox
    Friend WithEvents pnlMultiplePricing As System.Windows.Forms.Panel
    Friend WithEvents chkEnableQuickReceipt As System.Windows.Forms.CheckBox
    Friend WithEvents grpWarning As System.Windows.Forms.GroupBox
    Friend WithEvents chkDisplayWarningForSalesPriceLessThanPurchasePrice As System.Windows.Forms.CheckBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents posSettings As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tabPageVoucherSeries As System.Windows.Forms.TabPage
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtSalesNumber As System.Windows.Forms.TextBox

End Class
