Partial Class frmInvoiceSettings
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtNarrationWhileConvertingPOToPurchase As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents txtNarrationWhileConvertingEstimateToInvoice As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents chkIncludeServiceUnitsInTotalQuantity As System.Windows.Forms.CheckBox
    Friend WithEvents Nerds As System.Windows.Forms.TabPage
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents txtCSSHeader As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents txtCSSItemTable As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents pnlMfgDateFormat As System.Windows.Forms.Panel
    Friend WithEvents rdoMfg_MM_yyyy As System.Windows.Forms.RadioButton
    Friend WithEvents rdoMfg_dd_MM_yyyy As System.Windows.Forms.RadioButton
    Friend WithEvents pnlExpDateFormat As System.Windows.Forms.Panel
    Friend WithEvents rdoExp_MM_yyyy As System.Windows.Forms.RadioButton
    Friend WithEvents rdoExp_dd_MM_yyyy As System.Windows.Forms.RadioButton
    Friend WithEvents txtMfgDate As System.Windows.Forms.TextBox
    Friend WithEvents chkMfgDate As System.Windows.Forms.CheckBox
    Friend WithEvents txtExpDate As System.Windows.Forms.TextBox
    Friend WithEvents chkExpDate As System.Windows.Forms.CheckBox
    Friend WithEvents txtBrand As System.Windows.Forms.TextBox
    Friend WithEvents chkBrand As System.Windows.Forms.CheckBox
    Friend WithEvents txtBatch As System.Windows.Forms.TextBox
    Friend WithEvents lblBatch As System.Windows.Forms.Label
    Friend WithEvents chkBatchExpiryFeature As System.Windows.Forms.CheckBox
    Friend WithEvents panelBatchExpiry As System.Windows.Forms.Panel
    Friend WithEvents rdoMfg_MM_dd_yyyy As System.Windows.Forms.RadioButton
    Friend WithEvents rdoExp_MM_dd_yyyy As System.Windows.Forms.RadioButton
    Friend WithEvents nudDescColSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkCount As System.Windows.Forms.CheckBox
    Friend WithEvents txtCount As System.Windows.Forms.TextBox
    Friend WithEvents chkHeight As System.Windows.Forms.CheckBox
    Friend WithEvents txtHeight As System.Windows.Forms.TextBox
    Friend WithEvents chkWeight As System.Windows.Forms.CheckBox
    Friend WithEvents txtWeight As System.Windows.Forms.TextBox
End Class
