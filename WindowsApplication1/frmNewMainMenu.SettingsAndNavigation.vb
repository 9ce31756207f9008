Imports System.Data.SQLite
Imports System.IO

Partial Public Class frmNewMainMenu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Menu item and the My.Settings entry that keeps its check mark.
    ''' </summary>
    Private Function settingsMenuItems() As Dictionary(Of String, ToolStripMenuItem)
        ' Each key must be the name of a Boolean My.Settings property. loadMySettings reads it
        ' through CBool(My.Settings(key)) and saveMySettings writes Checked back under the same
        ' key, so a key with no matching setting makes the indexer throw. A new dictionary is
        ' built on every call.
        Return New Dictionary(Of String, ToolStripMenuItem) From {
            {"ShowZeroBalanceAccount", DisplayZeroBalanceAccountsToolStripMenuItem}, {"NarrationInSalesInvoice", NarrationInSalesInvoiceToolStripMenuItem},
            {"CompanyLogo", CompanyLogoToolStripMenuItem}, {"CompanySignature", CompanySignatureToolStripMenuItem},
            {"InvoiceNumberInReceipt", InvoiceNoInReceiptToolStripMenuItem}, {"Debug", DebuggingModeToolStripMenuItem},
            {"ViewInvoiceAfterVoucherEntryToolStripMenuItem", ViewInvoiceAfterVoucherEntryToolStripMenuItem}, {"HelpUsImprove", HelpUsImproveToolStripMenuItem},
            {"EnableAutoBackup", EnableAutoBackupToolStripMenuItem}, {"AmountInWords", AmountInWordsToolStripMenuItem},
            {"DispatchDetailsInSalesInvoice", DispatchDetailsInInvoiceToolStripMenuItem}, {"SecondaryAddressInInvoice", SecondaryAddressInInvoiceorderToolStripMenuItem},
            {"ReceiptPaymentInvoiceSettings", ReceiptPaymentDetailsToolStripMenuItem}, {"DisplayOutstandingBalanceInInvoice", DisplayOutstandingAmountInInvoiceToolStripMenuItem},
            {"ShowNotificationInTaskbar", ShowNotificationInTaskbarToolStripMenuItem}, {"UseCurrentDateAsDefaultTransactionDate", UseCurrentDateAsDefaultTransactionDateToolStripMenuItem},
            {"DisplayPaidStampInInvoice", DisplayPaidStampInInvoiceToolStripMenuItem}, {"DisplayItemDescriptionInInvoice", DisplayItemDescriptionInInvoiceToolStripMenuItem},
            {"DisplayDueDateInInvoice", DisplayDueDateInInvoiceToolStripMenuItem}, {"DisplayItemNameInInvoice", DisplayItemNameInInvoiceToolStripMenuItem},
            {"PrintInvoiceAfterVoucherEntry", PrintInvoiceAfterVoucherEntryToolStripMenuItem}, {"OpenAllWeblinksInInternetExplorer", OpenAllWeblinksInInternetExplorerToolStripMenuItem},
            {"DisplayItemServiceDetailsInTransactions", DisplayItemServiceDetailsInTransactionsToolStripMenuItem}, {"DisplayNetAmountInInvoice", DisplayNetAmountInInvoiceToolStripMenuItem},
            {"DisplayWarehouseDetailsInInvoice", DisplayWarehouseDetailsInInvoiceToolStripMenuItem}, {"SendAutomaticMessage", AutomaticMessageToolStripMenuItem},
            {"ImportDuplicateVouchers", IncludeDuplicateVouchersToolStripMenuItem}, {"DisplayMarkPaidUnpaidOptionsInTransactions", DisplayMarkPaidUnpaidOptionsInTransactionsToolStripMenuItem},
            {"EnableInvoiceTypes", EnableRetailTaxInvoiceToolStripMenuItem}, {"DisplayLast3ReceiptPaymentInInvoice", DisplayLast3ReceiptPaymentToolStripMenuItem},
            {"DisplayColumnOfRateInclusiveOfTax", DisplayColumnOfRateInclusiveOfTaxToolStripMenuItem}, {"DisplayColumnOfDiscountAmount", DisplayColumnOfDiscountAmountToolStripMenuItem},
            {"EnableAutoRoundoff", EnableAutoRoundoffWhileCreatingInvoiceToolStripMenuItem}, {"DisplayWarningWhileDeletingItemInInvoice", DisplayConfirmationMessageToDeleteItemToolStripMenuItem},
            {"EnableSalespersonInInvoice", EnableSalespersonInInvoiceToolStripMenuItem}, {"DisplayFilterOptionsInDeliveryNote", DisplayFilterOptionsInDeliveryNoteToolStripMenuItem},
            {"DisplayNepaliDate", DisplayNepaliDateToolStripMenuItem}, {"DisplayNegativeInventoryWarning", DisplayNegativeInventoryWarningToolStripMenuItem},
            {"DisplayNarrationBuyerDetailsInTransactions", DisplayNarrationBuyerDetailsInTransactionsToolStripMenuItem}, {"DisplayItemInfoPanel", DisplayItemDetailWhileCreatingVoucherToolStripMenuItem},
            {"IncludeOpeningBalanceInTrialBalanceLedgerReport", IncludeOpeningBalanceInTrialBalanceLedgerReportToolStripMenuItem}, {"DisplayReportsWithAlternatingColorRows", DisplayReportsWithAlternatingColorRowsToolStripMenuItem},
            {"MandatePlaceOfSupply", mandatePalceOfSupplyToolStripMenuItem}, {"UseLastStateNameInAddressForGstStateCode", UseLastStateNameInAddressForGstStateCodeToolStripMenuItem},
            {"SendAutomaticWhatsApp", AutomaticWhatsAppToolStripMenuItem}}
    End Function

    ''' <summary>
    ''' Text boxes of the main menu and the columns of the company's settings table that hold them.
    ''' </summary>
    Private Function companySettingsFields() As Dictionary(Of String, ToolStripTextBox)
        ' Each key is used in three ways: as a column name in reader.Item, as a column name in the
        ' UPDATE text, and as a parameter name. So each key must be a real column of the settings
        ' table and a plain identifier. txtCurrencySymbol appears here and is also filled from
        ' My.Settings, so the company value wins when a company is read.
        Return New Dictionary(Of String, ToolStripTextBox) From {
            {"inv_footer", txtInvoiceFooter}, {"inv_heading", txtSalesInvoiceHeading}, {"ref_label", txtTaxInvoiceHeading},
            {"est_heading", txtSalesOrderHeading}, {"tax_label", txtTaxNoLabel}, {"tax2_label", txtTaxNo2Label}, {"tax3_label", txtTaxNo3Label},
            {"addr2_label", txtSecondaryAddressLabel}, {"cr_note_heading", txtCreditNoteHeading}, {"dr_note_heading", txtDebitNoteHeading},
            {"auth_sign", txtAuthorisedSignatory}, {"delivery_heading", txtDeliveryNoteHeading}, {"est_footer", txtEstimateFooter},
            {"po_footer", txtPurchaseOrderFooter}, {"secondary_unit", txtSecondaryUnit}, {"purchase_footer", txtPurchaseFooter},
            {"purchase_heading", txtPurchaseHeading}, {"delivery_footer", txtDeliveryNoteFooter}, {"currency_symbol", txtCurrencySymbol}}
    End Function

    ''' <summary>
    ''' Puts My.Settings into the menu check marks and fields. readCompany also reads the open
    ''' company's settings table; fillFinancialYears rebuilds the financial year list from the
    ''' company's first year.
    ''' </summary>
    Public Sub loadMySettings(readCompany As Boolean, fillFinancialYears As Boolean)
        ' Restores every check mark from its own setting. Adding a pair to settingsMenuItems makes
        ' it load here and save in saveMySettings without further code.
        For Each kv In settingsMenuItems()
            kv.Value.Checked = CBool(My.Settings(kv.Key))
        Next
        ' This value holds only until the company is read. When readCompany is True, the
        ' currency_symbol column overwrites it in the loop below.
        txtCurrencySymbol.Text = My.Settings.CurrencySymbol
        cmbDateFormat.Text = My.Settings.DateFormat
        cmbCurrencyFormat.Text = My.Settings.currencyFormat
        ' The integer settings are turned into their text form for the combo box. saveMySettings
        ' parses them back with Integer.TryParse.
        cmbDecimalPlace.Text = My.Settings.DecimalPlace
        cmbDecimalPlaceQty.Text = My.Settings.DecimalPlaceQty
        cmbInventoryValuationMethod.Text = My.Settings.InventoryValuationMethod
        cmbTransactionsLimit.Text = My.Settings.TransactionsLimit
        cmbNoOfItemsPerPage.Text = My.Settings.NoOfItemsPerPage
        cmbBookKeeperPlatform.Text = My.Settings.BookKeeperPlatform
        cmbCountryList.Text = My.Settings.Country
        ' This runs only when the combo holds at least two entries: True selects index 1 and False
        ' selects index 0. With fewer entries, the selection is left unchanged.
        If ToolStripComboBoxSyncFrequency.Items.Count > 1 Then ToolStripComboBoxSyncFrequency.SelectedIndex = If(My.Settings.sync_frequency, 1, 0)

        ' AndAlso binds tighter than OrElse, so this reads as "no company open, or neither flag
        ' set". For example, loadMySettings(False, True) with a company open goes on and rebuilds
        ' only the years.
        If fname = "" OrElse Not readCompany AndAlso Not fillFinancialYears Then Exit Sub
        Dim db As New AppDataHelper
        Try
            ' One connection serves both the settings read and the year list. The Finally block
            ' closes it on every path, including exceptions.
            db.openDatabase("")
            If readCompany Then
                Dim reader As SQLiteDataReader = Nothing
                ' Only the first row of settings is used. If the table is empty, the fields keep
                ' the My.Settings values set above.
                db.selectFromDatabase("SELECT * FROM settings;", reader, Nothing)
                If reader.Read() Then
                    For Each kv In companySettingsFields()
                        kv.Value.Text = reader.Item(kv.Key).ToString
                    Next
                End If
                ' The VAT flag is refreshed only on a company read, so a call that only fills
                ' years keeps the previous value.
                is_VAT_GCC_Company = db.isVATGCCOn()
            End If
            If fillFinancialYears Then
                ' The stored first financial-year date is converted to display format, then parsed
                ' by CDate. Only its calendar year is kept.
                Dim firstYear As Integer = CDate(db.convertDateFromSqliteToDisplayFormat(db.getFinYr())).Year
                cmbFinancialYear.Items.Clear()
                ' One entry is added per calendar year from firstYear to the current year. For
                ' example, firstYear 2019 in 2024 gives "2019-2020" through "2024-2025", six
                ' entries. If firstYear is after the current year, no entry is added.
                For y As Integer = firstYear To Now.Year
                    cmbFinancialYear.Items.Add(y & "-" & (y + 1))
                Next
                ' Selects the newest year, the last entry. With an empty list this is -1, which
                ' leaves nothing selected.
                cmbFinancialYear.SelectedIndex = cmbFinancialYear.Items.Count - 1
            End If
        Catch ex As Exception
            ' Failures are logged and not rethrown. The caller goes on with whatever fields were
            ' filled before the error.
            Dim lf As New LogFile
            lf.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"))
        Finally
            db.closeDatabase()
        End Try
    End Sub

    ''' <summary>
    ''' Writes the menu check marks and fields back to My.Settings. saveCompany also writes the
    ''' fields kept per company into the open company's settings table.
    ''' </summary>
    Public Sub saveMySettings(saveCompany As Boolean)
        ' This is the inverse of the load loop: every check mark is written back under its own
        ' key.
        For Each kv In settingsMenuItems()
            My.Settings(kv.Key) = kv.Value.Checked
        Next
        My.Settings.CurrencySymbol = txtCurrencySymbol.Text
        My.Settings.DateFormat = cmbDateFormat.Text
        My.Settings.currencyFormat = cmbCurrencyFormat.Text
        ' A property passed ByRef is copied back after the call. TryParse sets its result to 0 on
        ' failure, so text such as "abc" stores 0 in the setting.
        Integer.TryParse(cmbDecimalPlace.Text, My.Settings.DecimalPlace)
        Integer.TryParse(cmbDecimalPlaceQty.Text, My.Settings.DecimalPlaceQty)
        Integer.TryParse(cmbTransactionsLimit.Text, My.Settings.TransactionsLimit)
        My.Settings.InventoryValuationMethod = cmbInventoryValuationMethod.Text
        My.Settings.NoOfItemsPerPage = cmbNoOfItemsPerPage.Text
        My.Settings.BookKeeperPlatform = cmbBookKeeperPlatform.Text
        ' LastOpenedCompany is written only while a company is open, so saving after a close keeps
        ' the last company for OpenLastCompany.
        If fname <> "" Then My.Settings.LastOpenedCompany = fname
        ' The user settings are saved before the database write, so a failure in the company
        ' update below does not lose them.
        My.Settings.Save()

        ' Company columns are written only on request and only with a company open.
        If Not saveCompany OrElse fname = "" Then Exit Sub
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            ' The command carries only its text and parameters. It is handed to
            ' nativeInsertUpdateDelete to run on the database.
            Dim cmd As New SQLiteCommand
            Dim sets As New List(Of String)
            For Each kv In companySettingsFields()
                ' Builds pairs such as "inv_footer=@inv_footer". The text box values go in as
                ' parameters, so quotes or commas in a footer do not alter the statement.
                sets.Add(kv.Key & "=@" & kv.Key)
                cmd.Parameters.AddWithValue("@" & kv.Key, kv.Value.Text)
            Next
            ' There is no WHERE clause, so every row of settings gets the same values.
            ' loadMySettings reads back only the first row.
            cmd.CommandText = "UPDATE settings SET " & String.Join(",", sets) & ";"
            db.nativeInsertUpdateDelete("", False, cmd)
        Catch ex As Exception
            Dim lf As New LogFile
            lf.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"))
        Finally
            db.closeDatabase()
        End Try
    End Sub

    ''' <summary>
    ''' Opens a company file: asks for a login when the company has users, reads its settings and
    ''' shows its menu and panels. newCompany is True right after the company was created.
    ''' </summary>
    Public Sub processOpenCompany(fileName As String, newCompany As Boolean)
        ' Leaves fname untouched when the licence is not verified or no name is given.
        If Not LicenseVerified OrElse fileName = "" Then Exit Sub
        ' fname and originalFileName are set before the existence check and stay set if it fails.
        ' In that case only the flag asking for the company chooser is raised.
        fname = fileName
        AppExportImport.originalFileName = fileName
        If Not checkCompanyFileExists() Then
            showNewDialogForOpenCompany = True
            Exit Sub
        End If

        Dim log As New LogFile
        log.writetolog("entering - processOpenCompany()", False, False)
        Dim db As New AppDataHelper
        Dim companyName As String = ""
        Dim userCount As Integer = 0
        Try
            ' The user count and company name are read on a short connection that is closed before
            ' any login dialog appears.
            db.openDatabase("")
            userCount = db.getUserCount()
            companyName = db.getCompanyName(False)
        Catch ex As Exception
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"))
        Finally
            db.closeDatabase()
        End Try

        ' A company with users asks for a login unless it was just created. Otherwise the session
        ' runs with admin permissions.
        If userCount > 0 AndAlso Not newCompany Then
            If frmCompanyLogin.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
                ' A cancelled login clears fname so no company counts as open, and raises the
                ' chooser flag for the next OpenCompanyFromDropbox call.
                fname = ""
                showNewDialogForOpenCompany = True
                Exit Sub
            End If
        Else
            AppUserPermissions.setPermissions("admin", "admin", "")
        End If
        ' The devices screen and the admin-device paths are for the company's admin device only.
        If deviceId = "" Then deviceId = New AppAPIs.API_CONSTANTS().DEVICE_IMEI
        ' The device id is fetched once and reused. isAdmin2 depends on the device, while isAdmin
        ' comes from the login or the admin defaults above.
        AppUserPermissions.isAdmin2 = AppDevices.isThisDeviceAdmin(deviceId)

        ' The company is recorded and saved before its settings are loaded, so Open Last Company
        ' finds it even if a later step fails.
        My.Settings.LastOpenedCompany = fname
        My.Settings.Save()
        ' Both flags are True here, so the company's text fields, its VAT flag and its
        ' financial-year list are all refreshed for the newly set fname.
        loadMySettings(True, True)

        ' companyName stays empty when the read above failed. The file path is always shown in the
        ' tooltip.
        BusinessToolStripMenuItem.Text = companyName
        BusinessToolStripMenuItem.ToolTipText = fname
        ReportsToolStripMenuItem.Visible = True
        ToolsToolStripMenuItem.Visible = True
        BackupCompanyOnEmailToolStripMenuItem.Visible = True
        ' These items follow the permissions set by the login or the admin defaults, so they must
        ' be set after that step.
        SplitCompanyDataToolStripMenuItem.Visible = AppUserPermissions.isAdmin
        CreateDuplicateToolStripMenuItem.Visible = AppUserPermissions.isAdmin
        AdvanceToolStripMenuItem1.Visible = AppUserPermissions.isAdmin
        OpenToolStripMenuItem.Visible = True
        BookKeeperWebToolStripMenuItem.Visible = isBKWebModeEnabled
        toolStripBookKeeperWebFetch.Visible = isBKWebModeEnabled
        toolbarRefreshCompanyNew.Visible = True
        imgUserLoggedIn.Visible = True
        imgUserLoggedIn.Text = AppUserPermissions.currentUserName
        split3.Visible = True
        ' Syncing starts only once a company is fully open. bkOpenedDate records the moment of
        ' opening.
        syncTimer.Enabled = True
        bkOpenedDate = Now

        ' The menu grid is rebuilt first, then every content panel is hidden, leaving the menu,
        ' sidebar and charts as the start screen.
        fillMenuGrid()
        hideAllPanelsExceptMenu()
        panelMenu.Visible = True
        panelSidebar.Visible = True
        charts.Visible = True
        ' The lowercase "today" matches no case of processMainMenuClickEvent, but the Today screen
        ' is shown by its Case Else anyway.
        currentPanelName = "today"
        dgMenu.Focus()
        log.writetolog("exiting - processOpenCompany()", False, False)
    End Sub

    ''' <summary>
    ''' Left menu rows: icon, text shown, key handed to processMainMenuClickEvent.
    ''' </summary>
    Private Sub fillMenuGrid()
        ' Each row holds a 1×1 placeholder icon, the text with a leading space, and the plain key.
        ' The key is what processMainMenuClickEvent matches. For example, "Stock" opens the stock
        ' panel, while "Today" falls to its Case Else.
        dgMenu.Rows.Clear()
        For Each key As String In {"Today", "All Accounts", "Inventory Item", "Service", "Unit of measure", "Stock", "Warehouse", "Reports"}
            dgMenu.Rows.Add(New Bitmap(1, 1), " " & key, key)
        Next
    End Sub

    ''' <summary>
    ''' Fills a grid with every row of the query, each column turned into text. The grid needs at
    ''' least as many columns as the query returns. Failures are logged, and the grid stays cleared.
    ''' </summary>
    Private Sub fillGrid(dg As DataGridView, sql As String)
        dg.Rows.Clear()
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            Dim reader As SQLiteDataReader = Nothing
            db.selectFromDatabase(sql, reader, Nothing)
            While reader.Read()
                ' The array is sized from the query's column count. The queries wrap nullable
                ' columns in ifnull, so the cells get text rather than empty database values.
                Dim values(reader.FieldCount - 1) As Object
                reader.GetValues(values)
                dg.Rows.Add(values.Select(Function(v) v.ToString).ToArray)
            End While
        Catch ex As Exception
            Dim lf As New LogFile
            lf.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"))
        Finally
            db.closeDatabase()
        End Try
    End Sub

    ''' <summary>
    ''' Shows the panel of a left-menu entry with its list freshly read from the company.
    ''' </summary>
    Public Sub processMainMenuClickEvent(menuKey As String)
        ' Without an open company or a verified licence, no panel changes and no analytics are
        ' sent.
        If fname = "" OrElse Not LicenseVerified Then Exit Sub
        sendAnalytics("MainMenu", menuKey, "")
        ' Hides every content panel and records the key before the chosen one is filled and shown,
        ' so exactly one panel is visible afterwards.
        hideAllPanelsExceptMenu()
        currentPanelName = menuKey
        Select Case menuKey
            Case "Unit of measure"
                fillGrid(dgUnitOfMeasure, "SELECT units_name, ifnull(symbol,'') FROM units_measure ORDER BY units_name;")
                panelUnitOfMeasure.Visible = True
                dgUnitOfMeasure.Focus()
            Case "Inventory Item"
                loadInventoryItems()
                panelInventoryItems.Visible = True
                dgInventoryItems.Focus()
            Case "Service"
                fillGrid(dgService, "SELECT service_name, ifnull(service_desc,'') FROM service ORDER BY service_name;")
                panelService.Visible = True
                dgService.Focus()
            Case "Stock"
                ' The hidden rowid column gives each stock row an identity, since stock names may
                ' repeat across dates.
                fillGrid(dgStock, "SELECT stock_name, date, cl_bal, rowid FROM stock ORDER BY date;")
                panelStockAccount.Visible = True
                dgStock.Focus()
            Case "Warehouse"
                fillGrid(dgWarehouse, "SELECT w_name, ifnull(w_address,''), rowid FROM warehouse ORDER BY w_name;")
                panelWarehouse.Visible = True
                dgWarehouse.Focus()
            Case "Reports"
                panelReports.Visible = True
                cmbReports.Focus()
            ' All Accounts shows the charts and hands over to navigateToForms after resetting the
            ' transaction filters.
            Case "All Accounts"
                charts.Visible = True
                setValuesForAllTransactions(True)
                navigateToForms(5, Me)
            ' Covers "Today" and any key not listed above: charts are shown and today's figures
            ' refreshed.
            Case Else
                charts.Visible = True
                refreshToday()
        End Select
    End Sub

    ''' <summary>
    ''' Builds the inventory table from item_measure. "Units Left" is the text form of the balance,
    ''' and balQty keeps the same balance as a Decimal for sorting and filtering.
    ''' </summary>
    Private Sub loadInventoryItems()
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            Dim dt As New DataTable
            dt.Columns.Add("Item Name")
            dt.Columns.Add("Item Description")
            dt.Columns.Add("Units Left")
            dt.Columns.Add("balQty", GetType(Decimal))
            dt.Columns.Add("Active/Inactive", GetType(Boolean))
            dt.Columns.Add("SKU")
            dt.Columns.Add("Barcode")
            Dim reader As SQLiteDataReader = Nothing
            db.selectFromDatabase("SELECT item, ifnull(item_desc,'') AS item_desc, ifnull(status,1) AS status, ifnull(sku,'') AS sku, ifnull(barcode,'') AS barcode FROM item_measure ORDER BY item;", reader, Nothing)
            ' The same converted date is used for every item, so all balances are as of today.
            Dim today As String = db.convertDateFromDisplayToSqliteFormat(Now.Date)
            While reader.Read()
                Dim itemName As String = reader("item").ToString
                ' The balance is computed per item through a separate call for each row read.
                Dim balQty As Decimal = db.getItemUnitsLeft(itemName, today)
                ' ifnull(status,1) makes items without a status count as active. Only a stored "0"
                ' counts as inactive.
                Dim active As Boolean = reader("status").ToString <> "0"
                ' Index -1 or 0 shows all items, index 1 shows only active ones, and any higher
                ' index shows only inactive ones. For example, with index 2 an inactive item gives
                ' False = False and is shown.
                If cmbShowActiveInactiveItems.SelectedIndex <= 0 OrElse active = (cmbShowActiveInactiveItems.SelectedIndex = 1) Then
                    ' A description stored as "0" is shown empty.
                    dt.Rows.Add(itemName, If(reader("item_desc").ToString = "0", "", reader("item_desc")), db.convertDecimalUnitsToHyphen(itemName, balQty, True), balQty, active, reader("sku"), reader("barcode"))
                End If
            End While
            ' Both fields refer to the same DataTable object. A filter applied to the buffer
            ' therefore starts from the full list just loaded.
            dtInventoryMainData = dt
            dtInventoryBufferData = dt
        Catch ex As Exception
            Dim lf As New LogFile
            lf.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"))
        Finally
            db.closeDatabase()
        End Try
        ' Rendering runs after the Finally block, so the grid is rebound even when loading failed.
        ' It then shows the previously stored table.
        renderdgInventoryGrid()
    End Sub

    ''' <summary>
    ''' Shows the filtered inventory table in the grid; balQty stays hidden behind "Units Left".
    ''' </summary>
    Private Sub renderdgInventoryGrid()
        ' Clearing the columns lets AutoGenerateColumns build them anew from the table's columns,
        ' names included.
        dgInventoryItems.Columns.Clear()
        dgInventoryItems.AutoGenerateColumns = True
        dgInventoryItems.DataSource = dtInventoryBufferData
        ' With no data source, no columns are generated, so the balQty lookup is skipped.
        If dtInventoryBufferData IsNot Nothing Then dgInventoryItems.Columns("balQty").Visible = False
    End Sub

    Private Sub cmbShowActiveInactiveItems_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbShowActiveInactiveItems.SelectedIndexChanged
        ' The list is reloaded through the menu path only while its panel is visible. This re-runs
        ' the active/inactive filter, and sends analytics again.
        If panelInventoryItems.Visible Then processMainMenuClickEvent("Inventory Item")
    End Sub

    Public Sub hideAllPanelsExceptMenu()
        ' This panel list matches the one in adjustMeAndPanels. The menu grid and sidebar are not
        ' in it, so they stay as they are.
        For Each p As Control In New Control() {panelUnitOfMeasure, panelInventoryItems, panelService, panelStockAccount, panelWarehouse, panelReports, panelSubscriptionLogin, panelOpenCompany, charts}
            p.Visible = False
        Next
    End Sub

    Public Sub hideAllPanels()
        hideAllPanelsExceptMenu()
        panelMenu.Visible = False
        panelSidebar.Visible = False
    End Sub

    ''' <summary>
    ''' Fits the window to the screen and the panels into the space between the menu grid and the
    ''' sidebar, whichever side each stands on.
    ''' </summary>
    Private Sub adjustMeAndPanels()
        Me.WindowState = FormWindowState.Maximized
        ' The sides are decided by position, so the layout works whether the menu is on the left
        ' or the right.
        Dim leftPanel As Control = If(panelMenu.Left < panelSidebar.Left, panelMenu, panelSidebar)
        Dim rightPanel As Control = If(leftPanel Is panelMenu, panelSidebar, panelMenu)
        ' The area spans from the left panel's right edge to the right panel's left edge, at least
        ' 200 pixels wide. For example, edges at 250 and 1100 give 850. Edges at 250 and 300 give
        ' 200.
        Dim area As New Rectangle(leftPanel.Right, panelMenu.Top, Math.Max(200, rightPanel.Left - leftPanel.Right), panelMenu.Height)
        For Each p As Control In New Control() {panelUnitOfMeasure, panelInventoryItems, panelService, panelStockAccount, panelWarehouse, panelReports, panelSubscriptionLogin, panelOpenCompany, charts}
            p.Bounds = area
            ' Anchoring to all four sides makes every panel stretch with the form after it is
            ' maximized.
            p.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        Next
    End Sub

    Private Sub handleShortcuts(e As KeyEventArgs)
        ' Ctrl+Shift+O is tested before Ctrl+O. Otherwise the Ctrl+O branch, which ignores Shift,
        ' would catch both.
        If e.Control AndAlso e.Shift AndAlso e.KeyCode = Keys.O Then
            OpenCompanyFromDropboxToolStripMenuItem_Click(OpenCompanyFromDropboxToolStripMenuItem, e)
        ElseIf e.Control AndAlso e.KeyCode = Keys.N Then
            NewToolStripMenuItem_Click(NewToolStripMenuItem, e)
        ElseIf e.Control AndAlso e.KeyCode = Keys.O Then
            OpenToolStripMenuItem_Click(OpenToolStripMenuItem, e)
        ElseIf e.Control AndAlso e.KeyCode = Keys.F Then
            SearchToolStripMenuItem_Click(SearchToolStripMenuItem, e)
        ElseIf e.Control AndAlso e.KeyCode = Keys.Q Then
            CtrlQExitToolStripMenuItem_Click(CtrlQExitToolStripMenuItem, e)
        ElseIf e.KeyCode = Keys.F1 Then
            UserManualToolStripMenuItem_Click(Me, e)
        ElseIf e.Shift AndAlso e.KeyCode = Keys.F5 AndAlso toolbarRefreshCompanyNew.Visible Then
            toolbarRefreshCompanyNew.PerformClick()
        Else
            ' Keys not handled here pass on unchanged.
            Exit Sub
        End If
        ' Marks the key as handled, so the focused control does not also act on it.
        e.SuppressKeyPress = True
    End Sub

    ''' <summary>
    ''' Saves the settings and ends the program; restartApp starts it again first, so a new
    ''' licence takes effect from the start.
    ''' </summary>
    Private Sub processCtrlQAction(exitCode As Integer, restartApp As Boolean)
        Environment.ExitCode = exitCode
        ' The new process is started before this form closes. With restartApp False, the program
        ' just closes with the given exit code.
        If restartApp Then Process.Start(Application.ExecutablePath)
        Me.Close()
    End Sub

    Private Sub analyticsThread_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles analyticsThread.DoWork
        ' The worker's argument must be an AnalyticsAPIs object. The call runs on the worker
        ' thread, away from the UI.
        CType(e.Argument, AppAPIs.AnalyticsAPIs).sendAnalyticsApi()
    End Sub

    Private Sub sendSMSThread_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles sendSMSThread.DoWork
        ' The SMS result is passed through e.Result to the worker's completion handler.
        e.Result = CType(e.Argument, SMSAlert).sendSMS()
    End Sub

    Private Sub CtrlQExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CtrlQExitToolStripMenuItem.Click
        ' A normal exit: code 0 and no restart.
        processCtrlQAction(0, False)
    End Sub

    ''' <summary>
    ''' Called with Nothing after most actions: shows the company chooser when a step asked for it
    ''' and no company is open. From the menu, Ctrl+Shift+O or the panel button it always shows it.
    ''' </summary>
    Private Sub OpenCompanyFromDropboxToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenCompanyFromDropboxToolStripMenuItem.Click, cmdOpenCompanyDropboxFromPanel.Click
        ' A real sender always raises the flag, so clicks show the chooser. A call with Nothing
        ' shows it only if some earlier step raised the flag.
        If sender IsNot Nothing Then showNewDialogForOpenCompany = True
        If Not showNewDialogForOpenCompany OrElse Not LicenseVerified Then Exit Sub
        ' For example, a background call with Nothing and fname "Shop.db" exits here, since a
        ' company is already open.
        If sender Is Nothing AndAlso fname <> "" Then Exit Sub
        ' The flag is cleared before the dialog, so one request shows the chooser only once.
        showNewDialogForOpenCompany = False
        sendAnalytics("Company", "OpenCompanyFromDropbox", "")

        ' After OK, fname holds the file picked in the dialog. It is copied out and fname is
        ' restored, so closeCompany acts on the company that was open before.
        Dim openFile As String = fname
        Select Case frmOpenFileDialogForDropbox.ShowDialog(Me)
            Case Windows.Forms.DialogResult.OK
                Dim chosenFile As String = fname
                fname = openFile
                ' The old company is closed only if one was open, then the chosen file goes
                ' through the full open path.
                If openFile <> "" Then closeCompany(True, False)
                processOpenCompany(chosenFile, False)
            ' Yes creates a new company and Retry opens subscription login. Any other result
            ' leaves the current company as it is.
            Case Windows.Forms.DialogResult.Yes
                processCreateNewCompany()
            Case Windows.Forms.DialogResult.Retry
                SubscriptionLoginToolStripMenuItem_Click(Nothing, Nothing)
            Case Else
                ' If the dialog is dismissed with no company open, the open-company panel is shown
                ' in place of the menu.
                If fname = "" Then
                    hideAllPanels()
                    panelOpenCompany.Visible = True
                    currentPanelName = "opencompany"
                End If
        End Select
    End Sub

    Private Sub OpenLastCompanyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenLastCompanyToolStripMenuItem.Click
        Dim lastCompany As String = My.Settings.LastOpenedCompany
        ' An unset or missing last company only raises the chooser flag. The next call of
        ' OpenCompanyFromDropbox with Nothing shows the chooser.
        If lastCompany = "" OrElse Not File.Exists(lastCompany) Then
            showNewDialogForOpenCompany = True
            Exit Sub
        End If
        ' Any open company is closed before the last one is opened, including when both are the
        ' same file.
        If fname <> "" Then closeCompany(True, False)
        processOpenCompany(lastCompany, False)
    End Sub

    Private Sub SyncAcrossDevicesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SyncAcrossDevicesToolStripMenuItem.Click
        sendAnalytics("Settings", "SyncAcrossDevices", "")
        ' Analytics are sent before this check, so they are recorded even when nothing follows.
        If fname = "" OrElse Not LicenseVerified Then Exit Sub
        ' The sync options screen chooses Dropbox or web sync; the screen of the chosen way opens next.
        frmSyncOptions.ShowDialog(Me)
        ' syncMethod 0 leads to the auto-sync screen. Any other value leads to the QR code screen.
        If My.Settings.syncMethod = 0 Then
            ' Enable or Disable Sync hands over the company's new copy, which the program goes on with.
            If frmAutoSync.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                closeCompany(True, False)
                ' Only after OK is the current company closed and the copy from
                ' autoSyncFormReplacedFile opened through the full open path.
                processOpenCompany(autoSyncFormReplacedFile, False)
            End If
        Else
            frmSyncCompanyQRCode.ShowDialog(Me)
        End If
    End Sub

    ''' <summary>
    ''' Opens voucher entry again for the voucher type just saved.
    ''' </summary>
    Public Sub callCreateVoucher(deliveryChallan As Boolean)
        ' Clearing the edit number and the duplicate flag makes the form open on a blank new
        ' voucher rather than the one last edited.
        frmCreateVoucher.edit_voucher_no_string = ""
        frmCreateVoucher.createDuplicate = False
        frmCreateVoucher.isDeliveryChallan = deliveryChallan
        frmCreateVoucher.ShowDialog(Me)
    End Sub

    Public Sub callCreateManufacturingJournal()
        If fname = "" OrElse Not LicenseVerified Then Exit Sub
        ' The same reset as callCreateVoucher. Unlike it, this one is skipped without an open
        ' company and a verified licence.
        frmManufacturingJournal.edit_voucher_no = ""
        frmManufacturingJournal.createDuplicate = False
        frmManufacturingJournal.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Menu items and report buttons select their report in the reports panel; its Display button
    ''' (or Enter) runs it for the chosen dates. The audit trail is in the list while the company
    ''' keeps one.
    ''' </summary>
    Public Sub processReportClickEvent(reportName As String)
        If fname = "" OrElse Not LicenseVerified Then Exit Sub
        hideAllPanelsExceptMenu()
        panelReports.Visible = True
        currentPanelName = "Reports"
        ' The audit trail entry is removed and then added back only while the setting is on. It is
        ' never listed twice, and it disappears once the trail is turned off.
        cmbReports.Items.Remove(auditTrailReport)
        If My.Settings.enableAuditTrail Then cmbReports.Items.Add(auditTrailReport)
        ' Adding a missing name first makes setting Text below select a real entry of the list.
        If Not cmbReports.Items.Contains(reportName) Then cmbReports.Items.Add(reportName)
        cmbReports.Text = reportName
        cmbReports.Focus()
    End Sub

    ''' <summary>
    ''' One report window is reused. ShowDialog runs only if the window is hidden, so a report run
    ''' from inside it just replaces the HTML it shows.
    ''' </summary>
    Private Sub showHtmlReport(title As String, html As String)
        Dim rep As New AppReports
        frmRatioAnalysis.Text = title
        rep.displayReport(html, frmRatioAnalysis.webRatioAnalysis)
        If frmRatioAnalysis.Visible = False Then frmRatioAnalysis.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Runs a query with the report dates as @from and @to and shows its rows as an HTML table.
    ''' </summary>
    Private Sub showQueryReport(title As String, sql As String, ParamArray headers() As String)
        Dim db As New AppDataHelper
        ' The header shows the encoded title and both report dates in the chosen date format.
        ' Column headers and rows follow inside the table.
        Dim html As New Text.StringBuilder("<html><body style='font-family:calibri;'><b>" & Net.WebUtility.HtmlEncode(title) & "</b><br>" & calFromDate.Value.ToString(cmbDateFormat.Text) & " - " & calToDate.Value.ToString(cmbDateFormat.Text) & "<table border=1 cellspacing=0 cellpadding=4><tr>")
        Try
            db.openDatabase("")
            For Each h In headers
                html.Append("<th>" & Net.WebUtility.HtmlEncode(h) & "</th>")
            Next
            html.Append("</tr>")
            Dim cmd As New SQLiteCommand(sql)
            ' The dates are converted to the database's stored format and bound as @from and @to.
            ' Queries that do not use them ignore them.
            cmd.Parameters.AddWithValue("@from", db.convertDateFromDisplayToSqliteFormat(calFromDate.Value.Date))
            cmd.Parameters.AddWithValue("@to", db.convertDateFromDisplayToSqliteFormat(calToDate.Value.Date))
            Dim reader As SQLiteDataReader = Nothing
            ' The query travels in cmd with its parameters, so the text argument is left empty.
            db.selectFromDatabase("", reader, cmd)
            While reader.Read()
                html.Append("<tr>")
                For i As Integer = 0 To reader.FieldCount - 1
                    ' Numbers are right-aligned in decimalFormat. All other values are
                    ' HTML-encoded, so text from accounts cannot insert markup.
                    If TypeOf reader(i) Is Double OrElse TypeOf reader(i) Is Decimal Then
                        html.Append("<td align=right>" & Format(reader(i), decimalFormat) & "</td>")
                    Else
                        html.Append("<td>" & Net.WebUtility.HtmlEncode(reader(i).ToString) & "</td>")
                    End If
                Next
                html.Append("</tr>")
            End While
            html.Append("</table></body></html>")
            ' The window opens only after every row is read. On an error, the log entry gets the
            ' "Operation Failed" caption and no partial report is shown.
            showHtmlReport(title, html.ToString)
        Catch ex As Exception
            Dim lf As New LogFile
            lf.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
    End Sub

    ''' <summary>
    ''' GST returns and account overviews shown in the report window. exportFile also writes the
    ''' return's file (GSTR-2 to Excel); isGSTR1 marks the GSTR-1 export.
    ''' </summary>
    Private Sub cmdRatioAnalsis_Click(reportName As String, exportFile As Boolean, isGSTR1 As Boolean)
        If fname = "" OrElse Not LicenseVerified Then Exit Sub
        Select Case reportName
            ' Cases are matched against the menu items' current Text, so reportName must equal
            ' that text exactly.
            Case GSTR2ToolStripMenuItem.Text
                Dim gst As New AppGSTPortal
                showHtmlReport(reportName, gst.fetchAccountTax(exportFile, False))
            Case ChartOfAccountsToolStripMenuItem.Text
                ' Lists every account by group with a missing opening balance shown as 0. The date
                ' range appears only in the header.
                showQueryReport(reportName, "SELECT a_type, aname, ifnull(op_bal,0) FROM account_detail ORDER BY a_type, aname;", "Group", "Account", "Opening Balance")
            Case RatioAnalysisToolStripMenuItem.Text
                ' Each voucher adds its amount to the Debit column of its debit account's group
                ' and the Credit column of its credit account's group. For example, 100 from Cash
                ' to Sales adds 100 to each of their groups.
                showQueryReport(reportName, "SELECT a.a_type, SUM(CASE WHEN v.debit=a.aname THEN v.amount ELSE 0 END), SUM(CASE WHEN v.credit=a.aname THEN v.amount ELSE 0 END) FROM account_detail a JOIN vouchers_all v ON (v.debit=a.aname OR v.credit=a.aname) WHERE v.date BETWEEN @from AND @to GROUP BY a.a_type ORDER BY a.a_type;", "Group", "Debit", "Credit")
        End Select
    End Sub

    Private Sub cmdBestCustomers_Click(customers As Boolean)
        If customers Then
            ' Customers are the debit accounts of sales vouchers, ranked by total amount. Only the
            ' top five within the dates are shown. Suppliers are handled the same way on the
            ' credit side of purchases.
            showQueryReport(BestCustomersToolStripMenuItem.Text, "SELECT debit, COUNT(*), SUM(amount) FROM vouchers WHERE v_type='" & _v_type_sales & "' AND date BETWEEN @from AND @to GROUP BY debit ORDER BY SUM(amount) DESC LIMIT 5;", "Customer", "Invoices", "Amount")
        Else
            showQueryReport(TopSuppliersToolStripMenuItem.Text, "SELECT credit, COUNT(*), SUM(amount) FROM vouchers WHERE v_type='" & _v_type_purchase & "' AND date BETWEEN @from AND @to GROUP BY credit ORDER BY SUM(amount) DESC LIMIT 5;", "Supplier", "Invoices", "Amount")
        End If
    End Sub

    Private Sub cmdMonthlyBreakdown_Click(sender As Object, e As EventArgs)
        ' Vouchers are grouped by the first seven characters of the stored date and by type,
        ' sorted by those two columns.
        showQueryReport(MonthlyBreakdownToolStripMenuItem.Text, "SELECT substr(date,1,7), v_type, COUNT(*), SUM(amount) FROM vouchers WHERE date BETWEEN @from AND @to GROUP BY substr(date,1,7), v_type ORDER BY 1, 2;", "Month", "Voucher Type", "Vouchers", "Amount")
    End Sub

    Private Sub cmdCashFlowStatement_Click(sender As Object, e As EventArgs)
        ' This covers only accounts in the cash and bank groups. For example, a 500 voucher
        ' debiting a bank account counts as 500 inflow for that month and account.
        showQueryReport(CashFlowStatementToolStripMenuItem.Text, "SELECT substr(v.date,1,7), a.aname, SUM(CASE WHEN v.debit=a.aname THEN v.amount ELSE 0 END), SUM(CASE WHEN v.credit=a.aname THEN v.amount ELSE 0 END) FROM account_detail a JOIN vouchers v ON (v.debit=a.aname OR v.credit=a.aname) WHERE a.a_type IN ('" & _group_cash & "','" & _group_bank & "') AND v.date BETWEEN @from AND @to GROUP BY 1, 2 ORDER BY 1, 2;", "Month", "Account", "Inflow", "Outflow")
    End Sub

    Private Sub cmdVatGCCReport_Click()
        ' Tax rows are joined to their vouchers. COUNT DISTINCT counts each voucher once per type
        ' and scheme.
        showQueryReport(VATReturnForGCCToolStripMenuItem.Text, "SELECT v.v_type, t.scheme_name, COUNT(DISTINCT v.v_id), SUM(v.amount), SUM(t.amount) FROM voucher_tax t JOIN vouchers v ON v.v_id=t.voucher_id WHERE v.date BETWEEN @from AND @to GROUP BY v.v_type, t.scheme_name ORDER BY 1, 2;", "Voucher Type", "VAT", "Vouchers", "Amount", "VAT Amount")
    End Sub

    ''' <summary>
    ''' Opens the item's details report (its ledger) for the double-clicked row.
    ''' </summary>
    Private Sub dgInventoryItems_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgInventoryItems.CellDoubleClick
        ' Header clicks (row -1) and out-of-range rows are ignored.
        If e.RowIndex < 0 OrElse e.RowIndex >= dgInventoryItems.Rows.Count Then Exit Sub
        ' The first cell holds the item name. It is trimmed and passed with the flags cleared, so
        ' the details open for that single inventory item.
        frmInventoryDetails.givenItemName = Trim(CStr(dgInventoryItems.Rows(e.RowIndex).Cells(0).Value))
        frmInventoryDetails.isServiceReport = False
        frmInventoryDetails.showAllItems = False
        frmInventoryDetails.isInvTrackingReport = False
        navigateToForms(4, Me)
    End Sub

End Class
