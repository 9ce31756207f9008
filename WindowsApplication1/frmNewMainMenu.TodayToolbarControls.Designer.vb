Partial Class frmNewMainMenu
    Inherits System.Windows.Forms.Form

    Friend WithEvents EnableRetailTaxInvoiceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TaxInvoiceHeadingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtTaxInvoiceHeading As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents cmdExitToday As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdRefreshToday As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents salesCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents defaultSalePrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SdfToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WindowsSpecificSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CalcToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnableAutoRoundoffWhileCreatingInvoiceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeliveryNoteFooterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
