Partial Class frmNewMainMenu
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNewMainMenu))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        resources.ApplyResources(Me.toolbarReceiptFromCustomer, "toolbarReceiptFromCustomer")
        Me.toolbarReceiptFromCustomer.Name = "toolbarReceiptFromCustomer"
        Me.toolbarCreateReceiptFromCustomer.Name = "toolbarCreateReceiptFromCustomer"
        resources.ApplyResources(Me.toolbarCreateReceiptFromCustomer, "toolbarCreateReceiptFromCustomer")
        Me.toolbarViewReceiptFromCustomer.Name = "toolbarViewReceiptFromCustomer"
        resources.ApplyResources(Me.toolbarViewReceiptFromCustomer, "toolbarViewReceiptFromCustomer")
        Me.toolbarJournal.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.toolbarJournal.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolbarCreateJournal, Me.toolbarViewJournal})
        resources.ApplyResources(Me.toolbarJournal, "toolbarJournal")
        Me.toolbarJournal.Name = "toolbarJournal"
        Me.toolbarCreateJournal.Name = "toolbarCreateJournal"
        resources.ApplyResources(Me.toolbarCreateJournal, "toolbarCreateJournal")
        Me.toolbarViewJournal.Name = "toolbarViewJournal"
        resources.ApplyResources(Me.toolbarViewJournal, "toolbarViewJournal")
        Me.toolbarSales.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.toolbarSales.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolbarCreateInvoice, Me.toolbarViewInvoice})
        resources.ApplyResources(Me.toolbarSales, "toolbarSales")
        Me.toolbarSales.Name = "toolbarSales"
        Me.toolbarCreateInvoice.Name = "toolbarCreateInvoice"
        resources.ApplyResources(Me.toolbarCreateInvoice, "toolbarCreateInvoice")
        Me.toolbarViewInvoice.Name = "toolbarViewInvoice"
        resources.ApplyResources(Me.toolbarViewInvoice, "toolbarViewInvoice")
        Me.toolbarPurchase.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.toolbarPurchase.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolbarCreatePurchase, Me.toolbarViewPurchase})
        resources.ApplyResources(Me.toolbarPurchase, "toolbarPurchase")
        Me.toolbarPurchase.Name = "toolbarPurchase"
        Me.toolbarCreatePurchase.Name = "toolbarCreatePurchase"
        resources.ApplyResources(Me.toolbarCreatePurchase, "toolbarCreatePurchase")
        Me.toolbarViewPurchase.Name = "toolbarViewPurchase"
        resources.ApplyResources(Me.toolbarViewPurchase, "toolbarViewPurchase")
        Me.toolbarPurchaseOrder.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.toolbarPurchaseOrder.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolbarCreatePurchaseOrder, Me.toolbarViewPurchaseOrder})
        resources.ApplyResources(Me.toolbarPurchaseOrder, "toolbarPurchaseOrder")
        Me.toolbarPurchaseOrder.Name = "toolbarPurchaseOrder"
        Me.toolbarCreatePurchaseOrder.Name = "toolbarCreatePurchaseOrder"
        resources.ApplyResources(Me.toolbarCreatePurchaseOrder, "toolbarCreatePurchaseOrder")
        Me.toolbarViewPurchaseOrder.Name = "toolbarViewPurchaseOrder"
        resources.ApplyResources(Me.toolbarViewPurchaseOrder, "toolbarViewPurchaseOrder")
        Me.toolbarEstimate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.toolbarEstimate.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolbarCreateEstimate, Me.toolbarViewEstimate})
        resources.ApplyResources(Me.toolbarEstimate, "toolbarEstimate")
        Me.toolbarEstimate.Name = "toolbarEstimate"
        Me.toolbarCreateEstimate.Name = "toolbarCreateEstimate"
        resources.ApplyResources(Me.toolbarCreateEstimate, "toolbarCreateEstimate")
        Me.toolbarViewEstimate.Name = "toolbarViewEstimate"
        resources.ApplyResources(Me.toolbarViewEstimate, "toolbarViewEstimate")
        Me.toolbarMfgJournal.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.toolbarMfgJournal.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolbarCreateMfgJournal, Me.toolbarViewMfgJournal})
        resources.ApplyResources(Me.toolbarMfgJournal, "toolbarMfgJournal")
        Me.toolbarMfgJournal.Name = "toolbarMfgJournal"
        Me.toolbarCreateMfgJournal.Name = "toolbarCreateMfgJournal"
        resources.ApplyResources(Me.toolbarCreateMfgJournal, "toolbarCreateMfgJournal")
        Me.toolbarViewMfgJournal.Name = "toolbarViewMfgJournal"
        resources.ApplyResources(Me.toolbarViewMfgJournal, "toolbarViewMfgJournal")
        Me.toolbarSR.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.toolbarSR.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolbarCreateSR, Me.toolbarViewSR})
        resources.ApplyResources(Me.toolbarSR, "toolbarSR")
        Me.toolbarSR.Name = "toolbarSR"
        Me.toolbarCreateSR.Name = "toolbarCreateSR"
        resources.ApplyResources(Me.toolbarCreateSR, "toolbarCreateSR")
        Me.toolbarViewSR.Name = "toolbarViewSR"
        resources.ApplyResources(Me.toolbarViewSR, "toolbarViewSR")
        Me.toolbarPR.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.toolbarPR.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolbarCreatePR, Me.toolbarViewPR})
        resources.ApplyResources(Me.toolbarPR, "toolbarPR")
        Me.toolbarPR.Name = "toolbarPR"
        Me.toolbarCreatePR.Name = "toolbarCreatePR"
        resources.ApplyResources(Me.toolbarCreatePR, "toolbarCreatePR")
        Me.toolbarViewPR.Name = "toolbarViewPR"
        resources.ApplyResources(Me.toolbarViewPR, "toolbarViewPR")
        Me.ToolStripSeparator3.ForeColor = System.Drawing.Color.Black
        Me.ToolStripSeparator3.Margin = New System.Windows.Forms.Padding(1)
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        resources.ApplyResources(Me.toolbarViewAllTransactions, "toolbarViewAllTransactions")
        Me.toolbarViewAllTransactions.ForeColor = System.Drawing.Color.Black
        Me.toolbarViewAllTransactions.Name = "toolbarViewAllTransactions"
        Me.toolbarViewAllTransactions.Padding = New System.Windows.Forms.Padding(4)
        resources.ApplyResources(Me.ToolStripLabel17, "ToolStripLabel17")
        Me.ToolStripLabel17.ForeColor = System.Drawing.Color.Black
        Me.ToolStripLabel17.Name = "ToolStripLabel17"
        Me.ToolStripLabel17.Padding = New System.Windows.Forms.Padding(4)
        Me.ToolStripITemStockLevelEnquiry.Name = "ToolStripITemStockLevelEnquiry"
        resources.ApplyResources(Me.ToolStripITemStockLevelEnquiry, "ToolStripITemStockLevelEnquiry")
        Me.ToolStripSeparator4.Margin = New System.Windows.Forms.Padding(1)
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        Me.panelMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.panelMenu.Controls.Add(Me.dgMenu)
        resources.ApplyResources(Me.panelMenu, "panelMenu")
        Me.panelMenu.Name = "panelMenu"
        '
        'dgMenu
        '
        Me.dgMenu.AllowUserToAddRows = False
        Me.dgMenu.AllowUserToDeleteRows = False
        Me.dgMenu.AllowUserToResizeColumns = False
        Me.dgMenu.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(207, Byte), Integer))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        Me.dgMenu.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.dgMenu, "dgMenu")
        Me.dgMenu.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.dgMenu.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgMenu.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgMenu.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgMenu.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgMenu.ColumnHeadersVisible = False
        Me.dgMenu.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.image, Me.col1, Me.displayMenuKey})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(207, Byte), Integer))
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgMenu.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgMenu.GridColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.dgMenu.MultiSelect = False
        Me.dgMenu.Name = "dgMenu"
        Me.dgMenu.ReadOnly = True
        Me.dgMenu.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgMenu.RowHeadersVisible = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(207, Byte), Integer))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        Me.dgMenu.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgMenu.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'image
        '
        Me.image.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.image.FillWeight = 10.0!
        resources.ApplyResources(Me.image, "image")
        Me.image.Name = "image"
        Me.image.ReadOnly = True
        '
        'col1
        '
        Me.col1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.col1, "col1")
        Me.col1.Name = "col1"
        Me.col1.ReadOnly = True
        '
        'displayMenuKey
        '
        resources.ApplyResources(Me.displayMenuKey, "displayMenuKey")
        Me.displayMenuKey.Name = "displayMenuKey"
        Me.displayMenuKey.ReadOnly = True
        '
        'mainMenu
        '
        Me.mainMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.mainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CtrlQExitToolStripMenuItem, Me.BusinessToolStripMenuItem, Me.ReportsToolStripMenuItem, Me.GeneralSettingsToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.CalcToolStripMenuItem, Me.SearchToolStripMenuItem, Me.AddonsToolStripMenuItem, Me.HelpToolStripMenuItem})
        resources.ApplyResources(Me.mainMenu, "mainMenu")
        Me.mainMenu.Name = "mainMenu"
        Me.mainMenu.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.mainMenu.ShowItemToolTips = True
        '
        'CtrlQExitToolStripMenuItem
        '
        resources.ApplyResources(Me.CtrlQExitToolStripMenuItem, "CtrlQExitToolStripMenuItem")
        Me.CtrlQExitToolStripMenuItem.Name = "CtrlQExitToolStripMenuItem"
        '
        'BusinessToolStripMenuItem
        '
        Me.BusinessToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.split1, Me.OpenToolStripMenuItem, Me.OpenLastCompanyToolStripMenuItem, Me.split2, Me.OpenCompanyFromDropboxToolStripMenuItem, Me.split3, Me.BackupCompanyOnEmailToolStripMenuItem, Me.CreateDuplicateToolStripMenuItem, Me.SplitCompanyDataToolStripMenuItem, Me.AdvanceToolStripMenuItem1, Me.BookKeeperWebToolStripMenuItem, Me.ToolStripMenuItem1, Me.CloseToolStripMenuItem, Me.AllowUserToEditSubscriptionEmailIdToolStripMenuItem})
        resources.ApplyResources(Me.BusinessToolStripMenuItem, "BusinessToolStripMenuItem")
        Me.BusinessToolStripMenuItem.ForeColor = System.Drawing.Color.Green
        Me.BusinessToolStripMenuItem.Name = "BusinessToolStripMenuItem"
        '
        'NewToolStripMenuItem
        '
        resources.ApplyResources(Me.NewToolStripMenuItem, "NewToolStripMenuItem")
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        '
        'split1
        '
        Me.split1.Name = "split1"
        resources.ApplyResources(Me.split1, "split1")
        '
        'OpenToolStripMenuItem
        '
        resources.ApplyResources(Me.OpenToolStripMenuItem, "OpenToolStripMenuItem")
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        '
        'OpenLastCompanyToolStripMenuItem
        '
        resources.ApplyResources(Me.OpenLastCompanyToolStripMenuItem, "OpenLastCompanyToolStripMenuItem")
        Me.OpenLastCompanyToolStripMenuItem.Name = "OpenLastCompanyToolStripMenuItem"
        '
        'split2
        '
        Me.split2.Name = "split2"
        resources.ApplyResources(Me.split2, "split2")
        '
        'OpenCompanyFromDropboxToolStripMenuItem
        '
        resources.ApplyResources(Me.OpenCompanyFromDropboxToolStripMenuItem, "OpenCompanyFromDropboxToolStripMenuItem")
        Me.OpenCompanyFromDropboxToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.OpenCompanyFromDropboxToolStripMenuItem.Name = "OpenCompanyFromDropboxToolStripMenuItem"
        '
        'split3
        '
        Me.split3.Name = "split3"
        resources.ApplyResources(Me.split3, "split3")
        '
        'BackupCompanyOnEmailToolStripMenuItem
        '
        resources.ApplyResources(Me.BackupCompanyOnEmailToolStripMenuItem, "BackupCompanyOnEmailToolStripMenuItem")
        Me.BackupCompanyOnEmailToolStripMenuItem.Name = "BackupCompanyOnEmailToolStripMenuItem"
        '
        'CreateDuplicateToolStripMenuItem
        '
        resources.ApplyResources(Me.CreateDuplicateToolStripMenuItem, "CreateDuplicateToolStripMenuItem")
        Me.CreateDuplicateToolStripMenuItem.Name = "CreateDuplicateToolStripMenuItem"
        '
        'SplitCompanyDataToolStripMenuItem
        '
        resources.ApplyResources(Me.SplitCompanyDataToolStripMenuItem, "SplitCompanyDataToolStripMenuItem")
        Me.SplitCompanyDataToolStripMenuItem.Name = "SplitCompanyDataToolStripMenuItem"
        '
        'AdvanceToolStripMenuItem1
        '
        Me.AdvanceToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FixDbFileToolStripMenuItem, Me.VerifyAccountsToolStripMenuItem, Me.VerifyTransactionsToolStripMenuItem, Me.LoadLanguageToolStripMenuItem, Me.GetUnrelatedTransactionsToolStripMenuItem})
        resources.ApplyResources(Me.AdvanceToolStripMenuItem1, "AdvanceToolStripMenuItem1")
        Me.AdvanceToolStripMenuItem1.Name = "AdvanceToolStripMenuItem1"
        '
        'FixDbFileToolStripMenuItem
        '
        Me.FixDbFileToolStripMenuItem.Name = "FixDbFileToolStripMenuItem"
        resources.ApplyResources(Me.FixDbFileToolStripMenuItem, "FixDbFileToolStripMenuItem")
        '
        'VerifyAccountsToolStripMenuItem
        '
        Me.VerifyAccountsToolStripMenuItem.Name = "VerifyAccountsToolStripMenuItem"
        resources.ApplyResources(Me.VerifyAccountsToolStripMenuItem, "VerifyAccountsToolStripMenuItem")
        '
        'VerifyTransactionsToolStripMenuItem
        '
        Me.VerifyTransactionsToolStripMenuItem.Name = "VerifyTransactionsToolStripMenuItem"
        resources.ApplyResources(Me.VerifyTransactionsToolStripMenuItem, "VerifyTransactionsToolStripMenuItem")
        '
        'LoadLanguageToolStripMenuItem
        '
        Me.LoadLanguageToolStripMenuItem.Name = "LoadLanguageToolStripMenuItem"
        resources.ApplyResources(Me.LoadLanguageToolStripMenuItem, "LoadLanguageToolStripMenuItem")
        '
        'GetUnrelatedTransactionsToolStripMenuItem
        '
        Me.GetUnrelatedTransactionsToolStripMenuItem.Name = "GetUnrelatedTransactionsToolStripMenuItem"
        resources.ApplyResources(Me.GetUnrelatedTransactionsToolStripMenuItem, "GetUnrelatedTransactionsToolStripMenuItem")
        '
        'BookKeeperWebToolStripMenuItem
        '
        Me.BookKeeperWebToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FetchCompanyFromBKWebToolStripMenuItem, Me.SyncfrequencyToolStripMenuItem})
        resources.ApplyResources(Me.BookKeeperWebToolStripMenuItem, "BookKeeperWebToolStripMenuItem")
        Me.BookKeeperWebToolStripMenuItem.Name = "BookKeeperWebToolStripMenuItem"
        '
        'FetchCompanyFromBKWebToolStripMenuItem
        '
        Me.FetchCompanyFromBKWebToolStripMenuItem.Name = "FetchCompanyFromBKWebToolStripMenuItem"
        resources.ApplyResources(Me.FetchCompanyFromBKWebToolStripMenuItem, "FetchCompanyFromBKWebToolStripMenuItem")
        '
        'SyncfrequencyToolStripMenuItem
        '
        Me.SyncfrequencyToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripComboBoxSyncFrequency})
        Me.SyncfrequencyToolStripMenuItem.Name = "SyncfrequencyToolStripMenuItem"
        resources.ApplyResources(Me.SyncfrequencyToolStripMenuItem, "SyncfrequencyToolStripMenuItem")
        '
        'ToolStripComboBoxSyncFrequency
        '
        Me.ToolStripComboBoxSyncFrequency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ToolStripComboBoxSyncFrequency.Items.AddRange(New Object() {resources.GetString("ToolStripComboBoxSyncFrequency.Items"), resources.GetString("ToolStripComboBoxSyncFrequency.Items1")})
        Me.ToolStripComboBoxSyncFrequency.Name = "ToolStripComboBoxSyncFrequency"
        resources.ApplyResources(Me.ToolStripComboBoxSyncFrequency, "ToolStripComboBoxSyncFrequency")
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'CloseToolStripMenuItem
        '
        resources.ApplyResources(Me.CloseToolStripMenuItem, "CloseToolStripMenuItem")
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        '
        'AllowUserToEditSubscriptionEmailIdToolStripMenuItem
        '
        resources.ApplyResources(Me.AllowUserToEditSubscriptionEmailIdToolStripMenuItem, "AllowUserToEditSubscriptionEmailIdToolStripMenuItem")
        Me.AllowUserToEditSubscriptionEmailIdToolStripMenuItem.Name = "AllowUserToEditSubscriptionEmailIdToolStripMenuItem"
        '
        'ReportsToolStripMenuItem
        '
        Me.ReportsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AccountGroupBalancesToolStripMenuItem, Me.AgedPayableToolStripMenuItem, Me.AgedReceivableToolStripMenuItem, Me.BalanceSheetToolStripMenuItem, Me.BestCustomersToolStripMenuItem, Me.CashFlowStatementToolStripMenuItem, Me.CustomersSuppliersListToolStripMenuItem, Me.DayBookToolStripMenuItem, Me.InterestCalculationReportToolStripMenuItem, Me.InterestCalculationTransactionWiseReportToolStripMenuItem, Me.LedgerToolStripMenuItem, Me.MonthlyBreakdownToolStripMenuItem, Me.BillsPayableToolStripMenuItem, Me.BillsReceivableToolStripMenuItem, Me.PostDatedVouchersToolStripMenuItem, Me.TradingPLToolStripMenuItem, Me.PurchaseRegisterToolStripMenuItem, Me.RatioAnalysisToolStripMenuItem, Me.ItemReportsToolStripMenuItem, Me.SalesRegisterToolStripMenuItem, Me.TopSuppliersToolStripMenuItem, Me.TrialBalanceToolStripMenuItem, Me.UserTransactionsListToolStripMenuItem, Me.GSTToolStripMenuItem, Me.TAXREPORTSToolStripMenuItem, Me.ChartOfAccountsToolStripMenuItem, Me.PayrollReportsToolStripMenuItem})
        resources.ApplyResources(Me.ReportsToolStripMenuItem, "ReportsToolStripMenuItem")
        Me.ReportsToolStripMenuItem.Name = "ReportsToolStripMenuItem"
        '
        'AccountGroupBalancesToolStripMenuItem
        '
        Me.AccountGroupBalancesToolStripMenuItem.Name = "AccountGroupBalancesToolStripMenuItem"
        resources.ApplyResources(Me.AccountGroupBalancesToolStripMenuItem, "AccountGroupBalancesToolStripMenuItem")
        '
        'AgedPayableToolStripMenuItem
        '
        Me.AgedPayableToolStripMenuItem.Name = "AgedPayableToolStripMenuItem"
        resources.ApplyResources(Me.AgedPayableToolStripMenuItem, "AgedPayableToolStripMenuItem")
        '
        'AgedReceivableToolStripMenuItem
        '
        Me.AgedReceivableToolStripMenuItem.Name = "AgedReceivableToolStripMenuItem"
        resources.ApplyResources(Me.AgedReceivableToolStripMenuItem, "AgedReceivableToolStripMenuItem")
        '
        'BalanceSheetToolStripMenuItem
        '
        Me.BalanceSheetToolStripMenuItem.Name = "BalanceSheetToolStripMenuItem"
        resources.ApplyResources(Me.BalanceSheetToolStripMenuItem, "BalanceSheetToolStripMenuItem")
        '
        'BestCustomersToolStripMenuItem
        '
        Me.BestCustomersToolStripMenuItem.Name = "BestCustomersToolStripMenuItem"
        resources.ApplyResources(Me.BestCustomersToolStripMenuItem, "BestCustomersToolStripMenuItem")
        '
        'CashFlowStatementToolStripMenuItem
        '
        Me.CashFlowStatementToolStripMenuItem.Name = "CashFlowStatementToolStripMenuItem"
        resources.ApplyResources(Me.CashFlowStatementToolStripMenuItem, "CashFlowStatementToolStripMenuItem")
        '
        'CustomersSuppliersListToolStripMenuItem
        '
        Me.CustomersSuppliersListToolStripMenuItem.Name = "CustomersSuppliersListToolStripMenuItem"
        resources.ApplyResources(Me.CustomersSuppliersListToolStripMenuItem, "CustomersSuppliersListToolStripMenuItem")
        '
        'DayBookToolStripMenuItem
        '
        Me.DayBookToolStripMenuItem.Name = "DayBookToolStripMenuItem"
        resources.ApplyResources(Me.DayBookToolStripMenuItem, "DayBookToolStripMenuItem")
        '
        'InterestCalculationReportToolStripMenuItem
        '
        Me.InterestCalculationReportToolStripMenuItem.Name = "InterestCalculationReportToolStripMenuItem"
        resources.ApplyResources(Me.InterestCalculationReportToolStripMenuItem, "InterestCalculationReportToolStripMenuItem")
        '
        'InterestCalculationTransactionWiseReportToolStripMenuItem
        '
        Me.InterestCalculationTransactionWiseReportToolStripMenuItem.Name = "InterestCalculationTransactionWiseReportToolStripMenuItem"
        resources.ApplyResources(Me.InterestCalculationTransactionWiseReportToolStripMenuItem, "InterestCalculationTransactionWiseReportToolStripMenuItem")
        '
        'LedgerToolStripMenuItem
        '
        Me.LedgerToolStripMenuItem.Name = "LedgerToolStripMenuItem"
        resources.ApplyResources(Me.LedgerToolStripMenuItem, "LedgerToolStripMenuItem")
        '
        'MonthlyBreakdownToolStripMenuItem
        '
        Me.MonthlyBreakdownToolStripMenuItem.Name = "MonthlyBreakdownToolStripMenuItem"
        resources.ApplyResources(Me.MonthlyBreakdownToolStripMenuItem, "MonthlyBreakdownToolStripMenuItem")
        '
        'BillsPayableToolStripMenuItem
        '
        Me.BillsPayableToolStripMenuItem.Name = "BillsPayableToolStripMenuItem"
        resources.ApplyResources(Me.BillsPayableToolStripMenuItem, "BillsPayableToolStripMenuItem")
        '
        'BillsReceivableToolStripMenuItem
        '
        Me.BillsReceivableToolStripMenuItem.Name = "BillsReceivableToolStripMenuItem"
        resources.ApplyResources(Me.BillsReceivableToolStripMenuItem, "BillsReceivableToolStripMenuItem")
        '
        'PostDatedVouchersToolStripMenuItem
        '
        Me.PostDatedVouchersToolStripMenuItem.Name = "PostDatedVouchersToolStripMenuItem"
        resources.ApplyResources(Me.PostDatedVouchersToolStripMenuItem, "PostDatedVouchersToolStripMenuItem")
        '
        'TradingPLToolStripMenuItem
        '
        Me.TradingPLToolStripMenuItem.Name = "TradingPLToolStripMenuItem"
        resources.ApplyResources(Me.TradingPLToolStripMenuItem, "TradingPLToolStripMenuItem")
        '
        'PurchaseRegisterToolStripMenuItem
        '
        Me.PurchaseRegisterToolStripMenuItem.Name = "PurchaseRegisterToolStripMenuItem"
        resources.ApplyResources(Me.PurchaseRegisterToolStripMenuItem, "PurchaseRegisterToolStripMenuItem")
        '
        'RatioAnalysisToolStripMenuItem
        '
        Me.RatioAnalysisToolStripMenuItem.Name = "RatioAnalysisToolStripMenuItem"
        resources.ApplyResources(Me.RatioAnalysisToolStripMenuItem, "RatioAnalysisToolStripMenuItem")
        '
        'ItemReportsToolStripMenuItem
        '
        Me.ItemReportsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InventoryItemDetailsToolStripMenuItem, Me.InventoryItemDetailsAllItemsToolStripMenuItem, Me.InventorySummaryToolStripMenuItem, Me.ServiceDetailsToolStripMenuItem, Me.ServiceDetailsAllServicesToolStripMenuItem, Me.ItemTrackingReportToolStripMenuItem})
        Me.ItemReportsToolStripMenuItem.Name = "ItemReportsToolStripMenuItem"
        resources.ApplyResources(Me.ItemReportsToolStripMenuItem, "ItemReportsToolStripMenuItem")
        '
        'InventoryItemDetailsToolStripMenuItem
        '
        Me.InventoryItemDetailsToolStripMenuItem.Name = "InventoryItemDetailsToolStripMenuItem"
        resources.ApplyResources(Me.InventoryItemDetailsToolStripMenuItem, "InventoryItemDetailsToolStripMenuItem")
        '
        'InventoryItemDetailsAllItemsToolStripMenuItem
        '
        Me.InventoryItemDetailsAllItemsToolStripMenuItem.Name = "InventoryItemDetailsAllItemsToolStripMenuItem"
        resources.ApplyResources(Me.InventoryItemDetailsAllItemsToolStripMenuItem, "InventoryItemDetailsAllItemsToolStripMenuItem")
        '
        'InventorySummaryToolStripMenuItem
        '
        Me.InventorySummaryToolStripMenuItem.Name = "InventorySummaryToolStripMenuItem"
        resources.ApplyResources(Me.InventorySummaryToolStripMenuItem, "InventorySummaryToolStripMenuItem")
        '
        'ServiceDetailsToolStripMenuItem
        '
        Me.ServiceDetailsToolStripMenuItem.Name = "ServiceDetailsToolStripMenuItem"
        resources.ApplyResources(Me.ServiceDetailsToolStripMenuItem, "ServiceDetailsToolStripMenuItem")
        '
        'ServiceDetailsAllServicesToolStripMenuItem
        '
        Me.ServiceDetailsAllServicesToolStripMenuItem.Name = "ServiceDetailsAllServicesToolStripMenuItem"
        resources.ApplyResources(Me.ServiceDetailsAllServicesToolStripMenuItem, "ServiceDetailsAllServicesToolStripMenuItem")
        '
        'ItemTrackingReportToolStripMenuItem
        '
        Me.ItemTrackingReportToolStripMenuItem.Name = "ItemTrackingReportToolStripMenuItem"
        resources.ApplyResources(Me.ItemTrackingReportToolStripMenuItem, "ItemTrackingReportToolStripMenuItem")
        '
        'SalesRegisterToolStripMenuItem
        '
        Me.SalesRegisterToolStripMenuItem.Name = "SalesRegisterToolStripMenuItem"
        resources.ApplyResources(Me.SalesRegisterToolStripMenuItem, "SalesRegisterToolStripMenuItem")
        '
        'TopSuppliersToolStripMenuItem
        '
        Me.TopSuppliersToolStripMenuItem.Name = "TopSuppliersToolStripMenuItem"
        resources.ApplyResources(Me.TopSuppliersToolStripMenuItem, "TopSuppliersToolStripMenuItem")
        '
        'TrialBalanceToolStripMenuItem
        '
        Me.TrialBalanceToolStripMenuItem.Name = "TrialBalanceToolStripMenuItem"
        resources.ApplyResources(Me.TrialBalanceToolStripMenuItem, "TrialBalanceToolStripMenuItem")
        '
        'UserTransactionsListToolStripMenuItem
        '
        Me.UserTransactionsListToolStripMenuItem.Name = "UserTransactionsListToolStripMenuItem"
        resources.ApplyResources(Me.UserTransactionsListToolStripMenuItem, "UserTransactionsListToolStripMenuItem")
        '
        'GSTToolStripMenuItem
        '
        Me.GSTToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GSTR1ToolStripMenuItem, Me.GSTR3BToolStripMenuItem, Me.GSTR2ToolStripMenuItem, Me.GSTR4ToolStripMenuItem, Me.GSTR9ToolStripMenuItem})
        Me.GSTToolStripMenuItem.Name = "GSTToolStripMenuItem"
        resources.ApplyResources(Me.GSTToolStripMenuItem, "GSTToolStripMenuItem")
        '
        'GSTR1ToolStripMenuItem
        '
        Me.GSTR1ToolStripMenuItem.Name = "GSTR1ToolStripMenuItem"
        resources.ApplyResources(Me.GSTR1ToolStripMenuItem, "GSTR1ToolStripMenuItem")
        '
        'GSTR3BToolStripMenuItem
        '
        Me.GSTR3BToolStripMenuItem.Name = "GSTR3BToolStripMenuItem"
        resources.ApplyResources(Me.GSTR3BToolStripMenuItem, "GSTR3BToolStripMenuItem")
        '
        'GSTR2ToolStripMenuItem
        '
        Me.GSTR2ToolStripMenuItem.Name = "GSTR2ToolStripMenuItem"
        resources.ApplyResources(Me.GSTR2ToolStripMenuItem, "GSTR2ToolStripMenuItem")
        '
        'GSTR4ToolStripMenuItem
        '
        Me.GSTR4ToolStripMenuItem.Name = "GSTR4ToolStripMenuItem"
        resources.ApplyResources(Me.GSTR4ToolStripMenuItem, "GSTR4ToolStripMenuItem")
        '
        'GSTR9ToolStripMenuItem
        '
        Me.GSTR9ToolStripMenuItem.Name = "GSTR9ToolStripMenuItem"
        resources.ApplyResources(Me.GSTR9ToolStripMenuItem, "GSTR9ToolStripMenuItem")
        '
        'TAXREPORTSToolStripMenuItem
        '
        Me.TAXREPORTSToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TaxComputationReportToolStripMenuItem, Me.TaxComputationDetailedToolStripMenuItem, Me.VATReturnForGCCToolStripMenuItem})
        Me.TAXREPORTSToolStripMenuItem.Name = "TAXREPORTSToolStripMenuItem"
        resources.ApplyResources(Me.TAXREPORTSToolStripMenuItem, "TAXREPORTSToolStripMenuItem")
        '
        'TaxComputationReportToolStripMenuItem
        '
        Me.TaxComputationReportToolStripMenuItem.Name = "TaxComputationReportToolStripMenuItem"
        resources.ApplyResources(Me.TaxComputationReportToolStripMenuItem, "TaxComputationReportToolStripMenuItem")
        '
        'TaxComputationDetailedToolStripMenuItem
        '
        Me.TaxComputationDetailedToolStripMenuItem.Name = "TaxComputationDetailedToolStripMenuItem"
        resources.ApplyResources(Me.TaxComputationDetailedToolStripMenuItem, "TaxComputationDetailedToolStripMenuItem")
        '
        'VATReturnForGCCToolStripMenuItem
        '
        Me.VATReturnForGCCToolStripMenuItem.Name = "VATReturnForGCCToolStripMenuItem"
        resources.ApplyResources(Me.VATReturnForGCCToolStripMenuItem, "VATReturnForGCCToolStripMenuItem")
        '
        'ChartOfAccountsToolStripMenuItem
        '
        Me.ChartOfAccountsToolStripMenuItem.Name = "ChartOfAccountsToolStripMenuItem"
        resources.ApplyResources(Me.ChartOfAccountsToolStripMenuItem, "ChartOfAccountsToolStripMenuItem")
        '
        'PayrollReportsToolStripMenuItem
        '
        Me.PayrollReportsToolStripMenuItem.Name = "PayrollReportsToolStripMenuItem"
        resources.ApplyResources(Me.PayrollReportsToolStripMenuItem, "PayrollReportsToolStripMenuItem")
        '
        'GeneralSettingsToolStripMenuItem
        '
        Me.GeneralSettingsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GeneralSettingsToolStripMenuItem1, Me.ToolStripMenuItem4, Me.CompanySettingsToolStripMenuItem, Me.ToolStripMenuItem10, Me.UserManagementToolStripMenuItem, Me.ToolStripMenuItem18, Me.TemplateSettingsToolStripMenuItem, Me.ToolStripMenuItem7, Me.TransactionsSettingsToolStripMenuItem, Me.ToolStripMenuItem11, Me.SyncAcrossDevicesToolStripMenuItem, Me.ToolStripSeparator21, Me.WindowsSpecificSettingsToolStripMenuItem, Me.ToolStripSeparator20, Me.OnlineInvoicePaymentToolStripMenuItem, Me.ToolStripMenuItem8, Me.MessageSettingsToolStripMenuItem, Me.ToolStripMenuItem3, Me.EmailSettingsToolStripMenuItem, Me.ToolStripMenuItem14, Me.LogFileToolStripMenuItem, Me.ToolStripMenuItem9, Me.SubscriptionLoginToolStripMenuItem, Me.InvoiceSettingsToolStripMenuItem, Me.EstimatePurchaseOrderSettingsToolStripMenuItem, Me.MiscToolStripMenuItem})
        resources.ApplyResources(Me.GeneralSettingsToolStripMenuItem, "GeneralSettingsToolStripMenuItem")
        Me.GeneralSettingsToolStripMenuItem.Name = "GeneralSettingsToolStripMenuItem"
        '
        'GeneralSettingsToolStripMenuItem1
        '
        Me.GeneralSettingsToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FinancialYearToolStripMenuItem, Me.DateFormatToolStripMenuItem, Me.ToolStripMenuItem30, Me.DecimalPlaceToolStripMenuItem, Me.DecimalPlaceQuantityToolStripMenuItem, Me.ToolStripMenuItem16, Me.CurrencyFormatToolStripMenuItem, Me.CurrencySymbolToolStripMenuItem, Me.ToolStripMenuItem32, Me.CountryToolStripMenuItem, Me.ToolStripSeparator19, Me.InventoryValuationMethodToolStripMenuItem, Me.DisplayZeroBalanceAccountsToolStripMenuItem, Me.IncludeOpeningBalanceInTrialBalanceLedgerReportToolStripMenuItem, Me.DisplayReportsWithAlternatingColorRowsToolStripMenuItem})
        resources.ApplyResources(Me.GeneralSettingsToolStripMenuItem1, "GeneralSettingsToolStripMenuItem1")
        Me.GeneralSettingsToolStripMenuItem1.Name = "GeneralSettingsToolStripMenuItem1"
        '
        'FinancialYearToolStripMenuItem
        '
        Me.FinancialYearToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmbFinancialYear})
        Me.FinancialYearToolStripMenuItem.Name = "FinancialYearToolStripMenuItem"
        resources.ApplyResources(Me.FinancialYearToolStripMenuItem, "FinancialYearToolStripMenuItem")
        '
        'cmbFinancialYear
        '
        Me.cmbFinancialYear.AutoToolTip = True
        Me.cmbFinancialYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFinancialYear.Name = "cmbFinancialYear"
        resources.ApplyResources(Me.cmbFinancialYear, "cmbFinancialYear")
        '
        'DateFormatToolStripMenuItem
        '
        Me.DateFormatToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmbDateFormat})
        Me.DateFormatToolStripMenuItem.Name = "DateFormatToolStripMenuItem"
        resources.ApplyResources(Me.DateFormatToolStripMenuItem, "DateFormatToolStripMenuItem")
        '
        'cmbDateFormat
        '
        Me.cmbDateFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDateFormat.Items.AddRange(New Object() {resources.GetString("cmbDateFormat.Items"), resources.GetString("cmbDateFormat.Items1"), resources.GetString("cmbDateFormat.Items2"), resources.GetString("cmbDateFormat.Items3"), resources.GetString("cmbDateFormat.Items4"), resources.GetString("cmbDateFormat.Items5"), resources.GetString("cmbDateFormat.Items6"), resources.GetString("cmbDateFormat.Items7"), resources.GetString("cmbDateFormat.Items8"), resources.GetString("cmbDateFormat.Items9"), resources.GetString("cmbDateFormat.Items10"), resources.GetString("cmbDateFormat.Items11"), resources.GetString("cmbDateFormat.Items12"), resources.GetString("cmbDateFormat.Items13"), resources.GetString("cmbDateFormat.Items14"), resources.GetString("cmbDateFormat.Items15"), resources.GetString("cmbDateFormat.Items16"), resources.GetString("cmbDateFormat.Items17"), resources.GetString("cmbDateFormat.Items18"), resources.GetString("cmbDateFormat.Items19"), resources.GetString("cmbDateFormat.Items20"), resources.GetString("cmbDateFormat.Items21"), resources.GetString("cmbDateFormat.Items22"), resources.GetString("cmbDateFormat.Items23"), resources.GetString("cmbDateFormat.Items24"), resources.GetString("cmbDateFormat.Items25"), resources.GetString("cmbDateFormat.Items26")})
        Me.cmbDateFormat.Name = "cmbDateFormat"
        resources.ApplyResources(Me.cmbDateFormat, "cmbDateFormat")
        '
        'ToolStripMenuItem30
        '
        Me.ToolStripMenuItem30.Name = "ToolStripMenuItem30"
        resources.ApplyResources(Me.ToolStripMenuItem30, "ToolStripMenuItem30")
        '
        'DecimalPlaceToolStripMenuItem
        '
        Me.DecimalPlaceToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmbDecimalPlace})
        Me.DecimalPlaceToolStripMenuItem.Name = "DecimalPlaceToolStripMenuItem"
        resources.ApplyResources(Me.DecimalPlaceToolStripMenuItem, "DecimalPlaceToolStripMenuItem")
        '
        'cmbDecimalPlace
        '
        Me.cmbDecimalPlace.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDecimalPlace.Items.AddRange(New Object() {resources.GetString("cmbDecimalPlace.Items"), resources.GetString("cmbDecimalPlace.Items1"), resources.GetString("cmbDecimalPlace.Items2"), resources.GetString("cmbDecimalPlace.Items3"), resources.GetString("cmbDecimalPlace.Items4"), resources.GetString("cmbDecimalPlace.Items5"), resources.GetString("cmbDecimalPlace.Items6")})
        Me.cmbDecimalPlace.Name = "cmbDecimalPlace"
        resources.ApplyResources(Me.cmbDecimalPlace, "cmbDecimalPlace")
        '
        'DecimalPlaceQuantityToolStripMenuItem
        '
        Me.DecimalPlaceQuantityToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmbDecimalPlaceQty})
        Me.DecimalPlaceQuantityToolStripMenuItem.Name = "DecimalPlaceQuantityToolStripMenuItem"
        resources.ApplyResources(Me.DecimalPlaceQuantityToolStripMenuItem, "DecimalPlaceQuantityToolStripMenuItem")
        '
        'cmbDecimalPlaceQty
        '
        Me.cmbDecimalPlaceQty.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDecimalPlaceQty.Items.AddRange(New Object() {resources.GetString("cmbDecimalPlaceQty.Items"), resources.GetString("cmbDecimalPlaceQty.Items1"), resources.GetString("cmbDecimalPlaceQty.Items2"), resources.GetString("cmbDecimalPlaceQty.Items3"), resources.GetString("cmbDecimalPlaceQty.Items4"), resources.GetString("cmbDecimalPlaceQty.Items5"), resources.GetString("cmbDecimalPlaceQty.Items6")})
        Me.cmbDecimalPlaceQty.Name = "cmbDecimalPlaceQty"
        resources.ApplyResources(Me.cmbDecimalPlaceQty, "cmbDecimalPlaceQty")
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        resources.ApplyResources(Me.ToolStripMenuItem16, "ToolStripMenuItem16")
        '
        'CurrencyFormatToolStripMenuItem
        '
        Me.CurrencyFormatToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmbCurrencyFormat})
        resources.ApplyResources(Me.CurrencyFormatToolStripMenuItem, "CurrencyFormatToolStripMenuItem")
        Me.CurrencyFormatToolStripMenuItem.Name = "CurrencyFormatToolStripMenuItem"
        '
        'cmbCurrencyFormat
        '
        Me.cmbCurrencyFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCurrencyFormat.Items.AddRange(New Object() {resources.GetString("cmbCurrencyFormat.Items"), resources.GetString("cmbCurrencyFormat.Items1"), resources.GetString("cmbCurrencyFormat.Items2"), resources.GetString("cmbCurrencyFormat.Items3"), resources.GetString("cmbCurrencyFormat.Items4"), resources.GetString("cmbCurrencyFormat.Items5")})
        Me.cmbCurrencyFormat.Name = "cmbCurrencyFormat"
        resources.ApplyResources(Me.cmbCurrencyFormat, "cmbCurrencyFormat")
        '
        'CurrencySymbolToolStripMenuItem
        '
        Me.CurrencySymbolToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtCurrencySymbol})
        Me.CurrencySymbolToolStripMenuItem.Name = "CurrencySymbolToolStripMenuItem"
        resources.ApplyResources(Me.CurrencySymbolToolStripMenuItem, "CurrencySymbolToolStripMenuItem")
        '
        'txtCurrencySymbol
        '
        Me.txtCurrencySymbol.Name = "txtCurrencySymbol"
        resources.ApplyResources(Me.txtCurrencySymbol, "txtCurrencySymbol")
        '
        'ToolStripMenuItem32
        '
        Me.ToolStripMenuItem32.Name = "ToolStripMenuItem32"
        resources.ApplyResources(Me.ToolStripMenuItem32, "ToolStripMenuItem32")
        '
        'CountryToolStripMenuItem
        '
        Me.CountryToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmbCountryList})
        Me.CountryToolStripMenuItem.Name = "CountryToolStripMenuItem"
        resources.ApplyResources(Me.CountryToolStripMenuItem, "CountryToolStripMenuItem")
        '
        'cmbCountryList
        '
        Me.cmbCountryList.Name = "cmbCountryList"
        resources.ApplyResources(Me.cmbCountryList, "cmbCountryList")
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        resources.ApplyResources(Me.ToolStripSeparator19, "ToolStripSeparator19")
        '
        'InventoryValuationMethodToolStripMenuItem
        '
        Me.InventoryValuationMethodToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmbInventoryValuationMethod})
        Me.InventoryValuationMethodToolStripMenuItem.Name = "InventoryValuationMethodToolStripMenuItem"
        resources.ApplyResources(Me.InventoryValuationMethodToolStripMenuItem, "InventoryValuationMethodToolStripMenuItem")
        '
        'cmbInventoryValuationMethod
        '
        Me.cmbInventoryValuationMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInventoryValuationMethod.Items.AddRange(New Object() {resources.GetString("cmbInventoryValuationMethod.Items"), resources.GetString("cmbInventoryValuationMethod.Items1")})
        Me.cmbInventoryValuationMethod.Name = "cmbInventoryValuationMethod"
        resources.ApplyResources(Me.cmbInventoryValuationMethod, "cmbInventoryValuationMethod")
        '
        'DisplayZeroBalanceAccountsToolStripMenuItem
        '
        Me.DisplayZeroBalanceAccountsToolStripMenuItem.AutoToolTip = True
        Me.DisplayZeroBalanceAccountsToolStripMenuItem.Checked = True
        Me.DisplayZeroBalanceAccountsToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DisplayZeroBalanceAccountsToolStripMenuItem.Name = "DisplayZeroBalanceAccountsToolStripMenuItem"
        resources.ApplyResources(Me.DisplayZeroBalanceAccountsToolStripMenuItem, "DisplayZeroBalanceAccountsToolStripMenuItem")
        '
        'IncludeOpeningBalanceInTrialBalanceLedgerReportToolStripMenuItem
        '
        Me.IncludeOpeningBalanceInTrialBalanceLedgerReportToolStripMenuItem.Checked = True
        Me.IncludeOpeningBalanceInTrialBalanceLedgerReportToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.IncludeOpeningBalanceInTrialBalanceLedgerReportToolStripMenuItem.Name = "IncludeOpeningBalanceInTrialBalanceLedgerReportToolStripMenuItem"
        resources.ApplyResources(Me.IncludeOpeningBalanceInTrialBalanceLedgerReportToolStripMenuItem, "IncludeOpeningBalanceInTrialBalanceLedgerReportToolStripMenuItem")
        '
        'DisplayReportsWithAlternatingColorRowsToolStripMenuItem
        '
        Me.DisplayReportsWithAlternatingColorRowsToolStripMenuItem.Name = "DisplayReportsWithAlternatingColorRowsToolStripMenuItem"
        resources.ApplyResources(Me.DisplayReportsWithAlternatingColorRowsToolStripMenuItem, "DisplayReportsWithAlternatingColorRowsToolStripMenuItem")
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        resources.ApplyResources(Me.ToolStripMenuItem4, "ToolStripMenuItem4")
        '
        'CompanySettingsToolStripMenuItem
        '
        resources.ApplyResources(Me.CompanySettingsToolStripMenuItem, "CompanySettingsToolStripMenuItem")
        Me.CompanySettingsToolStripMenuItem.Name = "CompanySettingsToolStripMenuItem"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        resources.ApplyResources(Me.ToolStripMenuItem10, "ToolStripMenuItem10")
        '
        'UserManagementToolStripMenuItem
        '
        resources.ApplyResources(Me.UserManagementToolStripMenuItem, "UserManagementToolStripMenuItem")
        Me.UserManagementToolStripMenuItem.Name = "UserManagementToolStripMenuItem"
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        resources.ApplyResources(Me.ToolStripMenuItem18, "ToolStripMenuItem18")
        '
        'TemplateSettingsToolStripMenuItem
        '
        resources.ApplyResources(Me.TemplateSettingsToolStripMenuItem, "TemplateSettingsToolStripMenuItem")
        Me.TemplateSettingsToolStripMenuItem.Name = "TemplateSettingsToolStripMenuItem"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        resources.ApplyResources(Me.ToolStripMenuItem7, "ToolStripMenuItem7")
        '
        'TransactionsSettingsToolStripMenuItem
        '
        Me.TransactionsSettingsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UseCurrentDateAsDefaultTransactionDateToolStripMenuItem, Me.ViewInvoiceAfterVoucherEntryToolStripMenuItem, Me.PrintInvoiceAfterVoucherEntryToolStripMenuItem, Me.DisplayColumnOfRateInclusiveOfTaxToolStripMenuItem, Me.DisplayColumnOfDiscountAmountToolStripMenuItem, Me.DisplayConfirmationMessageToDeleteItemToolStripMenuItem, Me.DisplayFilterOptionsInDeliveryNoteToolStripMenuItem, Me.DisplayNegativeInventoryWarningToolStripMenuItem, Me.EnableAutoRoundoffWhileCreatingInvoiceToolStripMenuItem, Me.EnableSalespersonInInvoiceToolStripMenuItem, Me.DisplayNepaliDateToolStripMenuItem})
        resources.ApplyResources(Me.TransactionsSettingsToolStripMenuItem, "TransactionsSettingsToolStripMenuItem")
        Me.TransactionsSettingsToolStripMenuItem.Name = "TransactionsSettingsToolStripMenuItem"
        '
        'UseCurrentDateAsDefaultTransactionDateToolStripMenuItem
        '
        Me.UseCurrentDateAsDefaultTransactionDateToolStripMenuItem.Name = "UseCurrentDateAsDefaultTransactionDateToolStripMenuItem"
        resources.ApplyResources(Me.UseCurrentDateAsDefaultTransactionDateToolStripMenuItem, "UseCurrentDateAsDefaultTransactionDateToolStripMenuItem")
        '
        'ViewInvoiceAfterVoucherEntryToolStripMenuItem
        '
        Me.ViewInvoiceAfterVoucherEntryToolStripMenuItem.Name = "ViewInvoiceAfterVoucherEntryToolStripMenuItem"
        resources.ApplyResources(Me.ViewInvoiceAfterVoucherEntryToolStripMenuItem, "ViewInvoiceAfterVoucherEntryToolStripMenuItem")
        '
        'PrintInvoiceAfterVoucherEntryToolStripMenuItem
        '
        Me.PrintInvoiceAfterVoucherEntryToolStripMenuItem.Name = "PrintInvoiceAfterVoucherEntryToolStripMenuItem"
        resources.ApplyResources(Me.PrintInvoiceAfterVoucherEntryToolStripMenuItem, "PrintInvoiceAfterVoucherEntryToolStripMenuItem")
        '
        'DisplayColumnOfRateInclusiveOfTaxToolStripMenuItem
        '
        Me.DisplayColumnOfRateInclusiveOfTaxToolStripMenuItem.Name = "DisplayColumnOfRateInclusiveOfTaxToolStripMenuItem"
        resources.ApplyResources(Me.DisplayColumnOfRateInclusiveOfTaxToolStripMenuItem, "DisplayColumnOfRateInclusiveOfTaxToolStripMenuItem")
        '
        'DisplayColumnOfDiscountAmountToolStripMenuItem
        '
        Me.DisplayColumnOfDiscountAmountToolStripMenuItem.Name = "DisplayColumnOfDiscountAmountToolStripMenuItem"
        resources.ApplyResources(Me.DisplayColumnOfDiscountAmountToolStripMenuItem, "DisplayColumnOfDiscountAmountToolStripMenuItem")
        '
        'DisplayConfirmationMessageToDeleteItemToolStripMenuItem
        '
        Me.DisplayConfirmationMessageToDeleteItemToolStripMenuItem.Name = "DisplayConfirmationMessageToDeleteItemToolStripMenuItem"
        resources.ApplyResources(Me.DisplayConfirmationMessageToDeleteItemToolStripMenuItem, "DisplayConfirmationMessageToDeleteItemToolStripMenuItem")
        '
        'DisplayFilterOptionsInDeliveryNoteToolStripMenuItem
        '
        Me.DisplayFilterOptionsInDeliveryNoteToolStripMenuItem.Name = "DisplayFilterOptionsInDeliveryNoteToolStripMenuItem"
        resources.ApplyResources(Me.DisplayFilterOptionsInDeliveryNoteToolStripMenuItem, "DisplayFilterOptionsInDeliveryNoteToolStripMenuItem")
        '
        'DisplayNegativeInventoryWarningToolStripMenuItem
        '
        Me.DisplayNegativeInventoryWarningToolStripMenuItem.Name = "DisplayNegativeInventoryWarningToolStripMenuItem"
        resources.ApplyResources(Me.DisplayNegativeInventoryWarningToolStripMenuItem, "DisplayNegativeInventoryWarningToolStripMenuItem")
        '
        'EnableAutoRoundoffWhileCreatingInvoiceToolStripMenuItem
        '
        Me.EnableAutoRoundoffWhileCreatingInvoiceToolStripMenuItem.Name = "EnableAutoRoundoffWhileCreatingInvoiceToolStripMenuItem"
        resources.ApplyResources(Me.EnableAutoRoundoffWhileCreatingInvoiceToolStripMenuItem, "EnableAutoRoundoffWhileCreatingInvoiceToolStripMenuItem")
        '
        'EnableSalespersonInInvoiceToolStripMenuItem
        '
        Me.EnableSalespersonInInvoiceToolStripMenuItem.Name = "EnableSalespersonInInvoiceToolStripMenuItem"
        resources.ApplyResources(Me.EnableSalespersonInInvoiceToolStripMenuItem, "EnableSalespersonInInvoiceToolStripMenuItem")
        '
        'DisplayNepaliDateToolStripMenuItem
        '
        Me.DisplayNepaliDateToolStripMenuItem.Name = "DisplayNepaliDateToolStripMenuItem"
        resources.ApplyResources(Me.DisplayNepaliDateToolStripMenuItem, "DisplayNepaliDateToolStripMenuItem")
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        resources.ApplyResources(Me.ToolStripMenuItem11, "ToolStripMenuItem11")
        '
        'SyncAcrossDevicesToolStripMenuItem
        '
        resources.ApplyResources(Me.SyncAcrossDevicesToolStripMenuItem, "SyncAcrossDevicesToolStripMenuItem")
        Me.SyncAcrossDevicesToolStripMenuItem.Name = "SyncAcrossDevicesToolStripMenuItem"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        resources.ApplyResources(Me.ToolStripSeparator21, "ToolStripSeparator21")
        '
        'WindowsSpecificSettingsToolStripMenuItem
        '
        Me.WindowsSpecificSettingsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowNotificationInTaskbarToolStripMenuItem, Me.EnableAutoBackupToolStripMenuItem, Me.NumberOfTransactionsPerPageToolStripMenuItem, Me.DisplayNarrationBuyerDetailsInTransactionsToolStripMenuItem, Me.DisplayItemServiceDetailsInTransactionsToolStripMenuItem, Me.DisplayMarkPaidUnpaidOptionsInTransactionsToolStripMenuItem, Me.OpenAllWeblinksInInternetExplorerToolStripMenuItem, Me.BookKeeperPlatformToolStripMenuItem, Me.mandatePalceOfSupplyToolStripMenuItem, Me.DisplayItemDetailWhileCreatingVoucherToolStripMenuItem, Me.UseLastStateNameInAddressForGstStateCodeToolStripMenuItem, Me.RestoreDefaultAccountsToolStripMenuItem})
        resources.ApplyResources(Me.WindowsSpecificSettingsToolStripMenuItem, "WindowsSpecificSettingsToolStripMenuItem")
        Me.WindowsSpecificSettingsToolStripMenuItem.Name = "WindowsSpecificSettingsToolStripMenuItem"
        '
        'ShowNotificationInTaskbarToolStripMenuItem
        '
        Me.ShowNotificationInTaskbarToolStripMenuItem.Name = "ShowNotificationInTaskbarToolStripMenuItem"
        resources.ApplyResources(Me.ShowNotificationInTaskbarToolStripMenuItem, "ShowNotificationInTaskbarToolStripMenuItem")
        '
        'EnableAutoBackupToolStripMenuItem
        '
        Me.EnableAutoBackupToolStripMenuItem.Checked = True
        Me.EnableAutoBackupToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.EnableAutoBackupToolStripMenuItem.Name = "EnableAutoBackupToolStripMenuItem"
        resources.ApplyResources(Me.EnableAutoBackupToolStripMenuItem, "EnableAutoBackupToolStripMenuItem")
        '
        'NumberOfTransactionsPerPageToolStripMenuItem
        '
        Me.NumberOfTransactionsPerPageToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmbTransactionsLimit})
        Me.NumberOfTransactionsPerPageToolStripMenuItem.Name = "NumberOfTransactionsPerPageToolStripMenuItem"
        resources.ApplyResources(Me.NumberOfTransactionsPerPageToolStripMenuItem, "NumberOfTransactionsPerPageToolStripMenuItem")
        '
        'cmbTransactionsLimit
        '
        Me.cmbTransactionsLimit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTransactionsLimit.Items.AddRange(New Object() {resources.GetString("cmbTransactionsLimit.Items"), resources.GetString("cmbTransactionsLimit.Items1"), resources.GetString("cmbTransactionsLimit.Items2"), resources.GetString("cmbTransactionsLimit.Items3"), resources.GetString("cmbTransactionsLimit.Items4"), resources.GetString("cmbTransactionsLimit.Items5")})
        Me.cmbTransactionsLimit.Name = "cmbTransactionsLimit"
        resources.ApplyResources(Me.cmbTransactionsLimit, "cmbTransactionsLimit")
        '
        'DisplayNarrationBuyerDetailsInTransactionsToolStripMenuItem
        '
        Me.DisplayNarrationBuyerDetailsInTransactionsToolStripMenuItem.Name = "DisplayNarrationBuyerDetailsInTransactionsToolStripMenuItem"
        resources.ApplyResources(Me.DisplayNarrationBuyerDetailsInTransactionsToolStripMenuItem, "DisplayNarrationBuyerDetailsInTransactionsToolStripMenuItem")
        '
        'DisplayItemServiceDetailsInTransactionsToolStripMenuItem
        '
        Me.DisplayItemServiceDetailsInTransactionsToolStripMenuItem.Name = "DisplayItemServiceDetailsInTransactionsToolStripMenuItem"
        resources.ApplyResources(Me.DisplayItemServiceDetailsInTransactionsToolStripMenuItem, "DisplayItemServiceDetailsInTransactionsToolStripMenuItem")
        '
        'DisplayMarkPaidUnpaidOptionsInTransactionsToolStripMenuItem
        '
        Me.DisplayMarkPaidUnpaidOptionsInTransactionsToolStripMenuItem.Name = "DisplayMarkPaidUnpaidOptionsInTransactionsToolStripMenuItem"
        resources.ApplyResources(Me.DisplayMarkPaidUnpaidOptionsInTransactionsToolStripMenuItem, "DisplayMarkPaidUnpaidOptionsInTransactionsToolStripMenuItem")
        '
        'OpenAllWeblinksInInternetExplorerToolStripMenuItem
        '
        Me.OpenAllWeblinksInInternetExplorerToolStripMenuItem.Name = "OpenAllWeblinksInInternetExplorerToolStripMenuItem"
        resources.ApplyResources(Me.OpenAllWeblinksInInternetExplorerToolStripMenuItem, "OpenAllWeblinksInInternetExplorerToolStripMenuItem")
        '
        'BookKeeperPlatformToolStripMenuItem
        '
        Me.BookKeeperPlatformToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmbBookKeeperPlatform})
        Me.BookKeeperPlatformToolStripMenuItem.Name = "BookKeeperPlatformToolStripMenuItem"
        resources.ApplyResources(Me.BookKeeperPlatformToolStripMenuItem, "BookKeeperPlatformToolStripMenuItem")
        '
        'cmbBookKeeperPlatform
        '
        Me.cmbBookKeeperPlatform.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBookKeeperPlatform.Items.AddRange(New Object() {resources.GetString("cmbBookKeeperPlatform.Items"), resources.GetString("cmbBookKeeperPlatform.Items1")})
        Me.cmbBookKeeperPlatform.Name = "cmbBookKeeperPlatform"
        resources.ApplyResources(Me.cmbBookKeeperPlatform, "cmbBookKeeperPlatform")
        '
        'mandatePalceOfSupplyToolStripMenuItem
        '
        Me.mandatePalceOfSupplyToolStripMenuItem.Checked = True
        Me.mandatePalceOfSupplyToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mandatePalceOfSupplyToolStripMenuItem.Name = "mandatePalceOfSupplyToolStripMenuItem"
        resources.ApplyResources(Me.mandatePalceOfSupplyToolStripMenuItem, "mandatePalceOfSupplyToolStripMenuItem")
        '
        'DisplayItemDetailWhileCreatingVoucherToolStripMenuItem
        '
        Me.DisplayItemDetailWhileCreatingVoucherToolStripMenuItem.Name = "DisplayItemDetailWhileCreatingVoucherToolStripMenuItem"
        resources.ApplyResources(Me.DisplayItemDetailWhileCreatingVoucherToolStripMenuItem, "DisplayItemDetailWhileCreatingVoucherToolStripMenuItem")
        '
        'UseLastStateNameInAddressForGstStateCodeToolStripMenuItem
        '
        Me.UseLastStateNameInAddressForGstStateCodeToolStripMenuItem.Name = "UseLastStateNameInAddressForGstStateCodeToolStripMenuItem"
        resources.ApplyResources(Me.UseLastStateNameInAddressForGstStateCodeToolStripMenuItem, "UseLastStateNameInAddressForGstStateCodeToolStripMenuItem")
        '
        'RestoreDefaultAccountsToolStripMenuItem
        '
        Me.RestoreDefaultAccountsToolStripMenuItem.Name = "RestoreDefaultAccountsToolStripMenuItem"
        resources.ApplyResources(Me.RestoreDefaultAccountsToolStripMenuItem, "RestoreDefaultAccountsToolStripMenuItem")
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        resources.ApplyResources(Me.ToolStripSeparator20, "ToolStripSeparator20")
        '
        'OnlineInvoicePaymentToolStripMenuItem
        '
        resources.ApplyResources(Me.OnlineInvoicePaymentToolStripMenuItem, "OnlineInvoicePaymentToolStripMenuItem")
        Me.OnlineInvoicePaymentToolStripMenuItem.Name = "OnlineInvoicePaymentToolStripMenuItem"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        resources.ApplyResources(Me.ToolStripMenuItem8, "ToolStripMenuItem8")
        '
        'MessageSettingsToolStripMenuItem
        '
        Me.MessageSettingsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AutomaticMessageToolStripMenuItem, Me.AutomaticWhatsAppToolStripMenuItem, Me.ConfigureToolStripMenuItem})
        resources.ApplyResources(Me.MessageSettingsToolStripMenuItem, "MessageSettingsToolStripMenuItem")
        Me.MessageSettingsToolStripMenuItem.Name = "MessageSettingsToolStripMenuItem"
        '
        'AutomaticMessageToolStripMenuItem
        '
        Me.AutomaticMessageToolStripMenuItem.Name = "AutomaticMessageToolStripMenuItem"
        resources.ApplyResources(Me.AutomaticMessageToolStripMenuItem, "AutomaticMessageToolStripMenuItem")
        '
        'AutomaticWhatsAppToolStripMenuItem
        '
        Me.AutomaticWhatsAppToolStripMenuItem.Name = "AutomaticWhatsAppToolStripMenuItem"
        resources.ApplyResources(Me.AutomaticWhatsAppToolStripMenuItem, "AutomaticWhatsAppToolStripMenuItem")
        '
        'ConfigureToolStripMenuItem
        '
        Me.ConfigureToolStripMenuItem.Name = "ConfigureToolStripMenuItem"
        resources.ApplyResources(Me.ConfigureToolStripMenuItem, "ConfigureToolStripMenuItem")
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        resources.ApplyResources(Me.ToolStripMenuItem3, "ToolStripMenuItem3")
        '
        'EmailSettingsToolStripMenuItem
        '
        resources.ApplyResources(Me.EmailSettingsToolStripMenuItem, "EmailSettingsToolStripMenuItem")
        Me.EmailSettingsToolStripMenuItem.Name = "EmailSettingsToolStripMenuItem"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        resources.ApplyResources(Me.ToolStripMenuItem14, "ToolStripMenuItem14")
        '
        'LogFileToolStripMenuItem
        '
        Me.LogFileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AdvancedDebuggingToolStripMenuItem, Me.DisplayLogFileToolStripMenuItem1, Me.DeleteLogFileToolStripMenuItem1, Me.DebuggingModeToolStripMenuItem, Me.HelpUsImproveToolStripMenuItem})
        resources.ApplyResources(Me.LogFileToolStripMenuItem, "LogFileToolStripMenuItem")
        Me.LogFileToolStripMenuItem.Name = "LogFileToolStripMenuItem"
        '
        'AdvancedDebuggingToolStripMenuItem
        '
        Me.AdvancedDebuggingToolStripMenuItem.Name = "AdvancedDebuggingToolStripMenuItem"
        resources.ApplyResources(Me.AdvancedDebuggingToolStripMenuItem, "AdvancedDebuggingToolStripMenuItem")
        '
        'DisplayLogFileToolStripMenuItem1
        '
        Me.DisplayLogFileToolStripMenuItem1.Name = "DisplayLogFileToolStripMenuItem1"
        resources.ApplyResources(Me.DisplayLogFileToolStripMenuItem1, "DisplayLogFileToolStripMenuItem1")
        '
        'DeleteLogFileToolStripMenuItem1
        '
        Me.DeleteLogFileToolStripMenuItem1.Name = "DeleteLogFileToolStripMenuItem1"
        resources.ApplyResources(Me.DeleteLogFileToolStripMenuItem1, "DeleteLogFileToolStripMenuItem1")
        '
        'DebuggingModeToolStripMenuItem
        '
        Me.DebuggingModeToolStripMenuItem.Checked = True
        Me.DebuggingModeToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DebuggingModeToolStripMenuItem.Name = "DebuggingModeToolStripMenuItem"
        resources.ApplyResources(Me.DebuggingModeToolStripMenuItem, "DebuggingModeToolStripMenuItem")
        '
        'HelpUsImproveToolStripMenuItem
        '
        Me.HelpUsImproveToolStripMenuItem.Checked = True
        Me.HelpUsImproveToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.HelpUsImproveToolStripMenuItem.Name = "HelpUsImproveToolStripMenuItem"
        resources.ApplyResources(Me.HelpUsImproveToolStripMenuItem, "HelpUsImproveToolStripMenuItem")
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        resources.ApplyResources(Me.ToolStripMenuItem9, "ToolStripMenuItem9")
        '
        'SubscriptionLoginToolStripMenuItem
        '
        resources.ApplyResources(Me.SubscriptionLoginToolStripMenuItem, "SubscriptionLoginToolStripMenuItem")
        Me.SubscriptionLoginToolStripMenuItem.Name = "SubscriptionLoginToolStripMenuItem"
        '
        'InvoiceSettingsToolStripMenuItem
        '
        Me.InvoiceSettingsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CompanySignatureToolStripMenuItem, Me.CompanyLogoToolStripMenuItem, Me.EnableRetailTaxInvoiceToolStripMenuItem, Me.SalesInvoiceHeadingToolStripMenuItem, Me.TaxInvoiceHeadingToolStripMenuItem, Me.InvoiceFooterToolStripMenuItem, Me.PurchaseHeadingToolStripMenuItem, Me.PurchaseFooterToolStripMenuItem, Me.AuthorisedSignatoryToolStripMenuItem, Me.SecondaryAddressInInvoiceorderToolStripMenuItem, Me.SecondaryAddressLabelToolStripMenuItem, Me.DeliveryNoteHeadingToolStripMenuItem, Me.GeneratedByToolStripMenuItem, Me.AmountInWordsToolStripMenuItem, Me.NumberingSystemToolStripMenuItem, Me.SecondaryUnitToolStripMenuItem, Me.MiscellaneousToolStripMenuItem2, Me.InvoiceTemplateToolStripMenuItem, Me.DeliveryNoteFooterToolStripMenuItem})
        resources.ApplyResources(Me.InvoiceSettingsToolStripMenuItem, "InvoiceSettingsToolStripMenuItem")
        Me.InvoiceSettingsToolStripMenuItem.Name = "InvoiceSettingsToolStripMenuItem"
        '
        'CompanySignatureToolStripMenuItem
        '
        Me.CompanySignatureToolStripMenuItem.AutoToolTip = True
        Me.CompanySignatureToolStripMenuItem.Checked = True
        Me.CompanySignatureToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CompanySignatureToolStripMenuItem.Name = "CompanySignatureToolStripMenuItem"
        resources.ApplyResources(Me.CompanySignatureToolStripMenuItem, "CompanySignatureToolStripMenuItem")
        '
        'CompanyLogoToolStripMenuItem
        '
        Me.CompanyLogoToolStripMenuItem.AutoToolTip = True
        Me.CompanyLogoToolStripMenuItem.Checked = True
        Me.CompanyLogoToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CompanyLogoToolStripMenuItem.Name = "CompanyLogoToolStripMenuItem"
        resources.ApplyResources(Me.CompanyLogoToolStripMenuItem, "CompanyLogoToolStripMenuItem")
        '
        'EnableRetailTaxInvoiceToolStripMenuItem
        '
        Me.EnableRetailTaxInvoiceToolStripMenuItem.Name = "EnableRetailTaxInvoiceToolStripMenuItem"
        resources.ApplyResources(Me.EnableRetailTaxInvoiceToolStripMenuItem, "EnableRetailTaxInvoiceToolStripMenuItem")
        '
        'SalesInvoiceHeadingToolStripMenuItem
        '
        Me.SalesInvoiceHeadingToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtSalesInvoiceHeading})
        Me.SalesInvoiceHeadingToolStripMenuItem.Name = "SalesInvoiceHeadingToolStripMenuItem"
        resources.ApplyResources(Me.SalesInvoiceHeadingToolStripMenuItem, "SalesInvoiceHeadingToolStripMenuItem")
        '
        'txtSalesInvoiceHeading
        '
        Me.txtSalesInvoiceHeading.Name = "txtSalesInvoiceHeading"
        resources.ApplyResources(Me.txtSalesInvoiceHeading, "txtSalesInvoiceHeading")
        '
        'TaxInvoiceHeadingToolStripMenuItem
        '
        Me.TaxInvoiceHeadingToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtTaxInvoiceHeading})
        Me.TaxInvoiceHeadingToolStripMenuItem.Name = "TaxInvoiceHeadingToolStripMenuItem"
        resources.ApplyResources(Me.TaxInvoiceHeadingToolStripMenuItem, "TaxInvoiceHeadingToolStripMenuItem")
        '
        'txtTaxInvoiceHeading
        '
        Me.txtTaxInvoiceHeading.Name = "txtTaxInvoiceHeading"
        resources.ApplyResources(Me.txtTaxInvoiceHeading, "txtTaxInvoiceHeading")
        '
        'InvoiceFooterToolStripMenuItem
        '
        Me.InvoiceFooterToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtInvoiceFooter})
        Me.InvoiceFooterToolStripMenuItem.Name = "InvoiceFooterToolStripMenuItem"
        resources.ApplyResources(Me.InvoiceFooterToolStripMenuItem, "InvoiceFooterToolStripMenuItem")
        '
        'txtInvoiceFooter
        '
        Me.txtInvoiceFooter.AutoToolTip = True
        Me.txtInvoiceFooter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtInvoiceFooter.Name = "txtInvoiceFooter"
        resources.ApplyResources(Me.txtInvoiceFooter, "txtInvoiceFooter")
        '
        'PurchaseHeadingToolStripMenuItem
        '
        Me.PurchaseHeadingToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtPurchaseHeading})
        Me.PurchaseHeadingToolStripMenuItem.Name = "PurchaseHeadingToolStripMenuItem"
        resources.ApplyResources(Me.PurchaseHeadingToolStripMenuItem, "PurchaseHeadingToolStripMenuItem")
        '
        'txtPurchaseHeading
        '
        Me.txtPurchaseHeading.Name = "txtPurchaseHeading"
        resources.ApplyResources(Me.txtPurchaseHeading, "txtPurchaseHeading")
        '
        'PurchaseFooterToolStripMenuItem
        '
        Me.PurchaseFooterToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtPurchaseFooter})
        Me.PurchaseFooterToolStripMenuItem.Name = "PurchaseFooterToolStripMenuItem"
        resources.ApplyResources(Me.PurchaseFooterToolStripMenuItem, "PurchaseFooterToolStripMenuItem")
        '
        'txtPurchaseFooter
        '
        Me.txtPurchaseFooter.Name = "txtPurchaseFooter"
        resources.ApplyResources(Me.txtPurchaseFooter, "txtPurchaseFooter")
        '
        'AuthorisedSignatoryToolStripMenuItem
        '
        Me.AuthorisedSignatoryToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtAuthorisedSignatory})
        Me.AuthorisedSignatoryToolStripMenuItem.Name = "AuthorisedSignatoryToolStripMenuItem"
        resources.ApplyResources(Me.AuthorisedSignatoryToolStripMenuItem, "AuthorisedSignatoryToolStripMenuItem")
        '
        'txtAuthorisedSignatory
        '
        Me.txtAuthorisedSignatory.Name = "txtAuthorisedSignatory"
        resources.ApplyResources(Me.txtAuthorisedSignatory, "txtAuthorisedSignatory")
        '
        'SecondaryAddressInInvoiceorderToolStripMenuItem
        '
        Me.SecondaryAddressInInvoiceorderToolStripMenuItem.Name = "SecondaryAddressInInvoiceorderToolStripMenuItem"
        resources.ApplyResources(Me.SecondaryAddressInInvoiceorderToolStripMenuItem, "SecondaryAddressInInvoiceorderToolStripMenuItem")
        '
        'SecondaryAddressLabelToolStripMenuItem
        '
        Me.SecondaryAddressLabelToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtSecondaryAddressLabel})
        Me.SecondaryAddressLabelToolStripMenuItem.Name = "SecondaryAddressLabelToolStripMenuItem"
        resources.ApplyResources(Me.SecondaryAddressLabelToolStripMenuItem, "SecondaryAddressLabelToolStripMenuItem")
        '
        'txtSecondaryAddressLabel
        '
        Me.txtSecondaryAddressLabel.Name = "txtSecondaryAddressLabel"
        resources.ApplyResources(Me.txtSecondaryAddressLabel, "txtSecondaryAddressLabel")
        '
        'DeliveryNoteHeadingToolStripMenuItem
        '
        Me.DeliveryNoteHeadingToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtDeliveryNoteHeading})
        Me.DeliveryNoteHeadingToolStripMenuItem.Name = "DeliveryNoteHeadingToolStripMenuItem"
        resources.ApplyResources(Me.DeliveryNoteHeadingToolStripMenuItem, "DeliveryNoteHeadingToolStripMenuItem")
        '
        'txtDeliveryNoteHeading
        '
        Me.txtDeliveryNoteHeading.Name = "txtDeliveryNoteHeading"
        resources.ApplyResources(Me.txtDeliveryNoteHeading, "txtDeliveryNoteHeading")
        '
        'GeneratedByToolStripMenuItem
        '
        Me.GeneratedByToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtGeneratedBy})
        Me.GeneratedByToolStripMenuItem.Name = "GeneratedByToolStripMenuItem"
        resources.ApplyResources(Me.GeneratedByToolStripMenuItem, "GeneratedByToolStripMenuItem")
        '
        'txtGeneratedBy
        '
        Me.txtGeneratedBy.Name = "txtGeneratedBy"
        resources.ApplyResources(Me.txtGeneratedBy, "txtGeneratedBy")
        '
        'AmountInWordsToolStripMenuItem
        '
        Me.AmountInWordsToolStripMenuItem.Name = "AmountInWordsToolStripMenuItem"
        resources.ApplyResources(Me.AmountInWordsToolStripMenuItem, "AmountInWordsToolStripMenuItem")
        '
        'NumberingSystemToolStripMenuItem
        '
        Me.NumberingSystemToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmbNumberingSystem})
        Me.NumberingSystemToolStripMenuItem.Name = "NumberingSystemToolStripMenuItem"
        resources.ApplyResources(Me.NumberingSystemToolStripMenuItem, "NumberingSystemToolStripMenuItem")
        '
        'cmbNumberingSystem
        '
        Me.cmbNumberingSystem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNumberingSystem.Items.AddRange(New Object() {resources.GetString("cmbNumberingSystem.Items"), resources.GetString("cmbNumberingSystem.Items1")})
        Me.cmbNumberingSystem.Name = "cmbNumberingSystem"
        resources.ApplyResources(Me.cmbNumberingSystem, "cmbNumberingSystem")
    End Sub

End Class
