Partial Class frmNewMainMenu
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmdOverdueInvoiceCount As System.Windows.Forms.Button
    Friend WithEvents toolbarExpense As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents toolbarCreateExpense As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolbarViewExpense As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolbarIncome As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents toolbarCreateIncome As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolbarViewIncome As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolbarContra As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents toolbarCreateContra As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolbarViewContra As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolbarPaymentToSupplier As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents toolbarCreatePaymentToSupplier As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolbarViewPaymentToSupplier As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolbarReceiptFromCustomer As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents toolbarCreateReceiptFromCustomer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolbarViewReceiptFromCustomer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolbarJournal As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents toolbarCreateJournal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolbarViewJournal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolbarSales As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents toolbarCreateInvoice As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolbarViewInvoice As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolbarPurchase As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents toolbarCreatePurchase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolbarViewPurchase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolbarMfgJournal As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents toolbarCreateMfgJournal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolbarViewMfgJournal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolbarSR As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents toolbarCreateSR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolbarViewSR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolbarPR As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents toolbarCreatePR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolbarViewPR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chartCashFlow1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Customer_Supplier As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vchType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vchNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotalAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DueAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents v_id As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
