Partial Class frmTransactionSettings
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtSalesPrefix As System.Windows.Forms.TextBox
    Friend WithEvents chkEnableSingleSeriesInvoicing As System.Windows.Forms.CheckBox
    Friend WithEvents lblNextSalesSequence As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents pnlSalesSeries As System.Windows.Forms.Panel
    Friend WithEvents pnlPurchaseSeries As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblNextPurchaseSequence As System.Windows.Forms.Label
    Friend WithEvents txtPurchasePrefix As System.Windows.Forms.TextBox
    Friend WithEvents txtPurchaseNumber As System.Windows.Forms.TextBox
    Friend WithEvents pnlSaleReturnSeries As System.Windows.Forms.Panel
    Friend WithEvents pnlPurchaseReturnSeries As System.Windows.Forms.Panel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblNextPurchaseReturnSequence As System.Windows.Forms.Label
    Friend WithEvents txtPurchaseReturnPrefix As System.Windows.Forms.TextBox
    Friend WithEvents txtPurchaseReturnNumber As System.Windows.Forms.TextBox
    Friend WithEvents pnlJournalSeries As System.Windows.Forms.Panel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lblNextJournalSequence As System.Windows.Forms.Label
    Friend WithEvents txtJournalPrefix As System.Windows.Forms.TextBox
    Friend WithEvents txtJournalNumber As System.Windows.Forms.TextBox
    Friend WithEvents pnlContraSeries As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblNextContraSequence As System.Windows.Forms.Label
    Friend WithEvents txtContraPrefix As System.Windows.Forms.TextBox
    Friend WithEvents txtContraNumber As System.Windows.Forms.TextBox
    Friend WithEvents pnlPaymentSeries As System.Windows.Forms.Panel
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents lblNextPaymentSequence As System.Windows.Forms.Label
    Friend WithEvents txtPaymentPrefix As System.Windows.Forms.TextBox
    Friend WithEvents txtPaymentNumber As System.Windows.Forms.TextBox
    Friend WithEvents pnlReceiptSeries As System.Windows.Forms.Panel
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents lblNextReceiptSequence As System.Windows.Forms.Label
    Friend WithEvents txtReceiptPrefix As System.Windows.Forms.TextBox
    Friend WithEvents txtReceiptNumber As System.Windows.Forms.TextBox
    Friend WithEvents pnlManufacturingJournalSeries As System.Windows.Forms.Panel
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents lblNextManufacturingJournalSequence As System.Windows.Forms.Label
    Friend WithEvents txtManufacturingJournalPrefix As System.Windows.Forms.TextBox
    Friend WithEvents txtManufacturingJournalNumber As System.Windows.Forms.TextBox
    Friend WithEvents pnlDeliveryChallanSeries As System.Windows.Forms.Panel
End Class
