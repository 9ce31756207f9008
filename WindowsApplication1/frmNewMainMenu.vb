' Declares one part of a designer-generated WinForms form class: the control references and
' per-form state that the main window works with. The controls include report date pickers and a
' report selector, a subscription login panel, search boxes with DataGridViews for services,
' stock, warehouses, accounts and transactions, two charts, and a set of settings menu items. Each
' control field from panelReports through ToolStripButtonBK_Offer is declared WithEvents, so
' handlers in any part of the class can attach to its events through Handles clauses. The
' remaining fields hold paths, flags and two DataTables, and none is initialized here, so each
' starts at its type's default until assigned. Shared fields keep one value for the whole
' application instead of one per form instance.
Imports System.Data.SQLite
Imports Newtonsoft.Json
Imports System.Data
Imports System.Math
Imports System.IO.Directory

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmNewMainMenu
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are Public WithEvents, other forms and modules can reach each control,
    ''' and assigning a new object to a field moves Handles-bound handlers from the old control to
    ''' the new one.
    ''' </summary>
    Public WithEvents panelReports As System.Windows.Forms.Panel
    Public WithEvents cmbReports As System.Windows.Forms.ComboBox
    Public WithEvents lblReport As System.Windows.Forms.Label
    Public WithEvents calToDate As System.Windows.Forms.DateTimePicker
    Public WithEvents calFromDate As System.Windows.Forms.DateTimePicker
    Public WithEvents lblSelectReport As System.Windows.Forms.Label
    Public WithEvents lblToDate As System.Windows.Forms.Label
    Public WithEvents lblFromDate As System.Windows.Forms.Label
    Public WithEvents cmdDisplayReport As System.Windows.Forms.Button
    Public WithEvents panelSubscriptionLogin As System.Windows.Forms.Panel
    Public WithEvents cmdLoginPanelSubscriptionButton As System.Windows.Forms.Button
    Public WithEvents cmdLoginPanelCancelButton As System.Windows.Forms.Button
    Public WithEvents txtSubscriptionPassword As System.Windows.Forms.TextBox
    Public WithEvents txtSubscriptionUsername As System.Windows.Forms.TextBox
    Public WithEvents lblSubscriptionPassword As System.Windows.Forms.Label
    Public WithEvents lblUserName As System.Windows.Forms.Label
    Public WithEvents split3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents panelService As System.Windows.Forms.Panel
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents txtSearchService As System.Windows.Forms.TextBox
    Public WithEvents cmdRefreshService As System.Windows.Forms.PictureBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents dgService As System.Windows.Forms.DataGridView
    Public WithEvents charts As System.Windows.Forms.TabControl
    ''' <summary>
    ''' Unlike the Public fields around them, Friend fields can be reached only by code in the same
    ''' assembly; WithEvents works the same either way.
    ''' </summary>
    Friend WithEvents HttpsbookkeeperappnetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SupportbookkeeperappnetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents panelStockAccount As System.Windows.Forms.Panel
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents txtSearchStock As System.Windows.Forms.TextBox
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents dgStock As System.Windows.Forms.DataGridView
    Public WithEvents panelWarehouse As System.Windows.Forms.Panel
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents txtSearchWarehouse As System.Windows.Forms.TextBox
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents dgWarehouse As System.Windows.Forms.DataGridView
    Public WithEvents lblToday As System.Windows.Forms.Label
    Public WithEvents dgAccounts As System.Windows.Forms.DataGridView
    Public WithEvents lblCompanyName As System.Windows.Forms.Label
    Public WithEvents panelToday As System.Windows.Forms.Panel
    ''' <summary>
    ''' Chart comes from System.Windows.Forms.DataVisualization, so the project needs a reference to
    ''' that assembly for these declarations to compile.
    ''' </summary>
    Public WithEvents chartTopExpenses1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Public WithEvents dgTransactions As System.Windows.Forms.DataGridView
    Public WithEvents grpDueToday As System.Windows.Forms.GroupBox
    Public WithEvents chartIncomeExpense1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Public WithEvents dgItemsAboutToFinish As System.Windows.Forms.DataGridView
    Public WithEvents grpItemsAboutToFinish As System.Windows.Forms.GroupBox
    Public WithEvents ToolStrip8 As System.Windows.Forms.ToolStrip
    ''' <summary>
    ''' This is declared as a SplitContainer, so it exposes Panel1, Panel2 and a movable splitter
    ''' rather than a single content area.
    ''' </summary>
    Public WithEvents panelSidebar As System.Windows.Forms.SplitContainer
    Public WithEvents PeriodToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents grpBestSellingItems As System.Windows.Forms.GroupBox
    Public WithEvents dgBestSellingItems As System.Windows.Forms.DataGridView
    Public WithEvents ItemBarcodePrintingBetaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents NumberOfItemsPerPageToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ToolStripComboBox hosts a ComboBox inside a menu or tool strip, and its choices are read
    ''' through Items and SelectedItem like a normal combo box.
    ''' </summary>
    Public WithEvents cmbNoOfItemsPerPage As System.Windows.Forms.ToolStripComboBox
    Public WithEvents DisplayLast3ReceiptPaymentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents DecimalPlaceQuantityToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cmbDecimalPlaceQty As System.Windows.Forms.ToolStripComboBox
    Public WithEvents TransactionsSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents TemplateSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents DisplayColumnOfRateInclusiveOfTaxToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents DisplayColumnOfDiscountAmountToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents panelOpenCompany As System.Windows.Forms.Panel
    Public WithEvents ToolStrip9 As System.Windows.Forms.ToolStrip
    Public WithEvents ToolStripButton9 As System.Windows.Forms.ToolStripButton
    Public WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents cmdOpenCompanyDropboxFromPanel As System.Windows.Forms.Button
    Public WithEvents cmdOpenCompanyFromPanel As System.Windows.Forms.Button
    Public WithEvents cmdNewCompanyFromPanel As System.Windows.Forms.Button
    Public WithEvents GSTR1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents EmailSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents BackupCompanyOnEmailToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents DisplayConfirmationMessageToDeleteItemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents EnableSalespersonInInvoiceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents txtNepaliToDate As System.Windows.Forms.TextBox
    Public WithEvents txtNepaliFromDate As System.Windows.Forms.TextBox
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents itemContextMenu As System.Windows.Forms.ContextMenuStrip
    Public WithEvents EditToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents DeleteToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ViewLedgerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents DisplayNarrationBuyerDetailsInTransactionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlProgress As System.Windows.Forms.Panel
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents ToolStripMenuItemPartnerDetails As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemPartnerContactNumber As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemPartnerWhatsAppNumber As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemPartnerEmailId As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemPartnerCompanyName As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemPartnerName As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BookKeeperWebToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FetchCompanyFromBKWebToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SyncfrequencyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripComboBoxSyncFrequency As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator24 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonNewUpdateAvailable As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonBK_Offer As System.Windows.Forms.ToolStripButton

    ''' <summary>
    ''' A Const is fixed at compile time and its value is copied into any code that reads it, so
    ''' changing 1030 means recompiling every assembly that uses it.
    ''' </summary>
    Public Const NewMainMenu_FormCode As Integer = 1030
    ''' <summary>
    ''' This is not initialized here, so it stays False until some code sets it.
    ''' </summary>
    Public updatePending As Boolean

    Private showNewDialogForOpenCompany As Boolean
    Private oldCurrencySymbol As String
    ''' <summary>
    ''' Point is a structure, so this holds (0, 0) rather than Nothing before assignment;
    ''' itemRowIndex likewise starts at 0.
    ''' </summary>
    Private clickLocItem As Point
    Private itemRowIndex As Integer

    ''' <summary>
    ''' Because it is Shared, one value is seen by every instance of the form and can be read
    ''' through the class name without an instance.
    ''' </summary>
    Public Shared fname As String

    Public applicationFolder As String

    Public myDocumentPath As String
    Public myDocumentBackupPath As String
    Public myDocumentAddonPath As String


    Public alterCompany As Boolean

    ''' <summary>
    ''' Decimal keeps base-10 digits exactly, so a value like 0.1 adds without binary rounding
    ''' drift. As a Shared field it starts at 0 and keeps its value across form instances.
    ''' </summary>
    Public Shared glbNetProfitLoss As Decimal

    Public myDocumentServerMainDbPath As String
    ''' <summary>
    ''' This Shared string holds Nothing until assigned, so code that reads it before any assignment
    ''' gets Nothing.
    ''' </summary>
    Public Shared autoSyncFormReplacedFile As String
    Public currentPanelName As String
    Public detailedStock As Boolean
    Public alteredItemName As String

    ''' <summary>
    ''' DateTime is a structure, so until it is assigned this holds DateTime.MinValue, never
    ''' Nothing.
    ''' </summary>
    Private bkOpenedDate As DateTime

    ''' <summary>
    ''' At class level, Dim declares a Private field. ArrayList stores its elements as Object, so
    ''' reads need a cast, and the field is Nothing until an ArrayList instance is created.
    ''' </summary>
    Dim arrAddOnRpt As ArrayList


    ''' <summary>
    ''' Both tables start as Nothing, so each must be created or filled before its Rows or Columns
    ''' are touched.
    ''' </summary>
    Private dtInventoryMainData As DataTable
    Private dtInventoryBufferData As DataTable

End Class
