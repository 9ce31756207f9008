' Edits the open company's settings, opens the report the user picked, and handles the Escape key
' for the main menu form. processAlterCompany reads the company row and feature flags through
' AppDataHelper and copies them into frmCreateCompany. It closes the database and shows that form
' modally; on OK it closes the company, reopens it and reloads settings.
' processCmbReportsDisplayReportEvent compares the report name with menu item captions, sends an
' analytics event, sets mode flags on the chosen report form, and then shows it or calls a
' handler. Both methods return at once when LicenseVerified is False.
Imports System.Data.SQLite

Partial Public Class frmNewMainMenu
    Inherits System.Windows.Forms.Form

    Sub processAlterCompany()

        ' Nothing is read or shown without a verified license, so the edit dialog cannot be
        ' reached that way.
        If LicenseVerified = False Then
            Exit Sub
        End If

        ' Declared outside the Try so the Catch block can still close the database if a later step
        ' throws.
        Dim dbHelper As New AppDataHelper

        Try

            'ALTER COMPANY
            dbHelper.openDatabase("")

            Dim reader As SQLiteDataReader = Nothing
            ' IFNULL turns each optional column into an empty string, so the Text assignments
            ' below never receive DBNull; c_name and fin_yr are read as stored.
            dbHelper.selectFromDatabase("select c_name, fin_yr, IFNULL(address1,'') as address1, IFNULL(address2,'') as address2, IFNULL(email_id,'') AS email_id, IFNULL(phone,'') AS phone,IFNULL(tax_regn,'') AS tax_regn, IFNULL(tax_regn2,'') AS tax_regn2, IFNULL(tax_regn3,'') AS tax_regn3, IFNULL(logo_path,'') logo_path, IFNULL(signature_path,'') signature_path from company;", reader, Nothing)
            ' Only the first row is used. If the table is empty, the text fields keep whatever
            ' values the form already had, but the flag checks below still run.
            If reader.Read() Then
                With frmCreateCompany
                    .txtCompanyName.Text = reader("c_name")
                    ' fin_yr is stored in the SQLite date format and must be converted before the
                    ' date picker can take it.
                    .DateTimePicker1.Value = dbHelper.convertDateFromSqliteToDisplayFormat(reader("fin_yr"))
                    .txtAddress1.Text = reader("address1")
                    .txtAddress2.Text = reader("address2")
                    .txtEmailId.Text = reader("email_id")
                    .txtPhoneNumber.Text = reader("phone")
                    .txtRegnNumber.Text = reader("tax_regn")
                    .txtRegnNumber2.Text = reader("tax_regn2")
                    .txtRegnNumber3.Text = reader("tax_regn3")

                    ' Logo and signature paths are passed to the form only for BKWeb companies;
                    ' for other companies both are set to empty strings.
                    If dbHelper.isBKWebCompany = True Then
                        .tempLogoImage = reader("logo_path").ToString()
                        .tempSignatureImage = reader("signature_path").ToString()
                    Else
                        .tempLogoImage = ""
                        .tempSignatureImage = ""
                    End If
                End With
            End If

            frmCreateCompany.chkManufacturing.Checked = dbHelper.isManufacturing()
            frmCreateCompany.chkWarehousing.Checked = dbHelper.isWarehouse()

            ' The composition scheme is queried only when GST India is on; both Else branches
            ' leave the composition box unchecked.
            Dim b As Boolean = dbHelper.isGSTIndiaOn()
            frmCreateCompany.chkEnableGSTIndia.Checked = b

            If b = True Then
                Dim c As Boolean = dbHelper.isCompositionIndia()

                If c = True Then
                    ' The starting value of 1 does not survive a failed parse, because
                    ' Decimal.TryParse sets the result to 0 when it fails. The zero check below
                    ' restores 1. For example, "" parses to 0 and becomes 1, while "5" stays 5. A
                    ' stored value of 0 also becomes 1.
                    Dim compositionPerc As Decimal = 1

                    Decimal.TryParse(dbHelper.getCompositionPercentage(), compositionPerc)

                    If compositionPerc = 0 Then
                        compositionPerc = 1
                    End If

                    frmCreateCompany.chkEnableCompositionScheme.Checked = True
                    frmCreateCompany.txtTaxRateForComposition.Text = compositionPerc
                    ' The composition panels are made visible only on this path; no branch here
                    ' hides them again.
                    frmCreateCompany.pnlComposition.Visible = True
                    frmCreateCompany.pnlCompositionTaxRate.Visible = True
                Else
                    frmCreateCompany.chkEnableCompositionScheme.Checked = False
                End If
            Else
                frmCreateCompany.chkEnableCompositionScheme.Checked = False
            End If

            frmCreateCompany.chkEnableVATGCC.Checked = dbHelper.isVATGCCOn()

            ' The currency symbol comes from the main menu's own text box, not from the database.
            frmCreateCompany.txtCurrencySymbol.Text = txtCurrencySymbol.Text    'comes from frmnewmainmenu
            If (dbHelper.isCompanyWithInventory = True) Then
                frmCreateCompany.cmbMaintains.Text = "Accounts With Inventory"
            Else
                frmCreateCompany.cmbMaintains.Text = "Accounts Only"
            End If

            ' The connection is closed before the modal dialog opens, so the dialog runs without
            ' this helper holding the database open.
            dbHelper.closeDatabase()

            ' Set before ShowDialog, so the flag is already True while the dialog runs; nothing in
            ' this method sets it back.
            alterCompany = True

            Dim dr As DialogResult = frmCreateCompany.ShowDialog(Me) 'edit company
            ' Only OK reloads the company. Any other result leaves the open company as it was.
            If dr = Windows.Forms.DialogResult.OK Then

                Dim filename As String = ""

                If isBKWebModeEnabled = True Then
                    'reloaded created company
                    Dim tempKey As String = companyKeyForBKWeb
                    closeCompany(True, False)

                    companyKeyForBKWeb = tempKey

                    ' The company database is rebuilt from the last opened company with current
                    ' data. The BKWeb mode flag is then set to True again before the company is
                    ' reopened.
                    filename = generateCompanyDbForBKWebWithLatestData(My.Settings.LastOpenedCompany, False)
                    isBKWebModeEnabled = True
                Else
                    ' fname is read before closeCompany, so the same file is reopened after
                    ' closing.
                    filename = fname
                    closeCompany(True, False)
                End If

                ' Reopening comes first, then settings are reloaded, so the settings load against
                ' the freshly opened company.
                processOpenCompany(filename, False)
                loadMySettings(True, True)

            End If
        Catch ex As Exception
            ' Any failure is logged with the exception text placed between two localized message
            ' strings, and then the database is closed.
            Dim logWriter As New LogFile()
            logWriter.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") + vbCrLf + ex.Message + _
                                            vbCrLf + convertToSecondryLanguage("1144"), "Operation Failed")

            dbHelper.closeDatabase()
        Finally

        End Try
    End Sub
    ''' <summary>
    ''' reportName is matched against the current captions of the menu items, so it must equal a
    ''' caption exactly. The first matching Case wins. A name that matches nothing falls to Case
    ''' Else and does nothing. Each branch sends an analytics event before showing its report.
    ''' </summary>
    Public Sub processCmbReportsDisplayReportEvent(ByVal reportName As String, ByVal sender As System.Object, ByVal e As System.EventArgs)

        If LicenseVerified = False Then
            Exit Sub
        End If

        Select Case reportName
            Case AccountGroupBalancesToolStripMenuItem.Text
                sendAnalytics("ReportsPanel", "AccountsGroupBalanceReport", "")
                frmCustomerSupplierGroupReport.ShowDialog(Me)

            Case PurchaseRegisterToolStripMenuItem.Text
                sendAnalytics("ReportsPanel", "PurchaseRegisterReport", "")
                ' One form serves both the sale and the purchase register. The flag is set before
                ' every show, so each branch decides the mode rather than relying on the last
                ' value.
                frmSalesRegister.isSaleRegister = False
                frmSalesRegister.ShowDialog(Me)

            Case SalesRegisterToolStripMenuItem.Text
                sendAnalytics("ReportsPanel", "SaleRegisterReport", "")
                frmSalesRegister.isSaleRegister = True
                frmSalesRegister.ShowDialog(Me)

            ' Four captions share one form, and the analytics event name is the caption itself.
            Case AgedPayableToolStripMenuItem.Text, AgedReceivableToolStripMenuItem.Text, BillsPayableToolStripMenuItem.Text, BillsReceivableToolStripMenuItem.Text
                sendAnalytics("ReportsPanel", reportName, "")
                frmAgesPayableReceivable.ShowDialog(Me)

            Case BalanceSheetToolStripMenuItem.Text
                sendAnalytics("ReportsPanel", "BalanceSheetReport", "")
                frmBalanceSheet.ShowDialog(Me)

            Case TrialBalanceToolStripMenuItem.Text
                sendAnalytics("ReportsPanel", "TrialBalanceReport", "")
                frmTrialBalance.ShowDialog(Me)

            Case TradingPLToolStripMenuItem.Text
                sendAnalytics("ReportsPanel", "ProfitLossReport", "")
                frmTradingPL.ShowDialog(Me)

            Case InterestCalculationReportToolStripMenuItem.Text
                sendAnalytics("ReportsPanel", "InterestCalculationReport", "Outstanding")
                ' The same form shows outstanding-wise or transaction-wise interest, depending on
                ' this flag.
                frmInterestCalculationReport.interstTypeTransactionWise = False
                frmInterestCalculationReport.ShowDialog(Me)

            Case InterestCalculationTransactionWiseReportToolStripMenuItem.Text
                sendAnalytics("ReportsPanel", "InterestCalculationReport", "Transactions")
                frmInterestCalculationReport.interstTypeTransactionWise = True
                frmInterestCalculationReport.ShowDialog(Me)

            Case InventoryItemDetailsToolStripMenuItem.Text
                sendAnalytics("ReportsPanel", "InventoryItemDetailsReport", "")
                ' frmInventoryDetails serves five cases that differ only by three flags. Each case
                ' sets all three, so a flag from an earlier report does not carry over.
                frmInventoryDetails.isServiceReport = False
                frmInventoryDetails.showAllItems = False
                frmInventoryDetails.isInvTrackingReport = False
                frmInventoryDetails.ShowDialog(Me)

            Case InventoryItemDetailsAllItemsToolStripMenuItem.Text
                sendAnalytics("ReportsPanel", "InventoryItemDetailsReport", "ALL")
                frmInventoryDetails.isServiceReport = False
                frmInventoryDetails.showAllItems = True
                frmInventoryDetails.isInvTrackingReport = False
                frmInventoryDetails.ShowDialog(Me)

            Case InventorySummaryToolStripMenuItem.Text
                sendAnalytics("ReportsPanel", "InventoryItemSummaryReport", "")
                frmInventorySummary.ShowDialog(Me)

            Case ItemTrackingReportToolStripMenuItem.Text
                sendAnalytics("ReportsPanel", "InventoryItemTrackingReport", "")
                frmInventoryDetails.isServiceReport = False
                frmInventoryDetails.showAllItems = True
                frmInventoryDetails.isInvTrackingReport = True
                ' Only the item tracking case sets the form's title, using the menu caption.
                frmInventoryDetails.Text = ItemTrackingReportToolStripMenuItem.Text
                frmInventoryDetails.ShowDialog(Me)

            Case LedgerToolStripMenuItem.Text
                sendAnalytics("ReportsPanel", "LedgerReport", "")
                frmLedgerReport.ShowDialog(Me)

            Case TaxComputationDetailedToolStripMenuItem.Text
                sendAnalytics("ReportsPanel", "TaxRegisterReport", "")
                frmTaxComputationDetailed.ShowDialog(Me)

            Case TaxComputationReportToolStripMenuItem.Text
                sendAnalytics("ReportsPanel", "TaxComputationReport", "")
                frmTaxReport.isAuditReport = False
                frmTaxReport.ShowDialog(Me)

            Case DayBookToolStripMenuItem.Text, UserTransactionsListToolStripMenuItem.Text, PostDatedVouchersToolStripMenuItem.Text
                sendAnalytics("ReportsPanel", "DayBookReport", reportName)
                ' The day book form receives the caption in upper case, and that value chooses
                ' which of the three lists it shows.
                frmDayBook.reportName = reportName.ToUpper()
                frmDayBook.ShowDialog(Me)

            Case PayrollReportsToolStripMenuItem.Text

                sendAnalytics("ReportsPanel", "DayBookReport", PayrollReportsToolStripMenuItem.Text)

                frmPayrollReport.ShowDialog(Me)

            Case CustomersSuppliersListToolStripMenuItem.Text
                sendAnalytics("ReportsPanel", "CustomerSupplierListReport", "")
                frmCustomerSupplierList.ShowDialog(Me)

            Case RatioAnalysisToolStripMenuItem.Text
                sendAnalytics("ReportsPanel", "RatioAnalysisReport", "")
                ' Ratio analysis, the GSTR returns and the chart of accounts all go through
                ' cmdRatioAnalsis_Click. The menu caption is the first argument, and both flags
                ' are False.
                cmdRatioAnalsis_Click(RatioAnalysisToolStripMenuItem.Text, False, False)

            Case GSTR1ToolStripMenuItem.Text
                sendAnalytics("ReportsPanel", GSTR1ToolStripMenuItem.Text, "")
                cmdRatioAnalsis_Click(GSTR1ToolStripMenuItem.Text, False, False)

            Case GSTR3BToolStripMenuItem.Text
                sendAnalytics("ReportsPanel", GSTR3BToolStripMenuItem.Text, "")
                cmdRatioAnalsis_Click(GSTR3BToolStripMenuItem.Text, False, False)

            Case GSTR2ToolStripMenuItem.Text
                sendAnalytics("ReportsPanel", GSTR2ToolStripMenuItem.Text, "")
                cmdRatioAnalsis_Click(GSTR2ToolStripMenuItem.Text, False, False)

            Case GSTR4ToolStripMenuItem.Text
                sendAnalytics("ReportsPanel", GSTR4ToolStripMenuItem.Text, "")
                cmdRatioAnalsis_Click(GSTR4ToolStripMenuItem.Text, False, False)

            Case GSTR9ToolStripMenuItem.Text
                sendAnalytics("ReportsPanel", GSTR9ToolStripMenuItem.Text, "")
                cmdRatioAnalsis_Click(GSTR9ToolStripMenuItem.Text, False, False)

            Case MonthlyBreakdownToolStripMenuItem.Text
                sendAnalytics("ReportsPanel", "MonthlyBreakdownReport", "")
                ' The monthly breakdown and cash flow handlers receive the original sender and
                ' event arguments.
                cmdMonthlyBreakdown_Click(sender, e)

            Case CashFlowStatementToolStripMenuItem.Text
                sendAnalytics("ReportsPanel", "CashFlowReport", "")
                cmdCashFlowStatement_Click(sender, e)

            Case BestCustomersToolStripMenuItem.Text
                sendAnalytics("ReportsPanel", "Top5Report", "Customers")
                ' The same handler gives the top customers when passed True and the top suppliers
                ' when passed False.
                cmdBestCustomers_Click(True)

            Case TopSuppliersToolStripMenuItem.Text
                sendAnalytics("ReportsPanel", "Top5Report", "Suppliers")
                cmdBestCustomers_Click(False)

            Case ServiceDetailsToolStripMenuItem.Text
                sendAnalytics("ReportsPanel", "ServiceDetailsReport", "")
                frmInventoryDetails.isServiceReport = True
                frmInventoryDetails.showAllItems = False
                frmInventoryDetails.isInvTrackingReport = False
                frmInventoryDetails.ShowDialog(Me)

            Case ServiceDetailsAllServicesToolStripMenuItem.Text
                sendAnalytics("ReportsPanel", "ServiceDetailsReport", "ALL")
                frmInventoryDetails.isServiceReport = True
                frmInventoryDetails.showAllItems = True
                frmInventoryDetails.isInvTrackingReport = False
                frmInventoryDetails.ShowDialog(Me)

            Case VATReturnForGCCToolStripMenuItem.Text
                ' Spaces are removed from the caption to form the analytics event name.
                sendAnalytics("ReportsPanel", VATReturnForGCCToolStripMenuItem.Text.Replace(" ", ""), "")
                cmdVatGCCReport_Click()

            Case ChartOfAccountsToolStripMenuItem.Text
                sendAnalytics("ReportsPanel", ChartOfAccountsToolStripMenuItem.Text.Replace(" ", ""), "")
                cmdRatioAnalsis_Click(ChartOfAccountsToolStripMenuItem.Text, False, False)

            ' No analytics event is sent for the audit trail. It reuses frmTaxReport with
            ' isAuditReport set to True, while the tax computation case sets it to False.
            Case auditTrailReport
                frmTaxReport.isAuditReport = True
                frmTaxReport.ShowDialog(Me)

            Case Else

        End Select
    End Sub
    ''' <summary>
    ''' The body is empty, so calling this method changes nothing.
    ''' </summary>
    Public Sub processCmbReportsSelectionChangedUpdateLabel(ByVal reportName As String)
    End Sub
    ''' <summary>
    ''' Escape hides every panel except the menu and gives focus back to the menu grid; other key
    ''' codes are ignored.
    ''' </summary>
    Public Sub checkIfEscapeKeyPressed(ByVal keycode As Integer)
        If keycode = Keys.Escape Then
            hideAllPanelsExceptMenu()
            Me.dgMenu.Focus()
        End If

    End Sub

End Class
