' Holds the state that the voucher form's other partial parts share: tax scheme, edit and
' delivery-challan flags, lookup lists and tables, payment fields and timestamps, each starting at
' an empty, zero or False value (True for setCurrentTimeStamp, -1 for deliveryChallanNumber). The
' constructor builds the designer controls, and Dispose releases the designer components before
' the base form.
Imports Newtonsoft.Json, QRCoder

Imports System.Data.SQLite
Imports System.Drawing.Printing
Imports System.ComponentModel

Partial Public Class frmCreateVoucher
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim globalTaxSchemePercentage As Decimal = 0
    Dim globalTaxSchemeName As String = ""
    Public edit_voucher_no_string As String = ""

    Public edit_order_no_string As New ArrayList

    Public convertDeliveryChallanToSalesVoucherList As New ArrayList

    Dim globalAutoDebit As String = "", globalAutoCredit As String = "", totalValue As String = ""
    Dim IsRoundOffRequired As Boolean = False
    Dim tmpVoucherNo As Integer = 0

    Public rateTypeForMultiplePricing As String = "", useMultiplePricing As Boolean = False

    Public isDeliveryChallan As Boolean = False
    Public convertDeliveryChallanToSales As Boolean = False
    Public deliveryChallanNumber As Integer = -1

    Dim eInvoiceDetails As eInvoiceStruct = New eInvoiceStruct

    Dim buyer_city As String = ""
    Dim buyer_pincode As String = ""
    Dim ship_city As String = ""
    Dim ship_pincode As String = ""

    Dim localTempInvoiceVid As String = ""

    Dim isLastEntryItem As Boolean = False

    Dim itemName As New List(Of String), itemDesc As New List(Of String), itemBarcode As New List(Of String), itemSKU As New List(Of String), serviceName As New List(Of String), serviceDesc As New List(Of String)
    ''' <summary>
    ''' Hashtable copies the given Dictionary's entries, so this table starts empty; it stores keys
    ''' and values as Object, so the Dictionary's type parameters are not enforced on later inserts.
    ''' </summary>
    Dim itemBatchHashMap As New Hashtable(New Dictionary(Of String, ArrayList))
    Dim tempBatchSearch As String = ""

    'Price, Rate
    Dim itemWithMultiplePricingRateList As New Hashtable(New Dictionary(Of String, multiplePricingRateList()))

    Dim debitNameList As New List(Of String), debitPhoneList As New List(Of String), debitEmailList As New List(Of String)
    Dim creditNameList As New List(Of String), creditPhoneList As New List(Of String), creditEmailList As New List(Of String)

    Dim latitude As Decimal = 0
    Dim longitude As Decimal = 0

    Dim v_time_stamp As Long = 0
    Dim setCurrentTimeStamp As Boolean = True

    Dim isListBoxHasItems As Boolean = False

    Dim bgnDateString As String = "", endDateString As String = ""

    Dim tempDrAccount As String = ""

    Dim creditLimit As Decimal = 0

    Dim editAccNameForCreditLimit As String = "", editVchAmountForCreditLimit As Decimal = 0

    Private hashBatch As New Hashtable(New Dictionary(Of String, batchDetailStruct))


    Dim paymentMode As String = "", bankName As String = ""

    Dim cardAccNumber As String = "", BankTransactionRemarks As String = ""

    Dim paid_amount As Decimal = 0
    Dim return_amount As Decimal = 0

    Public createOnlinePaymentLink As Boolean = False

    Public tempMultiDiscountString As String = ""

    Dim unique_server_id As String = ""

    Dim compFolderPath As String = ""

    ''' <summary>
    ''' InitializeComponent has to run before any control on the form is read or changed.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally lets the base form dispose even if disposing the components throws; AndAlso
        ' skips them on the finalizer path, where disposing is False, or when the designer created
        ' none.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
