' Declares the fields of a partial Windows Forms form that sets a grid of source items against a
' grid of manufactured items, with text boxes for costs, expenses, balances and a multiplier. It
' also holds the per-instance state the form keeps: four string lists per side (name, description,
' barcode, SKU), public edit and duplicate flags, location values and timestamp settings. The
' constructor builds the controls through InitializeComponent, and Dispose releases the component
' container before the base form.
Imports System.Data.SQLite
Imports System.Windows.Forms.DataVisualization.Charting

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmManufacturingJournal
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers bind to these controls through Handles clauses.
    ''' </summary>
    Friend WithEvents dgSourceItems As System.Windows.Forms.DataGridView
    Friend WithEvents dgManufacturedItems As System.Windows.Forms.DataGridView
    Friend WithEvents lblSourceUnitsLeft As System.Windows.Forms.Label
    Friend WithEvents lblManufacturedUnitsLeft As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QuitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtTotalValue As System.Windows.Forms.TextBox
    Friend WithEvents ProcessToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConsumedItemsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManufacturedItemsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbSourceItems1 As WindowsApplication1.clsCustomAutoCompleteTextbox
    Friend WithEvents cmbManufacturedItems1 As WindowsApplication1.clsCustomAutoCompleteTextbox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtCostOfComponents As System.Windows.Forms.TextBox
    Friend WithEvents txtManufacturingExpense As System.Windows.Forms.TextBox
    Friend WithEvents lblMfgExpense As System.Windows.Forms.Label
    Friend WithEvents lblNote As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblWarehouseWiseQty As System.Windows.Forms.LinkLabel
    Friend WithEvents lblWarehouseWiseQty1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents txtNepaliDate As System.Windows.Forms.TextBox
    Friend WithEvents txtMultiplier As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmdCalculateDiscountPercentage As System.Windows.Forms.Button
    Friend WithEvents cmdSaveMfgTemplate As System.Windows.Forms.Button
    Friend WithEvents cmbMfgTemplate As System.Windows.Forms.ComboBox
    Friend WithEvents lblMfgTemplate As System.Windows.Forms.Label
    Friend WithEvents txtBalanceAmount As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtBalancePercentage As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label

    ''' <summary>
    ''' A Const is implicitly Shared, so other code can read this value through the class name
    ''' without an instance.
    ''' </summary>
    Public Const ManufacturingJournal_FormCode As Int32 = 1029
    ''' <summary>
    ''' Class-level Dim fields are Private, and each form instance starts with its own empty lists.
    ''' </summary>
    Dim sourceItemName As New List(Of String)
    Dim sourceItemDesc As New List(Of String)
    Dim sourceItemBarcode As New List(Of String)
    Dim sourceItemSKU As New List(Of String)
    Dim manufacturedItemName As New List(Of String)
    Dim manufacturedItemDesc As New List(Of String)
    Dim manufacturedItemBarcode As New List(Of String)
    Dim manufacturedItemSKU As New List(Of String)
    ''' <summary>
    ''' These are Public so a caller can set them before showing the form; by default they are an
    ''' empty voucher number and False flags.
    ''' </summary>
    Public edit_voucher_no As String = ""
    Public createDuplicate As Boolean = False
    Public isLandingCost As Boolean = False

    ''' <summary>
    ''' Until they are assigned, both Booleans hold False.
    ''' </summary>
    Private enableWarehouse As Boolean
    Private displayNepaliDate As Boolean
    Dim tmpVoucherNo As Int32 = 0
    ''' <summary>
    ''' Both coordinates are Decimal and start at 0.
    ''' </summary>
    Dim latitude, longitude As Decimal
    ''' <summary>
    ''' The timestamp flag starts True, while the stored stamp starts at 0 and the server id starts
    ''' empty.
    ''' </summary>
    Dim setCurrentTimeStamp As Boolean = True
    Dim v_time_stamp As Int64 = 0
    Dim unique_server_id As String = ""

    ''' <summary>
    ''' InitializeComponent must run first, because the WithEvents control fields stay Nothing until
    ''' it creates them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure MyBase.Dispose still runs if disposing the components
        ' throws.
        Try
            ' When disposing is False, the call comes from finalization and the managed container
            ' is skipped; components can also be Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
