Partial Class frmCreateVoucher
    Inherits System.Windows.Forms.Form

    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProcessToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddItemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddRemoveDiscountToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddRemoveTaxToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddRemoveOtherChargeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangeVoucherDateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangeDebitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangeCreditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveVoucherToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AddInventoryItemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddRemoveNarrationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtInvoiceNo As System.Windows.Forms.TextBox
    Friend WithEvents lblInvoiceNumber As System.Windows.Forms.Label
    Friend WithEvents calVoucherDueDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblDueDate As System.Windows.Forms.Label
    Friend WithEvents optExTax As System.Windows.Forms.RadioButton
    Friend WithEvents optIncTax As System.Windows.Forms.RadioButton
    Friend WithEvents cmdOtherCharges As System.Windows.Forms.Button
    Friend WithEvents lblDiscountAccount As System.Windows.Forms.Label
    Friend WithEvents cmbDiscountAccounts As System.Windows.Forms.ComboBox
    Friend WithEvents panelService As System.Windows.Forms.Panel
    Friend WithEvents cmdAddInventoryService As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CreateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateAccountToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateInventoryItemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateServiceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelectInventoryItemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectServiceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkDispatchDetails As System.Windows.Forms.CheckBox
    Friend WithEvents panelDispatchDetails As System.Windows.Forms.Panel
    Friend WithEvents txtDispatchDestination As System.Windows.Forms.TextBox
    Friend WithEvents txtDispatchThrough As System.Windows.Forms.TextBox
    Friend WithEvents txtDispatchDocumentNo As System.Windows.Forms.TextBox
    Friend WithEvents lblDispatchDestination As System.Windows.Forms.Label
    Friend WithEvents lblDispatchThrough As System.Windows.Forms.Label
End Class
