' Declares part of a partial Windows Forms class marked as designer-generated, whose other parts
' can build these controls and attach their events. It holds text boxes, check boxes, combo boxes,
' labels and panels as fields, then a group of string fields under an undo region, then a set of
' Boolean flags. The file contains no methods, so when these fields are filled or read depends on
' the other parts of the class. The SQLite import brings that namespace into scope for this file
' only.
Imports System.Data.SQLite
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmInvoiceSettings
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods in any part of this partial class bind these controls' events with
    ''' Handles clauses, and Friend makes the fields reachable from other code in the same assembly.
    ''' </summary>
    Friend WithEvents txtDescription As TextBox
    Friend WithEvents Label22 As Label
    Friend WithEvents txtSrNo As TextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents txtSKU As TextBox
    Friend WithEvents chkSKU As CheckBox
    Friend WithEvents txtQuantity As TextBox
    Friend WithEvents chkQuantity As CheckBox
    Friend WithEvents txtTaxAmount As TextBox
    Friend WithEvents Label28 As Label
    Friend WithEvents txtTaxRate As TextBox
    Friend WithEvents Label27 As Label
    Friend WithEvents txtTaxableValue As TextBox
    Friend WithEvents chkTaxableValue As CheckBox
    Friend WithEvents txtTax As TextBox
    Friend WithEvents txtDiscountPercentage As TextBox
    Friend WithEvents txtAmount As TextBox
    Friend WithEvents Label24 As Label
    Friend WithEvents txtRate As TextBox
    Friend WithEvents chkRate As CheckBox
    Friend WithEvents txtUnits As TextBox
    Friend WithEvents lblUnits As Label
    Friend WithEvents cmbRowSpacing As ComboBox
    Friend WithEvents Label29 As Label
    Friend WithEvents txtSupplierInvoiceNo As TextBox
    Friend WithEvents Label23 As Label
    Friend WithEvents txtPurchaserOrderNo As TextBox
    Friend WithEvents Label30 As Label
    Friend WithEvents txtDispatchThrough As TextBox
    Friend WithEvents Label31 As Label
    Friend WithEvents txtDispatchDocumentNo As TextBox
    Friend WithEvents Label32 As Label
    Friend WithEvents txtDispatchDestination As TextBox
    Friend WithEvents Label33 As Label
    Friend WithEvents panelDispatchDetails As Panel
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents chkDisplayAccountNameWihtoutSubgroup As CheckBox
    Friend WithEvents chkDisplaySeparateCGSTSGSTIGSTColumns As CheckBox
    Friend WithEvents chkDisplayDiscountPercent As CheckBox
    Friend WithEvents chkDisplayTaxSummary As CheckBox
    Friend WithEvents chkDisplayeInvoicingQRCode As CheckBox
    Friend WithEvents txtDCHeading As TextBox
    Friend WithEvents lbldelivery_challan_heading As Label
    Friend WithEvents pnlGstOfflineTool As Panel
    Friend WithEvents Label58 As Label
    Friend WithEvents cmbGstOfflineToolVersion As ComboBox
    Friend WithEvents lblBatchFilter As Label
    Friend WithEvents cmbBatchFilter As ComboBox
    Friend WithEvents chkDisplayCountInInvoice As CheckBox
    Friend WithEvents chkDisplayHeightInInvoice As CheckBox
    Friend WithEvents chkDisplayWeightInInvoice As CheckBox
    Friend WithEvents chkDisplayExpDateInInvoice As CheckBox
    Friend WithEvents chkDisplayMfgDateInInvoice As CheckBox
    Friend WithEvents chkDisplayBrandInInvoice As CheckBox
    Friend WithEvents chkDisplayBatchInInvoice As CheckBox
    Friend WithEvents Label57 As Label

#Region "Undo Purpose"
    ''' <summary>
    ''' Because they are declared with Dim at class level, these fields are Private. The single
    ''' trailing As String gives every name in the list the String type, and each one is Nothing
    ''' until code assigns it.
    ''' </summary>
    Dim oldInvoiceHeading, oldTaxInvoiceHeading, oldInvoiceFooter,
        oldSalesOrderHeading, oldTaxNo1Label, oldTaxNo2Label, oldTaxNo3Label,
        oldSecondaryAddressLabel, oldCreditNoteHeading, oldDebitNoteHeading, oldAuthorizedSignatory,
        oldDeliveryNoteHeading, oldEstimateFooter, oldPOFooter, oldSecondaryUnit, oldPurchaseFooter, oldPurchaseHeading, oldCurrencySymbol, oldDeliveryNoteFooter As String
#End Region

    ''' <summary>
    ''' These fields are also Private, and each flag in this list is Boolean. Every one of them
    ''' starts as False until code sets it.
    ''' </summary>
    Dim isWarehouseOn, insertHeader, insertItemTable, insertFooter, insertMisc, isGstIndiaComapny As Boolean
End Class
