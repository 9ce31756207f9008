Partial Class frmNewMainMenu
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNewMainMenu))
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea5 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea6 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend3 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series6 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cmdReportsCashFlow.Name = "cmdReportsCashFlow"
        Me.cmdReportsCashFlow.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.cmdReportsTopSupplier, "cmdReportsTopSupplier")
        Me.cmdReportsTopSupplier.ForeColor = System.Drawing.Color.Black
        Me.cmdReportsTopSupplier.Name = "cmdReportsTopSupplier"
        Me.cmdReportsTopSupplier.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.cmdReportsBestCustomer, "cmdReportsBestCustomer")
        Me.cmdReportsBestCustomer.ForeColor = System.Drawing.Color.Black
        Me.cmdReportsBestCustomer.Name = "cmdReportsBestCustomer"
        Me.cmdReportsBestCustomer.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.cmdReportsSalesRegister, "cmdReportsSalesRegister")
        Me.cmdReportsSalesRegister.ForeColor = System.Drawing.Color.Black
        Me.cmdReportsSalesRegister.Name = "cmdReportsSalesRegister"
        Me.cmdReportsSalesRegister.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.cmdReportsPurchaseRegister, "cmdReportsPurchaseRegister")
        Me.cmdReportsPurchaseRegister.ForeColor = System.Drawing.Color.Black
        Me.cmdReportsPurchaseRegister.Name = "cmdReportsPurchaseRegister"
        Me.cmdReportsPurchaseRegister.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.cmdReportsPostDatedVouchers, "cmdReportsPostDatedVouchers")
        Me.cmdReportsPostDatedVouchers.ForeColor = System.Drawing.Color.Black
        Me.cmdReportsPostDatedVouchers.Name = "cmdReportsPostDatedVouchers"
        Me.cmdReportsPostDatedVouchers.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.cmdReportsMonthlyBreakdown, "cmdReportsMonthlyBreakdown")
        Me.cmdReportsMonthlyBreakdown.ForeColor = System.Drawing.Color.Black
        Me.cmdReportsMonthlyBreakdown.Name = "cmdReportsMonthlyBreakdown"
        Me.cmdReportsMonthlyBreakdown.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.cmdReportsDayBook, "cmdReportsDayBook")
        Me.cmdReportsDayBook.ForeColor = System.Drawing.Color.Black
        Me.cmdReportsDayBook.Name = "cmdReportsDayBook"
        Me.cmdReportsDayBook.UseVisualStyleBackColor = True
        Me.cmbReports.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbReports.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        resources.ApplyResources(Me.cmbReports, "cmbReports")
        Me.cmbReports.FormattingEnabled = True
        Me.cmbReports.Name = "cmbReports"
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.ForeColor = System.Drawing.Color.Maroon
        Me.Label15.Name = "Label15"
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Name = "Label5"
        Me.ToolStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton5, Me.ToolStripSeparator10})
        resources.ApplyResources(Me.ToolStrip5, "ToolStrip5")
        Me.ToolStrip5.Name = "ToolStrip5"
        resources.ApplyResources(Me.ToolStripButton5, "ToolStripButton5")
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        resources.ApplyResources(Me.ToolStripSeparator10, "ToolStripSeparator10")
        Me.cmdDisplayReport.BackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(246, Byte), Integer))
        resources.ApplyResources(Me.cmdDisplayReport, "cmdDisplayReport")
        Me.cmdDisplayReport.Name = "cmdDisplayReport"
        Me.cmdDisplayReport.UseVisualStyleBackColor = False
        resources.ApplyResources(Me.lblReport, "lblReport")
        Me.lblReport.ForeColor = System.Drawing.Color.Black
        Me.lblReport.Name = "lblReport"
        Me.panelSubscriptionLogin.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.panelSubscriptionLogin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelSubscriptionLogin.Controls.Add(Me.cmdSubscriptionPanelBuySubscription)
        Me.panelSubscriptionLogin.Controls.Add(Me.LinkLabel2)
        Me.panelSubscriptionLogin.Controls.Add(Me.Label7)
        Me.panelSubscriptionLogin.Controls.Add(Me.lblForgotPassword)
        Me.panelSubscriptionLogin.Controls.Add(Me.cmdLoginPanelSubscriptionButton)
        Me.panelSubscriptionLogin.Controls.Add(Me.cmdLoginPanelCancelButton)
        Me.panelSubscriptionLogin.Controls.Add(Me.txtSubscriptionPassword)
        Me.panelSubscriptionLogin.Controls.Add(Me.txtSubscriptionUsername)
        Me.panelSubscriptionLogin.Controls.Add(Me.lblSubscriptionPassword)
        Me.panelSubscriptionLogin.Controls.Add(Me.lblUserName)
        resources.ApplyResources(Me.panelSubscriptionLogin, "panelSubscriptionLogin")
        Me.panelSubscriptionLogin.Name = "panelSubscriptionLogin"
        Me.cmdSubscriptionPanelBuySubscription.FlatAppearance.BorderSize = 0
        resources.ApplyResources(Me.cmdSubscriptionPanelBuySubscription, "cmdSubscriptionPanelBuySubscription")
        Me.cmdSubscriptionPanelBuySubscription.Name = "cmdSubscriptionPanelBuySubscription"
        Me.cmdSubscriptionPanelBuySubscription.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.LinkLabel2, "LinkLabel2")
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.TabStop = True
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.Color.Maroon
        Me.Label7.Name = "Label7"
        resources.ApplyResources(Me.lblForgotPassword, "lblForgotPassword")
        Me.lblForgotPassword.Name = "lblForgotPassword"
        Me.lblForgotPassword.TabStop = True
        Me.cmdLoginPanelSubscriptionButton.FlatAppearance.BorderSize = 0
        resources.ApplyResources(Me.cmdLoginPanelSubscriptionButton, "cmdLoginPanelSubscriptionButton")
        Me.cmdLoginPanelSubscriptionButton.Name = "cmdLoginPanelSubscriptionButton"
        Me.cmdLoginPanelSubscriptionButton.UseVisualStyleBackColor = True
        Me.cmdLoginPanelCancelButton.FlatAppearance.BorderSize = 0
        resources.ApplyResources(Me.cmdLoginPanelCancelButton, "cmdLoginPanelCancelButton")
        Me.cmdLoginPanelCancelButton.Name = "cmdLoginPanelCancelButton"
        Me.cmdLoginPanelCancelButton.UseVisualStyleBackColor = True
        Me.txtSubscriptionPassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtSubscriptionPassword, "txtSubscriptionPassword")
        Me.txtSubscriptionPassword.Name = "txtSubscriptionPassword"
        Me.txtSubscriptionPassword.UseSystemPasswordChar = True
        Me.txtSubscriptionUsername.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtSubscriptionUsername, "txtSubscriptionUsername")
        Me.txtSubscriptionUsername.Name = "txtSubscriptionUsername"
        resources.ApplyResources(Me.lblSubscriptionPassword, "lblSubscriptionPassword")
        Me.lblSubscriptionPassword.ForeColor = System.Drawing.Color.Black
        Me.lblSubscriptionPassword.Name = "lblSubscriptionPassword"
        resources.ApplyResources(Me.lblUserName, "lblUserName")
        Me.lblUserName.ForeColor = System.Drawing.Color.Black
        Me.lblUserName.Name = "lblUserName"
        Me.panelService.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.panelService.Controls.Add(Me.ToolStrip4)
        Me.panelService.Controls.Add(Me.Label4)
        Me.panelService.Controls.Add(Me.Label1)
        Me.panelService.Controls.Add(Me.txtSearchService)
        Me.panelService.Controls.Add(Me.cmdRefreshService)
        Me.panelService.Controls.Add(Me.Label2)
        Me.panelService.Controls.Add(Me.dgService)
        resources.ApplyResources(Me.panelService, "panelService")
        Me.panelService.Name = "panelService"
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton4, Me.ToolStripSeparator8, Me.ToolStripButton8, Me.ToolStripSeparator9})
        resources.ApplyResources(Me.ToolStrip4, "ToolStrip4")
        Me.ToolStrip4.Name = "ToolStrip4"
        resources.ApplyResources(Me.ToolStripButton4, "ToolStripButton4")
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        resources.ApplyResources(Me.ToolStripSeparator8, "ToolStripSeparator8")
        resources.ApplyResources(Me.ToolStripButton8, "ToolStripButton8")
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        resources.ApplyResources(Me.ToolStripSeparator9, "ToolStripSeparator9")
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.Maroon
        Me.Label4.Name = "Label4"
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Name = "Label1"
        Me.txtSearchService.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtSearchService, "txtSearchService")
        Me.txtSearchService.Name = "txtSearchService"
        resources.ApplyResources(Me.cmdRefreshService, "cmdRefreshService")
        Me.cmdRefreshService.Name = "cmdRefreshService"
        Me.cmdRefreshService.TabStop = False
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Name = "Label2"
        Me.dgService.AllowUserToAddRows = False
        Me.dgService.AllowUserToDeleteRows = False
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(207, Byte), Integer))
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.Black
        Me.dgService.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.dgService, "dgService")
        Me.dgService.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.dgService.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgService.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgService.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgService.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgService.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3, Me.service_desc})
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.LightSlateGray
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgService.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgService.GridColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.dgService.MultiSelect = False
        Me.dgService.Name = "dgService"
        Me.dgService.ReadOnly = True
        Me.dgService.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgService.RowHeadersVisible = False
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(207, Byte), Integer))
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.Black
        Me.dgService.RowsDefaultCellStyle = DataGridViewCellStyle10
        Me.dgService.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn3.FillWeight = 101.5228!
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.service_desc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.service_desc.FillWeight = 98.47716!
        resources.ApplyResources(Me.service_desc, "service_desc")
        Me.service_desc.Name = "service_desc"
        Me.service_desc.ReadOnly = True
        Me.ToolStrip1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblShortcuts, Me.cmdSyncTime, Me.toolbarRefreshCompanyNew, Me.mnuSyncIcon, Me.ToolStripSeparator18, Me.imgUserLoggedIn, Me.ToolStripSeparator22, Me.toolStripBookKeeperWebFetch, Me.ToolStripSeparator24, Me.ToolStripButtonNewUpdateAvailable, Me.ToolStripButtonBK_Offer})
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.lblShortcuts.Name = "lblShortcuts"
        resources.ApplyResources(Me.lblShortcuts, "lblShortcuts")
        Me.cmdSyncTime.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.cmdSyncTime.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.cmdSyncTime, "cmdSyncTime")
        Me.cmdSyncTime.Name = "cmdSyncTime"
        Me.toolbarRefreshCompanyNew.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.toolbarRefreshCompanyNew.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolstripOptionForImportRefresh, Me.toolstripOptionForAutoImport, Me.IncludeDuplicateVouchersToolStripMenuItem, Me.DisplayImportSummaryToolStripMenuItem})
        resources.ApplyResources(Me.toolbarRefreshCompanyNew, "toolbarRefreshCompanyNew")
        Me.toolbarRefreshCompanyNew.Name = "toolbarRefreshCompanyNew"
        Me.toolstripOptionForImportRefresh.Name = "toolstripOptionForImportRefresh"
        resources.ApplyResources(Me.toolstripOptionForImportRefresh, "toolstripOptionForImportRefresh")
        Me.toolstripOptionForAutoImport.Name = "toolstripOptionForAutoImport"
        resources.ApplyResources(Me.toolstripOptionForAutoImport, "toolstripOptionForAutoImport")
        Me.IncludeDuplicateVouchersToolStripMenuItem.Name = "IncludeDuplicateVouchersToolStripMenuItem"
        resources.ApplyResources(Me.IncludeDuplicateVouchersToolStripMenuItem, "IncludeDuplicateVouchersToolStripMenuItem")
        Me.DisplayImportSummaryToolStripMenuItem.Name = "DisplayImportSummaryToolStripMenuItem"
        resources.ApplyResources(Me.DisplayImportSummaryToolStripMenuItem, "DisplayImportSummaryToolStripMenuItem")
        resources.ApplyResources(Me.mnuSyncIcon, "mnuSyncIcon")
        Me.mnuSyncIcon.Name = "mnuSyncIcon"
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        resources.ApplyResources(Me.ToolStripSeparator18, "ToolStripSeparator18")
        resources.ApplyResources(Me.imgUserLoggedIn, "imgUserLoggedIn")
        Me.imgUserLoggedIn.Name = "imgUserLoggedIn"
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        resources.ApplyResources(Me.ToolStripSeparator22, "ToolStripSeparator22")
        Me.toolStripBookKeeperWebFetch.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        resources.ApplyResources(Me.toolStripBookKeeperWebFetch, "toolStripBookKeeperWebFetch")
        Me.toolStripBookKeeperWebFetch.Name = "toolStripBookKeeperWebFetch"
        Me.ToolStripSeparator24.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        resources.ApplyResources(Me.ToolStripSeparator24, "ToolStripSeparator24")
        Me.ToolStripButtonNewUpdateAvailable.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButtonNewUpdateAvailable.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        resources.ApplyResources(Me.ToolStripButtonNewUpdateAvailable, "ToolStripButtonNewUpdateAvailable")
        Me.ToolStripButtonNewUpdateAvailable.ForeColor = System.Drawing.Color.Red
        Me.ToolStripButtonNewUpdateAvailable.Name = "ToolStripButtonNewUpdateAvailable"
        Me.ToolStripButtonBK_Offer.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButtonBK_Offer.BackColor = System.Drawing.Color.Blue
        Me.ToolStripButtonBK_Offer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.ToolStripButtonBK_Offer, "ToolStripButtonBK_Offer")
        Me.ToolStripButtonBK_Offer.ForeColor = System.Drawing.Color.White
        Me.ToolStripButtonBK_Offer.Name = "ToolStripButtonBK_Offer"
        resources.ApplyResources(Me.NotifyIcon1, "NotifyIcon1")
        Me.charts.Controls.Add(Me.today)
        resources.ApplyResources(Me.charts, "charts")
        Me.charts.Name = "charts"
        Me.charts.SelectedIndex = 0
        Me.today.Controls.Add(Me.panelToday)
        resources.ApplyResources(Me.today, "today")
        Me.today.Name = "today"
        Me.today.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.panelToday, "panelToday")
        Me.panelToday.Controls.Add(Me.Button2)
        Me.panelToday.Controls.Add(Me.Button1)
        Me.panelToday.Controls.Add(Me.cmdTodayBankCollection)
        Me.panelToday.Controls.Add(Me.cmdTodaysCashCollection)
        Me.panelToday.Controls.Add(Me.grpBestSellingItems)
        Me.panelToday.Controls.Add(Me.chartIncomeExpense1)
        Me.panelToday.Controls.Add(Me.grpDueToday)
        Me.panelToday.Controls.Add(Me.ToolStrip8)
        Me.panelToday.Controls.Add(Me.grpItemsAboutToFinish)
        Me.panelToday.Controls.Add(Me.dgAccounts)
        Me.panelToday.Controls.Add(Me.chartCashFlow1)
        Me.panelToday.Controls.Add(Me.lblCompanyName)
        Me.panelToday.Controls.Add(Me.cmdUnpaidInvoiceBal)
        Me.panelToday.Controls.Add(Me.cmdUnpaidInvoiceLabel)
        Me.panelToday.Controls.Add(Me.cmdUnpaidInvoiceCount)
        Me.panelToday.Controls.Add(Me.lblToday)
        Me.panelToday.Controls.Add(Me.cmdOverdueInvoiceBal)
        Me.panelToday.Controls.Add(Me.cmdOverdueInvoiceCount)
        Me.panelToday.Controls.Add(Me.cmdOverdueInvoiceLabel)
        Me.panelToday.Controls.Add(Me.chartTopExpenses1)
        Me.panelToday.Name = "panelToday"
        Me.Button2.BackColor = System.Drawing.Color.SeaGreen
        Me.Button2.FlatAppearance.BorderSize = 0
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.ForeColor = System.Drawing.Color.White
        Me.Button2.Name = "Button2"
        Me.Button2.UseVisualStyleBackColor = False
        Me.Button1.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.Button1.FlatAppearance.BorderSize = 0
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = False
        Me.cmdTodayBankCollection.BackColor = System.Drawing.Color.SeaGreen
        Me.cmdTodayBankCollection.FlatAppearance.BorderSize = 0
        resources.ApplyResources(Me.cmdTodayBankCollection, "cmdTodayBankCollection")
        Me.cmdTodayBankCollection.ForeColor = System.Drawing.Color.White
        Me.cmdTodayBankCollection.Name = "cmdTodayBankCollection"
        Me.cmdTodayBankCollection.UseVisualStyleBackColor = False
        Me.cmdTodaysCashCollection.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.cmdTodaysCashCollection.FlatAppearance.BorderSize = 0
        resources.ApplyResources(Me.cmdTodaysCashCollection, "cmdTodaysCashCollection")
        Me.cmdTodaysCashCollection.ForeColor = System.Drawing.Color.White
        Me.cmdTodaysCashCollection.Name = "cmdTodaysCashCollection"
        Me.cmdTodaysCashCollection.UseVisualStyleBackColor = False
        Me.grpBestSellingItems.Controls.Add(Me.dgBestSellingItems)
        resources.ApplyResources(Me.grpBestSellingItems, "grpBestSellingItems")
        Me.grpBestSellingItems.Name = "grpBestSellingItems"
        Me.grpBestSellingItems.TabStop = False
        Me.dgBestSellingItems.AllowUserToAddRows = False
        Me.dgBestSellingItems.AllowUserToDeleteRows = False
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgBestSellingItems.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle11
        Me.dgBestSellingItems.BackgroundColor = System.Drawing.Color.White
        Me.dgBestSellingItems.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgBestSellingItems.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn7, Me.salesCount, Me.DataGridViewTextBoxColumn8, Me.defaultSalePrice})
        resources.ApplyResources(Me.dgBestSellingItems, "dgBestSellingItems")
        Me.dgBestSellingItems.Name = "dgBestSellingItems"
        Me.dgBestSellingItems.ReadOnly = True
        Me.dgBestSellingItems.RowHeadersVisible = False
        Me.dgBestSellingItems.RowTemplate.Height = 30
        Me.dgBestSellingItems.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewTextBoxColumn7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn7.FillWeight = 149.2386!
        resources.ApplyResources(Me.DataGridViewTextBoxColumn7, "DataGridViewTextBoxColumn7")
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.salesCount.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.salesCount, "salesCount")
        Me.salesCount.Name = "salesCount"
        Me.salesCount.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridViewTextBoxColumn8.FillWeight = 50.76143!
        resources.ApplyResources(Me.DataGridViewTextBoxColumn8, "DataGridViewTextBoxColumn8")
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.defaultSalePrice.DefaultCellStyle = DataGridViewCellStyle14
        resources.ApplyResources(Me.defaultSalePrice, "defaultSalePrice")
        Me.defaultSalePrice.Name = "defaultSalePrice"
        Me.defaultSalePrice.ReadOnly = True
        ChartArea5.AlignmentOrientation = System.Windows.Forms.DataVisualization.Charting.AreaAlignmentOrientations.All
        ChartArea5.Area3DStyle.Inclination = 45
        ChartArea5.Area3DStyle.LightStyle = System.Windows.Forms.DataVisualization.Charting.LightStyle.None
        ChartArea5.AxisX.MajorGrid.LineWidth = 0
        ChartArea5.AxisX.MinorGrid.LineWidth = 0
        ChartArea5.AxisY.MajorGrid.LineWidth = 0
        ChartArea5.Name = "ChartArea1"
        Me.chartIncomeExpense1.ChartAreas.Add(ChartArea5)
        Legend2.Name = "Legend1"
        Me.chartIncomeExpense1.Legends.Add(Legend2)
        resources.ApplyResources(Me.chartIncomeExpense1, "chartIncomeExpense1")
        Me.chartIncomeExpense1.Name = "chartIncomeExpense1"
        Me.chartIncomeExpense1.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.Bright
        Me.chartIncomeExpense1.PaletteCustomColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(184, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(127, Byte), Integer))}
        Series3.BorderColor = System.Drawing.Color.DarkGreen
        Series3.BorderWidth = 3
        Series3.ChartArea = "ChartArea1"
        Series3.CustomProperties = "IsXAxisQuantitative=False"
        Series3.IsValueShownAsLabel = True
        Series3.Legend = "Legend1"
        Series3.MarkerSize = 10
        Series3.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Diamond
        Series3.Name = "Series1"
        Series4.ChartArea = "ChartArea1"
        Series4.Legend = "Legend1"
        Series4.Name = "Series2"
        Me.chartIncomeExpense1.Series.Add(Series3)
        Me.chartIncomeExpense1.Series.Add(Series4)
        Me.grpDueToday.Controls.Add(Me.dgTransactions)
        resources.ApplyResources(Me.grpDueToday, "grpDueToday")
        Me.grpDueToday.Name = "grpDueToday"
        Me.grpDueToday.TabStop = False
        Me.dgTransactions.AllowUserToAddRows = False
        Me.dgTransactions.AllowUserToDeleteRows = False
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgTransactions.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle15
        Me.dgTransactions.BackgroundColor = System.Drawing.Color.White
        Me.dgTransactions.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgTransactions.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn6, Me.Customer_Supplier, Me.vchType, Me.vchNo, Me.TotalAmount, Me.DueAmount, Me.v_id})
        resources.ApplyResources(Me.dgTransactions, "dgTransactions")
        Me.dgTransactions.Name = "dgTransactions"
        Me.dgTransactions.ReadOnly = True
        Me.dgTransactions.RowHeadersVisible = False
        Me.dgTransactions.RowTemplate.Height = 30
        Me.dgTransactions.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewTextBoxColumn6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn6.FillWeight = 50.0!
        resources.ApplyResources(Me.DataGridViewTextBoxColumn6, "DataGridViewTextBoxColumn6")
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.Customer_Supplier.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.Customer_Supplier, "Customer_Supplier")
        Me.Customer_Supplier.Name = "Customer_Supplier"
        Me.Customer_Supplier.ReadOnly = True
        Me.vchType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.vchType, "vchType")
        Me.vchType.Name = "vchType"
        Me.vchType.ReadOnly = True
        Me.vchNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.vchNo, "vchNo")
        Me.vchNo.Name = "vchNo"
        Me.vchNo.ReadOnly = True
        Me.TotalAmount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.TotalAmount.DefaultCellStyle = DataGridViewCellStyle16
        Me.TotalAmount.FillWeight = 50.76143!
        resources.ApplyResources(Me.TotalAmount, "TotalAmount")
        Me.TotalAmount.Name = "TotalAmount"
        Me.TotalAmount.ReadOnly = True
        Me.DueAmount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DueAmount.DefaultCellStyle = DataGridViewCellStyle17
        resources.ApplyResources(Me.DueAmount, "DueAmount")
        Me.DueAmount.Name = "DueAmount"
        Me.DueAmount.ReadOnly = True
        resources.ApplyResources(Me.v_id, "v_id")
        Me.v_id.Name = "v_id"
        Me.v_id.ReadOnly = True
        Me.ToolStrip8.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdExitToday, Me.ToolStripSeparator2, Me.cmdRefreshToday, Me.ToolStripSeparator14})
        resources.ApplyResources(Me.ToolStrip8, "ToolStrip8")
        Me.ToolStrip8.Name = "ToolStrip8"
        resources.ApplyResources(Me.cmdExitToday, "cmdExitToday")
        Me.cmdExitToday.Name = "cmdExitToday"
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        resources.ApplyResources(Me.cmdRefreshToday, "cmdRefreshToday")
        Me.cmdRefreshToday.Name = "cmdRefreshToday"
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        resources.ApplyResources(Me.ToolStripSeparator14, "ToolStripSeparator14")
        Me.grpItemsAboutToFinish.Controls.Add(Me.dgItemsAboutToFinish)
        resources.ApplyResources(Me.grpItemsAboutToFinish, "grpItemsAboutToFinish")
        Me.grpItemsAboutToFinish.Name = "grpItemsAboutToFinish"
        Me.grpItemsAboutToFinish.TabStop = False
        Me.dgItemsAboutToFinish.AllowUserToAddRows = False
        Me.dgItemsAboutToFinish.AllowUserToDeleteRows = False
        DataGridViewCellStyle18.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgItemsAboutToFinish.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle18
        Me.dgItemsAboutToFinish.BackgroundColor = System.Drawing.Color.White
        Me.dgItemsAboutToFinish.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgItemsAboutToFinish.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.itemName, Me.unitsLeft, Me.defaultPurchasePrice})
        resources.ApplyResources(Me.dgItemsAboutToFinish, "dgItemsAboutToFinish")
        Me.dgItemsAboutToFinish.Name = "dgItemsAboutToFinish"
        Me.dgItemsAboutToFinish.ReadOnly = True
        Me.dgItemsAboutToFinish.RowHeadersVisible = False
        Me.dgItemsAboutToFinish.RowTemplate.Height = 30
        Me.dgItemsAboutToFinish.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.itemName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.itemName.FillWeight = 149.2386!
        resources.ApplyResources(Me.itemName, "itemName")
        Me.itemName.Name = "itemName"
        Me.itemName.ReadOnly = True
        Me.unitsLeft.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.unitsLeft.DefaultCellStyle = DataGridViewCellStyle19
        Me.unitsLeft.FillWeight = 50.76143!
        resources.ApplyResources(Me.unitsLeft, "unitsLeft")
        Me.unitsLeft.Name = "unitsLeft"
        Me.unitsLeft.ReadOnly = True
        Me.defaultPurchasePrice.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.defaultPurchasePrice.DefaultCellStyle = DataGridViewCellStyle20
        resources.ApplyResources(Me.defaultPurchasePrice, "defaultPurchasePrice")
        Me.defaultPurchasePrice.Name = "defaultPurchasePrice"
        Me.defaultPurchasePrice.ReadOnly = True
        Me.dgAccounts.AllowUserToAddRows = False
        Me.dgAccounts.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgAccounts.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgAccounts.BackgroundColor = System.Drawing.Color.White
        Me.dgAccounts.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgAccounts.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Amount})
        resources.ApplyResources(Me.dgAccounts, "dgAccounts")
        Me.dgAccounts.Name = "dgAccounts"
        Me.dgAccounts.ReadOnly = True
        Me.dgAccounts.RowHeadersVisible = False
        Me.dgAccounts.RowTemplate.Height = 30
        Me.dgAccounts.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Column1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column1.FillWeight = 149.2386!
        resources.ApplyResources(Me.Column1, "Column1")
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Amount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Amount.DefaultCellStyle = DataGridViewCellStyle2
        Me.Amount.FillWeight = 50.76143!
        resources.ApplyResources(Me.Amount, "Amount")
        Me.Amount.Name = "Amount"
        Me.Amount.ReadOnly = True
        ChartArea6.AlignmentOrientation = System.Windows.Forms.DataVisualization.Charting.AreaAlignmentOrientations.All
        ChartArea6.Area3DStyle.Inclination = 45
        ChartArea6.Area3DStyle.LightStyle = System.Windows.Forms.DataVisualization.Charting.LightStyle.None
        ChartArea6.AxisX.MajorGrid.LineWidth = 0
        ChartArea6.AxisX.MinorGrid.LineWidth = 0
        ChartArea6.AxisY.MajorGrid.LineWidth = 0
        ChartArea6.Name = "ChartArea1"
        Me.chartCashFlow1.ChartAreas.Add(ChartArea6)
        resources.ApplyResources(Me.chartCashFlow1, "chartCashFlow1")
        Me.chartCashFlow1.Name = "chartCashFlow1"
        Me.chartCashFlow1.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.Light
        Me.chartCashFlow1.PaletteCustomColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(184, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(127, Byte), Integer))}
        Series5.BorderColor = System.Drawing.Color.DarkGreen
        Series5.BorderWidth = 3
        Series5.ChartArea = "ChartArea1"
        Series5.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Area
        Series5.CustomProperties = "IsXAxisQuantitative=False"
        Series5.IsValueShownAsLabel = True
        Series5.MarkerSize = 10
        Series5.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Diamond
        Series5.Name = "Series1"
        Me.chartCashFlow1.Series.Add(Series5)
        Me.chartCashFlow1.SuppressExceptions = True
        resources.ApplyResources(Me.lblCompanyName, "lblCompanyName")
        Me.lblCompanyName.ForeColor = System.Drawing.Color.Black
        Me.lblCompanyName.Name = "lblCompanyName"
        Me.cmdUnpaidInvoiceBal.BackColor = System.Drawing.Color.SandyBrown
        Me.cmdUnpaidInvoiceBal.FlatAppearance.BorderSize = 0
        resources.ApplyResources(Me.cmdUnpaidInvoiceBal, "cmdUnpaidInvoiceBal")
        Me.cmdUnpaidInvoiceBal.ForeColor = System.Drawing.Color.White
        Me.cmdUnpaidInvoiceBal.Name = "cmdUnpaidInvoiceBal"
        Me.cmdUnpaidInvoiceBal.UseVisualStyleBackColor = False
        Me.cmdUnpaidInvoiceLabel.BackColor = System.Drawing.Color.SandyBrown
        Me.cmdUnpaidInvoiceLabel.FlatAppearance.BorderSize = 0
        resources.ApplyResources(Me.cmdUnpaidInvoiceLabel, "cmdUnpaidInvoiceLabel")
        Me.cmdUnpaidInvoiceLabel.ForeColor = System.Drawing.Color.White
        Me.cmdUnpaidInvoiceLabel.Name = "cmdUnpaidInvoiceLabel"
        Me.cmdUnpaidInvoiceLabel.UseVisualStyleBackColor = False
        Me.cmdUnpaidInvoiceCount.BackColor = System.Drawing.Color.SandyBrown
        Me.cmdUnpaidInvoiceCount.FlatAppearance.BorderSize = 0
        resources.ApplyResources(Me.cmdUnpaidInvoiceCount, "cmdUnpaidInvoiceCount")
        Me.cmdUnpaidInvoiceCount.ForeColor = System.Drawing.Color.White
        Me.cmdUnpaidInvoiceCount.Name = "cmdUnpaidInvoiceCount"
        Me.cmdUnpaidInvoiceCount.UseVisualStyleBackColor = False
        resources.ApplyResources(Me.lblToday, "lblToday")
        Me.lblToday.ForeColor = System.Drawing.Color.Green
        Me.lblToday.Name = "lblToday"
        Me.cmdOverdueInvoiceBal.BackColor = System.Drawing.Color.IndianRed
        Me.cmdOverdueInvoiceBal.FlatAppearance.BorderSize = 0
        resources.ApplyResources(Me.cmdOverdueInvoiceBal, "cmdOverdueInvoiceBal")
        Me.cmdOverdueInvoiceBal.ForeColor = System.Drawing.Color.White
        Me.cmdOverdueInvoiceBal.Name = "cmdOverdueInvoiceBal"
        Me.cmdOverdueInvoiceBal.UseVisualStyleBackColor = False
        Me.cmdOverdueInvoiceCount.BackColor = System.Drawing.Color.IndianRed
        Me.cmdOverdueInvoiceCount.FlatAppearance.BorderSize = 0
        resources.ApplyResources(Me.cmdOverdueInvoiceCount, "cmdOverdueInvoiceCount")
        Me.cmdOverdueInvoiceCount.ForeColor = System.Drawing.Color.White
        Me.cmdOverdueInvoiceCount.Name = "cmdOverdueInvoiceCount"
        Me.cmdOverdueInvoiceCount.UseVisualStyleBackColor = False
        Me.cmdOverdueInvoiceLabel.BackColor = System.Drawing.Color.IndianRed
        Me.cmdOverdueInvoiceLabel.FlatAppearance.BorderSize = 0
        resources.ApplyResources(Me.cmdOverdueInvoiceLabel, "cmdOverdueInvoiceLabel")
        Me.cmdOverdueInvoiceLabel.ForeColor = System.Drawing.Color.White
        Me.cmdOverdueInvoiceLabel.Name = "cmdOverdueInvoiceLabel"
        Me.cmdOverdueInvoiceLabel.UseVisualStyleBackColor = False
        ChartArea1.AlignmentOrientation = System.Windows.Forms.DataVisualization.Charting.AreaAlignmentOrientations.All
        ChartArea1.Area3DStyle.Inclination = 45
        ChartArea1.Area3DStyle.LightStyle = System.Windows.Forms.DataVisualization.Charting.LightStyle.None
        ChartArea1.AxisX.MajorGrid.LineWidth = 0
        ChartArea1.AxisX.MinorGrid.LineWidth = 0
        ChartArea1.AxisY.MajorGrid.LineWidth = 0
        ChartArea1.Name = "ChartArea1"
        Me.chartTopExpenses1.ChartAreas.Add(ChartArea1)
        Legend3.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom
        Legend3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend3.IsTextAutoFit = False
        Legend3.Name = "Legend1"
        Legend3.TableStyle = System.Windows.Forms.DataVisualization.Charting.LegendTableStyle.Tall
        Me.chartTopExpenses1.Legends.Add(Legend3)
        resources.ApplyResources(Me.chartTopExpenses1, "chartTopExpenses1")
        Me.chartTopExpenses1.Name = "chartTopExpenses1"
        Me.chartTopExpenses1.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.Pastel
        Me.chartTopExpenses1.PaletteCustomColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(184, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(127, Byte), Integer))}
        Series6.BorderColor = System.Drawing.Color.White
        Series6.ChartArea = "ChartArea1"
        Series6.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Pie
        Series6.CustomProperties = "IsXAxisQuantitative=False"
        Series6.IsValueShownAsLabel = True
        Series6.Legend = "Legend1"
        Series6.MarkerSize = 10
        Series6.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Diamond
        Series6.Name = "Series1"
        Me.chartTopExpenses1.Series.Add(Series6)
        Me.chartTopExpenses1.SuppressExceptions = True
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.LightSlateGray
        Me.ImageList2.Images.SetKeyName(0, "settings")
        Me.ImageList2.Images.SetKeyName(1, "customers")
        Me.ImageList2.Images.SetKeyName(2, "suppliers")
        Me.ImageList2.Images.SetKeyName(3, "accounts")
        Me.ImageList2.Images.SetKeyName(4, "warehouse")
        Me.ImageList2.Images.SetKeyName(5, "reports")
        Me.ImageList2.Images.SetKeyName(6, "transactions")
        Me.ImageList2.Images.SetKeyName(7, "services")
        Me.ImageList2.Images.SetKeyName(8, "profitloss")
        Me.ImageList2.Images.SetKeyName(9, "balancesheet")
        Me.ImageList2.Images.SetKeyName(10, "daybook")
        Me.ImageList2.Images.SetKeyName(11, "cashflow")
        Me.ImageList2.Images.SetKeyName(12, "ledger")
        Me.ImageList2.Images.SetKeyName(13, "salesregister")
        Me.ImageList2.Images.SetKeyName(14, "items")
        Me.ImageList2.Images.SetKeyName(15, "dashboard")
        Me.ImageList2.Images.SetKeyName(16, "rupee3")
        Me.ImageList2.Images.SetKeyName(17, "sync-black")
        Me.ImageList2.Images.SetKeyName(18, "sync-red")
        Me.panelStockAccount.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.panelStockAccount.Controls.Add(Me.ToolStrip6)
        Me.panelStockAccount.Controls.Add(Me.lblStockNote)
        Me.panelStockAccount.Controls.Add(Me.Label8)
        Me.panelStockAccount.Controls.Add(Me.txtSearchStock)
        Me.panelStockAccount.Controls.Add(Me.Label9)
        Me.panelStockAccount.Controls.Add(Me.dgStock)
        resources.ApplyResources(Me.panelStockAccount, "panelStockAccount")
        Me.panelStockAccount.Name = "panelStockAccount"
        Me.ToolStrip6.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton6, Me.ToolStripSeparator11, Me.cmdAddStock, Me.ToolStripSeparator12, Me.cmdDetailedStock})
        resources.ApplyResources(Me.ToolStrip6, "ToolStrip6")
        Me.ToolStrip6.Name = "ToolStrip6"
        resources.ApplyResources(Me.ToolStripButton6, "ToolStripButton6")
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        resources.ApplyResources(Me.ToolStripSeparator11, "ToolStripSeparator11")
        resources.ApplyResources(Me.cmdAddStock, "cmdAddStock")
        Me.cmdAddStock.Name = "cmdAddStock"
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        resources.ApplyResources(Me.ToolStripSeparator12, "ToolStripSeparator12")
        Me.cmdDetailedStock.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.cmdDetailedStock, "cmdDetailedStock")
        Me.cmdDetailedStock.Name = "cmdDetailedStock"
        resources.ApplyResources(Me.lblStockNote, "lblStockNote")
        Me.lblStockNote.ForeColor = System.Drawing.Color.Maroon
        Me.lblStockNote.Name = "lblStockNote"
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Name = "Label8"
        Me.txtSearchStock.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtSearchStock, "txtSearchStock")
        Me.txtSearchStock.Name = "txtSearchStock"
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Name = "Label9"
        Me.dgStock.AllowUserToAddRows = False
        Me.dgStock.AllowUserToDeleteRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(207, Byte), Integer))
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Black
        Me.dgStock.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.dgStock, "dgStock")
        Me.dgStock.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.dgStock.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgStock.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgStock.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgStock.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgStock.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn4, Me._date, Me.DataGridViewTextBoxColumn5, Me.id})
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.LightSlateGray
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgStock.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgStock.GridColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.dgStock.MultiSelect = False
        Me.dgStock.Name = "dgStock"
        Me.dgStock.ReadOnly = True
        Me.dgStock.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgStock.RowHeadersVisible = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(207, Byte), Integer))
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        Me.dgStock.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgStock.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn4.FillWeight = 150.0!
        resources.ApplyResources(Me.DataGridViewTextBoxColumn4, "DataGridViewTextBoxColumn4")
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me._date.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me._date, "_date")
        Me._date.Name = "_date"
        Me._date.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn5.FillWeight = 120.0!
        resources.ApplyResources(Me.DataGridViewTextBoxColumn5, "DataGridViewTextBoxColumn5")
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        resources.ApplyResources(Me.id, "id")
        Me.id.Name = "id"
        Me.id.ReadOnly = True
        Me.panelWarehouse.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.panelWarehouse.Controls.Add(Me.ToolStrip7)
        Me.panelWarehouse.Controls.Add(Me.Label10)
        Me.panelWarehouse.Controls.Add(Me.Label11)
        Me.panelWarehouse.Controls.Add(Me.txtSearchWarehouse)
        Me.panelWarehouse.Controls.Add(Me.Label12)
        Me.panelWarehouse.Controls.Add(Me.dgWarehouse)
        resources.ApplyResources(Me.panelWarehouse, "panelWarehouse")
        Me.panelWarehouse.Name = "panelWarehouse"
        Me.ToolStrip7.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton7, Me.ToolStripSeparator13, Me.cmdAddWarehouse})

    End Sub
End Class
