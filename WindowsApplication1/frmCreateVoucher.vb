Imports System.Math
Imports System.ComponentModel
Imports Newtonsoft.Json

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCreateVoucher
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents lblRoundOff As System.Windows.Forms.Label
    Friend WithEvents txtRoundOff As System.Windows.Forms.TextBox
    Friend WithEvents txtTDSPercentage As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label

    Public Const CreateVoucher_FormCode As Integer = 1002


    Public createDuplicate As Boolean

    ''''''Convert purchase to sale boolean''''''
    Public convertPurchaseToSale As Boolean
    Public createSaleReturnFromSale As Boolean
    Public createPurchaseReturnFromPurchase As Boolean


    ''''''''''''''''''''''''''


    Public arrListAccountNames As ArrayList
    Public arrListOtherAmount As ArrayList

    Private itemMode As Integer 'mode 0=rate amount per item .

    Private ewayBill As String 'E-way-Bill-Details

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

    'This list is also used to get to know which items have extra multiplern rate. It is also used in AutoCompleteTextBox

    Public buyerName As String
    Public buyerAddress As String
    Public buyerPhno As String
    Public buyerTaxRegNo As String

    Public shippingName As String
    Public shippingAddress As String
    Public shippingPhno As String
    Private enableWarehouse As Boolean
    Private isGSTIndiaOn As Boolean
    Private isComposition As Boolean
    Private isCompanyWithInventory As Boolean
    Private displayNepaliDate As Boolean

    'setCurrentTimeStamp is used for setting oticurrenttimestamp
    'if set to true create tmp voucher or timestamp to all new entries or pi/ir entries,
    'if set to false timestamp is set to 1000 for pi/ir entries,
    'if not set at all then timestamp is taken from the form called while editing voucher

    Private dt_invAvailableQtyDetail As DataTable


    Public arrBatchList As ArrayList 'This arraylist contains the updated batch serial AGAINST each item.!! 

    'Hashtable to store the updated batch serial AGAINST each item!!
    'In this item and serial number are separarted by *|~
    'used for both serial number and batch number

    ''''''''''''''''''''''''''''''''''''''''''''Receipt and Payment Details''''''''''''''''''''''''''''''''''''''''''''''

    'Used for storing the PaymentMode. I have stored the result of comboBox cmbDebitCreditType


    'It stores NEFT number or the cheque number if the result of cmbDebitCredittype is Bank Deposit or Cheque respectively. 
    'If Cheque number then change Rprequired column of tmptable to '+' and add chequeNumber to tmptable.remarks 
    'Remove previous record from chequeRegister


    'Used for calculating the return amount and due amount, if the amount in dr is less than total amount

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

End Class
