Partial Public Class frmTransactionSettings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prefix box, number box and next-number label of each voucher type's series.
    ''' </summary>
    Private Function voucherSeriesFields() As Dictionary(Of String, Control())
        ' Each entry's array is indexed by the handlers below: 0 the prefix box, 1 the number box,
        ' 2 the next-number label, 3 the save button. The key is the voucher type's name, sent as
        ' the series name in web mode and used as the key of the cached series map. The dictionary
        ' is built again on every call.
        Return New Dictionary(Of String, Control()) From {
            {"Purchase", {txtPurchasePrefix, txtPurchaseNumber, lblNextPurchaseSequence, btnSavePurchase}},
            {"Sales Return", {txtSaleReturnPrefix, txtSaleReturnNumber, lblNextSaleReturnSequence, btnSaveSaleReturn}},
            {"Purchases Return", {txtPurchaseReturnPrefix, txtPurchaseReturnNumber, lblNextPurchaseReturnSequence, btnSavePurchaseReturn}},
            {"Journal", {txtJournalPrefix, txtJournalNumber, lblNextJournalSequence, btnSaveJournal}},
            {"Contra", {txtContraPrefix, txtContraNumber, lblNextContraSequence, btnSaveContra}},
            {"Payment", {txtPaymentPrefix, txtPaymentNumber, lblNextPaymentSequence, btnSavePayment}},
            {"Receipt", {txtReceiptPrefix, txtReceiptNumber, lblNextReceiptSequence, btnSaveReceipt}},
            {"Manufacturing", {txtManufacturingJournalPrefix, txtManufacturingJournalNumber, lblNextManufacturingJournalSequence, btnSaveManufacturingJournal}},
            {"Stock Journal", {txtStockJournalPrefix, txtStockJournalNumber, lblNextStockJournalSequence, btnSaveStockJournal}},
            {"Stock Adjustment", {txtStockAdjustmentPrefix, txtStockAdjustmentNumber, lblNextStockAdjustmentSequence, btnSaveStockAdjustment}},
            {"Estimate", {txtEstimatePrefix, txtEstimateNumber, lblNextEstimateSequence, btnSaveEstimate}},
            {"PO", {txtPurchaseOrderPrefix, txtPurchaseOrderNumber, lblNextPurchaseOrderSequence, btnSavePurchaseOrder}},
            {"Delivery Challan", {txtDeliveryChallanPrefix, txtDeliveryChallanNumber, lblNextDeliveryChallanSequence, btnSaveDeliveryChallan}},
            {"Sales", {txtSalesPrefix, txtSalesNumber, lblNextSalesSequence, btnSaveSales}}}
    End Function

    Private Sub voucherSeries_TextChanged(sender As Object, e As EventArgs) Handles txtContraNumber.TextChanged, txtContraPrefix.TextChanged, txtDeliveryChallanNumber.TextChanged,
            txtDeliveryChallanPrefix.TextChanged, txtEstimateNumber.TextChanged, txtEstimatePrefix.TextChanged, txtJournalNumber.TextChanged, txtJournalPrefix.TextChanged,
            txtManufacturingJournalNumber.TextChanged, txtManufacturingJournalPrefix.TextChanged, txtPaymentNumber.TextChanged, txtPaymentPrefix.TextChanged, txtPurchaseNumber.TextChanged,
            txtPurchaseOrderNumber.TextChanged, txtPurchaseOrderPrefix.TextChanged, txtPurchasePrefix.TextChanged, txtPurchaseReturnNumber.TextChanged, txtPurchaseReturnPrefix.TextChanged,
            txtReceiptNumber.TextChanged, txtReceiptPrefix.TextChanged, txtSaleReturnNumber.TextChanged, txtSaleReturnPrefix.TextChanged, txtStockAdjustmentNumber.TextChanged,
            txtStockAdjustmentPrefix.TextChanged, txtStockJournalNumber.TextChanged, txtStockJournalPrefix.TextChanged
        ' The entry is found by reference, so the prefix and number boxes of one type both map to
        ' the same series; First throws if no entry holds the sender.
        Dim fields As Control() = voucherSeriesFields().Values.First(Function(f) f(0) Is sender OrElse f(1) Is sender)
        ' getNextVoucherNumber gets the prefix box, number box and next-number label of this one
        ' series.
        getNextVoucherNumber(fields(0), fields(1), fields(2))
    End Sub

    ''' <summary>
    ''' Sends one voucher type's series (prefix and last number) to the web company, so every
    ''' device continues from it. A company kept on this PC registers its sales series under its
    ''' single-series key.
    ''' </summary>
    Private Sub btnSaveSeries_Click(sender As Object, e As EventArgs) Handles btnSaveContra.Click, btnSaveDeliveryChallan.Click, btnSaveEstimate.Click, btnSaveJournal.Click,
            btnSaveManufacturingJournal.Click, btnSavePayment.Click, btnSavePurchase.Click, btnSavePurchaseOrder.Click, btnSavePurchaseReturn.Click, btnSaveReceipt.Click,
            btnSaveSaleReturn.Click, btnSaveSales.Click, btnSaveStockAdjustment.Click, btnSaveStockJournal.Click
        ' The clicked button is matched against index 3 of each entry, and the entry's key names
        ' the series being saved.
        Dim series As KeyValuePair(Of String, Control()) = voucherSeriesFields().First(Function(kv) kv.Value(3) Is sender)
        ' The wait cursor covers the registration call and is set back after either outcome.
        Me.Cursor = Cursors.WaitCursor
        ' Arguments are the number text, the company key, the prefix text and the series name. In
        ' web mode the company key is companyKeyForBKWeb and the name is the entry's key, so
        ' saving Contra sends "Contra". Otherwise it is the key from My.Settings and an empty
        ' name.
        If registerCompanyForSingleSeries(series.Value(1).Text, If(isBKWebModeEnabled, companyKeyForBKWeb, My.Settings.SingleSeries_Company_Key), series.Value(0).Text, If(isBKWebModeEnabled, series.Key, "")) Then
            ' The cache is changed only after a successful save, and only if it exists. It is
            ' keyed by the same voucher-type name and holds the prefix, then the number.
            If currentValueForSingleSeriesHashMap IsNot Nothing Then currentValueForSingleSeriesHashMap(series.Key) = New structVoucherSeries(series.Value(0).Text, series.Value(1).Text)
            MsgBox(convertToSecondryLanguage("1020"), MsgBoxStyle.Information, _msgBoxOperationSuccess)
        Else
            ' The failure message carries an error code built from message 1565 and this form's
            ' code.
            MsgBox(convertToSecondryLanguage("1565") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1565", TransactionSettings_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
        End If
        Me.Cursor = Cursors.Default
    End Sub

End Class
