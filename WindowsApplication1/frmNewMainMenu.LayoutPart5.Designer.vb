Partial Class frmNewMainMenu
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNewMainMenu))
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        resources.ApplyResources(Me.ToolStrip7, "ToolStrip7")
        Me.ToolStrip7.Name = "ToolStrip7"
        resources.ApplyResources(Me.ToolStripButton7, "ToolStripButton7")
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        resources.ApplyResources(Me.ToolStripSeparator13, "ToolStripSeparator13")
        resources.ApplyResources(Me.cmdAddWarehouse, "cmdAddWarehouse")
        Me.cmdAddWarehouse.Name = "cmdAddWarehouse"
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.Color.Maroon
        Me.Label10.Name = "Label10"
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Name = "Label11"
        Me.txtSearchWarehouse.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtSearchWarehouse, "txtSearchWarehouse")
        Me.txtSearchWarehouse.Name = "txtSearchWarehouse"
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Name = "Label12"
        Me.dgWarehouse.AllowUserToAddRows = False
        Me.dgWarehouse.AllowUserToDeleteRows = False
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(207, Byte), Integer))
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.Black
        Me.dgWarehouse.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.dgWarehouse, "dgWarehouse")
        Me.dgWarehouse.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.dgWarehouse.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgWarehouse.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgWarehouse.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgWarehouse.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgWarehouse.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.wName, Me.wAddress, Me.wId})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.LightSlateGray
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgWarehouse.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgWarehouse.GridColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.dgWarehouse.MultiSelect = False
        Me.dgWarehouse.Name = "dgWarehouse"
        Me.dgWarehouse.ReadOnly = True
        Me.dgWarehouse.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgWarehouse.RowHeadersVisible = False
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(207, Byte), Integer))
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.Black
        Me.dgWarehouse.RowsDefaultCellStyle = DataGridViewCellStyle9
        Me.dgWarehouse.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.wName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.wName.FillWeight = 150.0!
        resources.ApplyResources(Me.wName, "wName")
        Me.wName.Name = "wName"
        Me.wName.ReadOnly = True
        Me.wAddress.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.wAddress.FillWeight = 150.0!
        resources.ApplyResources(Me.wAddress, "wAddress")
        Me.wAddress.Name = "wAddress"
        Me.wAddress.ReadOnly = True
        resources.ApplyResources(Me.wId, "wId")
        Me.wId.Name = "wId"
        Me.wId.ReadOnly = True
        Me.panelOpenCompany.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.panelOpenCompany.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelOpenCompany.Controls.Add(Me.cmdOpenCompanyDropboxFromPanel)
        Me.panelOpenCompany.Controls.Add(Me.cmdOpenCompanyFromPanel)
        Me.panelOpenCompany.Controls.Add(Me.cmdNewCompanyFromPanel)
        Me.panelOpenCompany.Controls.Add(Me.ToolStrip9)
        resources.ApplyResources(Me.panelOpenCompany, "panelOpenCompany")
        Me.panelOpenCompany.Name = "panelOpenCompany"
        resources.ApplyResources(Me.cmdOpenCompanyDropboxFromPanel, "cmdOpenCompanyDropboxFromPanel")
        Me.cmdOpenCompanyDropboxFromPanel.Name = "cmdOpenCompanyDropboxFromPanel"
        Me.cmdOpenCompanyDropboxFromPanel.UseVisualStyleBackColor = True
        Me.cmdOpenCompanyFromPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(207, Byte), Integer))
        resources.ApplyResources(Me.cmdOpenCompanyFromPanel, "cmdOpenCompanyFromPanel")
        Me.cmdOpenCompanyFromPanel.Name = "cmdOpenCompanyFromPanel"
        Me.cmdOpenCompanyFromPanel.UseVisualStyleBackColor = False
        resources.ApplyResources(Me.cmdNewCompanyFromPanel, "cmdNewCompanyFromPanel")
        Me.cmdNewCompanyFromPanel.Name = "cmdNewCompanyFromPanel"
        Me.cmdNewCompanyFromPanel.UseVisualStyleBackColor = True
        Me.ToolStrip9.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton9, Me.ToolStripSeparator15})
        resources.ApplyResources(Me.ToolStrip9, "ToolStrip9")
        Me.ToolStrip9.Name = "ToolStrip9"
        resources.ApplyResources(Me.ToolStripButton9, "ToolStripButton9")
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        resources.ApplyResources(Me.ToolStripSeparator15, "ToolStripSeparator15")
        Me.itemContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditToolStripMenuItem1, Me.DeleteToolStripMenuItem1, Me.ToolStripSeparator17, Me.CreateDuplicateToolStripMenuItem1, Me.ToolStripSeparator16, Me.ViewLedgerToolStripMenuItem})
        Me.itemContextMenu.Name = "accountsContextMenu"
        resources.ApplyResources(Me.itemContextMenu, "itemContextMenu")
        resources.ApplyResources(Me.EditToolStripMenuItem1, "EditToolStripMenuItem1")
        Me.EditToolStripMenuItem1.Name = "EditToolStripMenuItem1"
        resources.ApplyResources(Me.DeleteToolStripMenuItem1, "DeleteToolStripMenuItem1")
        Me.DeleteToolStripMenuItem1.Name = "DeleteToolStripMenuItem1"
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        resources.ApplyResources(Me.ToolStripSeparator17, "ToolStripSeparator17")
        Me.CreateDuplicateToolStripMenuItem1.Name = "CreateDuplicateToolStripMenuItem1"
        resources.ApplyResources(Me.CreateDuplicateToolStripMenuItem1, "CreateDuplicateToolStripMenuItem1")
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        resources.ApplyResources(Me.ToolStripSeparator16, "ToolStripSeparator16")
        resources.ApplyResources(Me.ViewLedgerToolStripMenuItem, "ViewLedgerToolStripMenuItem")
        Me.ViewLedgerToolStripMenuItem.Name = "ViewLedgerToolStripMenuItem"
        resources.ApplyResources(Me.i_image, "i_image")
        Me.i_image.Name = "i_image"
        Me.i_image.TabStop = False
        Me.syncTimer.Interval = 10000
        Me.syncTimerThread.WorkerSupportsCancellation = True
        Me.syncTimerThread2.WorkerSupportsCancellation = True
        resources.ApplyResources(Me.pbBookDemo, "pbBookDemo")
        Me.pbBookDemo.Name = "pbBookDemo"
        Me.pbBookDemo.TabStop = False
        resources.ApplyResources(Me.pnlProgress, "pnlProgress")
        Me.pnlProgress.Controls.Add(Me.ProgressBar1)
        Me.pnlProgress.Name = "pnlProgress"
        resources.ApplyResources(Me.ProgressBar1, "ProgressBar1")
        Me.ProgressBar1.Name = "ProgressBar1"
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.Controls.Add(Me.pnlProgress)
        Me.Controls.Add(Me.pbBookDemo)
        Me.Controls.Add(Me.charts)
        Me.Controls.Add(Me.panelReports)
        Me.Controls.Add(Me.panelSubscriptionLogin)
        Me.Controls.Add(Me.panelOpenCompany)
        Me.Controls.Add(Me.panelSidebar)
        Me.Controls.Add(Me.panelStockAccount)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.i_image)
        Me.Controls.Add(Me.panelMenu)
        Me.Controls.Add(Me.mainMenu)
        Me.Controls.Add(Me.panelWarehouse)
        Me.Controls.Add(Me.panelService)
        Me.Controls.Add(Me.panelInventoryItems)
        Me.Controls.Add(Me.panelUnitOfMeasure)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.mainMenu
        Me.Name = "frmNewMainMenu"
        Me.panelSidebar.Panel1.ResumeLayout(False)
        Me.panelSidebar.Panel2.ResumeLayout(False)
        Me.panelSidebar.Panel2.PerformLayout()
        CType(Me.panelSidebar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelSidebar.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ToolStrip10.ResumeLayout(False)
        Me.ToolStrip10.PerformLayout()
        Me.panelShortcuts.ResumeLayout(False)
        Me.panelShortcuts.PerformLayout()
        Me.panelMenu.ResumeLayout(False)
        CType(Me.dgMenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mainMenu.ResumeLayout(False)
        Me.mainMenu.PerformLayout()
        CType(Me.dgUnitOfMeasure, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelUnitOfMeasure.ResumeLayout(False)
        Me.panelUnitOfMeasure.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        CType(Me.cmdRefreshUnitOfMeasure, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgInventoryItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelInventoryItems.ResumeLayout(False)
        Me.panelInventoryItems.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.panelReports.ResumeLayout(False)
        Me.panelReports.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.panelGSTRReports.ResumeLayout(False)
        Me.panelGSTRReports.PerformLayout()
        Me.panelGroup1.ResumeLayout(False)
        Me.panelGroup2.ResumeLayout(False)
        Me.panelGroup3.ResumeLayout(False)
        Me.ToolStrip5.ResumeLayout(False)
        Me.ToolStrip5.PerformLayout()
        Me.panelSubscriptionLogin.ResumeLayout(False)
        Me.panelSubscriptionLogin.PerformLayout()
        Me.panelService.ResumeLayout(False)
        Me.panelService.PerformLayout()
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        CType(Me.cmdRefreshService, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgService, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.charts.ResumeLayout(False)
        Me.today.ResumeLayout(False)
        Me.panelToday.ResumeLayout(False)
        Me.panelToday.PerformLayout()
        Me.grpBestSellingItems.ResumeLayout(False)
        CType(Me.dgBestSellingItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chartIncomeExpense1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDueToday.ResumeLayout(False)
        CType(Me.dgTransactions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip8.ResumeLayout(False)
        Me.ToolStrip8.PerformLayout()
        Me.grpItemsAboutToFinish.ResumeLayout(False)
        CType(Me.dgItemsAboutToFinish, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgAccounts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chartCashFlow1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chartTopExpenses1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelStockAccount.ResumeLayout(False)
        Me.panelStockAccount.PerformLayout()
        Me.ToolStrip6.ResumeLayout(False)
        Me.ToolStrip6.PerformLayout()
        CType(Me.dgStock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelWarehouse.ResumeLayout(False)
        Me.panelWarehouse.PerformLayout()
        Me.ToolStrip7.ResumeLayout(False)
        Me.ToolStrip7.PerformLayout()
        CType(Me.dgWarehouse, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelOpenCompany.ResumeLayout(False)
        Me.panelOpenCompany.PerformLayout()
        Me.ToolStrip9.ResumeLayout(False)
        Me.ToolStrip9.PerformLayout()
        Me.itemContextMenu.ResumeLayout(False)
        CType(Me.i_image, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbBookDemo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlProgress.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
