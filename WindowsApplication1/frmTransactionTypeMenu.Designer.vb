<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTransactionTypeMenu
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.TransactionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateExpenseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateIncomeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalesInvoiceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeliveryChallanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PurchaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReceiptFromCustomerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PaymentToSupplierToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewAllTransactionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManufacturingJournalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel11 = New System.Windows.Forms.ToolStripLabel()
        Me.CreateManufacturingJournal = New System.Windows.Forms.ToolStripButton()
        Me.ViewManufacturingJournal = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TransactionsToolStripMenuItem, Me.ManufacturingJournalToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(420, 24)
        Me.MenuStrip1.TabIndex = 0
        '
        'TransactionsToolStripMenuItem
        '
        Me.TransactionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreateExpenseToolStripMenuItem, Me.CreateIncomeToolStripMenuItem, Me.SalesInvoiceToolStripMenuItem, Me.DeliveryChallanToolStripMenuItem, Me.PurchaseToolStripMenuItem, Me.ReceiptFromCustomerToolStripMenuItem, Me.PaymentToSupplierToolStripMenuItem, Me.ViewAllTransactionsToolStripMenuItem})
        Me.TransactionsToolStripMenuItem.Name = "TransactionsToolStripMenuItem"
        Me.TransactionsToolStripMenuItem.Text = "Transactions"
        '
        'CreateExpenseToolStripMenuItem
        '
        Me.CreateExpenseToolStripMenuItem.Name = "CreateExpenseToolStripMenuItem"
        Me.CreateExpenseToolStripMenuItem.Text = "Expense"
        '
        'CreateIncomeToolStripMenuItem
        '
        Me.CreateIncomeToolStripMenuItem.Name = "CreateIncomeToolStripMenuItem"
        Me.CreateIncomeToolStripMenuItem.Text = "Income"
        '
        'SalesInvoiceToolStripMenuItem
        '
        Me.SalesInvoiceToolStripMenuItem.Name = "SalesInvoiceToolStripMenuItem"
        Me.SalesInvoiceToolStripMenuItem.Text = "Sales Invoice"
        '
        'DeliveryChallanToolStripMenuItem
        '
        Me.DeliveryChallanToolStripMenuItem.Name = "DeliveryChallanToolStripMenuItem"
        Me.DeliveryChallanToolStripMenuItem.Text = "Delivery Challan"
        '
        'PurchaseToolStripMenuItem
        '
        Me.PurchaseToolStripMenuItem.Name = "PurchaseToolStripMenuItem"
        Me.PurchaseToolStripMenuItem.Text = "Purchase"
        '
        'ReceiptFromCustomerToolStripMenuItem
        '
        Me.ReceiptFromCustomerToolStripMenuItem.Name = "ReceiptFromCustomerToolStripMenuItem"
        Me.ReceiptFromCustomerToolStripMenuItem.Text = "Receipt From Customer"
        '
        'PaymentToSupplierToolStripMenuItem
        '
        Me.PaymentToSupplierToolStripMenuItem.Name = "PaymentToSupplierToolStripMenuItem"
        Me.PaymentToSupplierToolStripMenuItem.Text = "Payment To Supplier"
        '
        'ViewAllTransactionsToolStripMenuItem
        '
        Me.ViewAllTransactionsToolStripMenuItem.Name = "ViewAllTransactionsToolStripMenuItem"
        Me.ViewAllTransactionsToolStripMenuItem.Text = "View All Transactions"
        '
        'ManufacturingJournalToolStripMenuItem
        '
        Me.ManufacturingJournalToolStripMenuItem.Name = "ManufacturingJournalToolStripMenuItem"
        Me.ManufacturingJournalToolStripMenuItem.Text = "Manufacturing Journal"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel11, Me.CreateManufacturingJournal, Me.ViewManufacturingJournal})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(420, 25)
        Me.ToolStrip1.TabIndex = 1
        '
        'ToolStripLabel11
        '
        Me.ToolStripLabel11.Name = "ToolStripLabel11"
        Me.ToolStripLabel11.Text = "Manufacturing Journal"
        '
        'CreateManufacturingJournal
        '
        Me.CreateManufacturingJournal.Name = "CreateManufacturingJournal"
        Me.CreateManufacturingJournal.Text = "Create"
        Me.CreateManufacturingJournal.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'ViewManufacturingJournal
        '
        Me.ViewManufacturingJournal.Name = "ViewManufacturingJournal"
        Me.ViewManufacturingJournal.Text = "View"
        Me.ViewManufacturingJournal.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'frmTransactionTypeMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(420, 60)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTransactionTypeMenu"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Transactions"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents TransactionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateExpenseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateIncomeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalesInvoiceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeliveryChallanToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PurchaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReceiptFromCustomerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PaymentToSupplierToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewAllTransactionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManufacturingJournalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel11 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents CreateManufacturingJournal As System.Windows.Forms.ToolStripButton
    Friend WithEvents ViewManufacturingJournal As System.Windows.Forms.ToolStripButton
End Class
