Partial Class frmTransactionSettings
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents lblNextDeliveryChallanSequence As System.Windows.Forms.Label
    Friend WithEvents txtDeliveryChallanPrefix As System.Windows.Forms.TextBox
    Friend WithEvents txtDeliveryChallanNumber As System.Windows.Forms.TextBox
    Friend WithEvents pnlStockJournalSeries As System.Windows.Forms.Panel
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents lblNextStockJournalSequence As System.Windows.Forms.Label
    Friend WithEvents txtStockJournalPrefix As System.Windows.Forms.TextBox
    Friend WithEvents txtStockJournalNumber As System.Windows.Forms.TextBox
    Friend WithEvents pnlStockAdjustmentSeries As System.Windows.Forms.Panel
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents lblNextStockAdjustmentSequence As System.Windows.Forms.Label
    Friend WithEvents txtStockAdjustmentPrefix As System.Windows.Forms.TextBox
    Friend WithEvents txtStockAdjustmentNumber As System.Windows.Forms.TextBox
    Friend WithEvents pnlEstimateSeries As System.Windows.Forms.Panel
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents lblNextEstimateSequence As System.Windows.Forms.Label
    Friend WithEvents txtEstimatePrefix As System.Windows.Forms.TextBox
    Friend WithEvents txtEstimateNumber As System.Windows.Forms.TextBox
    Friend WithEvents pnlPurchaseOrderSeries As System.Windows.Forms.Panel
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents lblNextPurchaseOrderSequence As System.Windows.Forms.Label
    Friend WithEvents txtPurchaseOrderPrefix As System.Windows.Forms.TextBox
    Friend WithEvents txtPurchaseOrderNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblNextSaleReturnSequence As System.Windows.Forms.Label
    Friend WithEvents txtSaleReturnPrefix As System.Windows.Forms.TextBox
    Friend WithEvents txtSaleReturnNumber As System.Windows.Forms.TextBox
    Friend WithEvents pnlEnableSingleSeriesInvoice As System.Windows.Forms.Panel
    Friend WithEvents pnlSingleSeriesHeading As System.Windows.Forms.Panel
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents btnSaveSales As System.Windows.Forms.Button
    Friend WithEvents btnSavePurchase As System.Windows.Forms.Button
    Friend WithEvents btnSaveSaleReturn As System.Windows.Forms.Button
    Friend WithEvents btnSaveJournal As System.Windows.Forms.Button
    Friend WithEvents btnSavePurchaseReturn As System.Windows.Forms.Button
    Friend WithEvents btnSaveManufacturingJournal As System.Windows.Forms.Button
    Friend WithEvents btnSaveReceipt As System.Windows.Forms.Button
    Friend WithEvents btnSavePayment As System.Windows.Forms.Button
    Friend WithEvents btnSaveContra As System.Windows.Forms.Button
    Friend WithEvents btnSaveEstimate As System.Windows.Forms.Button
    Friend WithEvents btnSaveStockAdjustment As System.Windows.Forms.Button

End Class
