Partial Class frmCreateVoucher
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblDispatchDocumentNo As System.Windows.Forms.Label
    Friend WithEvents lblUnitsLeft As System.Windows.Forms.Label
    Friend WithEvents lblCreditBalance As System.Windows.Forms.Label
    Friend WithEvents lblDebitBalance As System.Windows.Forms.Label
    Friend WithEvents panelItemMode As System.Windows.Forms.GroupBox
    Friend WithEvents optSeparateDiscount As System.Windows.Forms.RadioButton
    Friend WithEvents optCommonDiscount As System.Windows.Forms.RadioButton
    Friend WithEvents ChangeItemModeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblItemModeChange As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmdSaveAndReceipt As System.Windows.Forms.Button
    Friend WithEvents SaveAndReceiptToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkReceiptOrPayment As System.Windows.Forms.Button
    Friend WithEvents lblSelectedVouchers As System.Windows.Forms.Label
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents lblItemModeChange1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents CreateTaxAccountToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents CreateCustomerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateSupplierToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdViewPhotoOfItem As System.Windows.Forms.LinkLabel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents SaveAndViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdSaveAndView As System.Windows.Forms.Button
    Friend WithEvents cmbServices1 As WindowsApplication1.clsCustomAutoCompleteTextbox
    Friend WithEvents cmbInventoryItem1 As WindowsApplication1.clsCustomAutoCompleteTextbox
    Friend WithEvents panelRefNo As System.Windows.Forms.Panel
    Friend WithEvents txtRefNo As System.Windows.Forms.TextBox
    Friend WithEvents lblRefNo As System.Windows.Forms.Label
    Friend WithEvents cmbSearchToCredit1 As WindowsApplication1.clsCustomAutoCompleteTextbox
End Class
