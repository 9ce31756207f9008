' Holds the fields of a partial Windows Forms class: a form code constant, item name, status,
' units and cost values, warehouse, batch and measurement lists, and a pricing rate list, all
' visible to the class's other partial parts.
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Data.Common
Imports QRCoder
Imports System.Management
Imports Newtonsoft.Json.Linq

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCreateInventoryItem
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Const is implicitly Shared, so other code can read this value without an instance of the
    ''' form.
    ''' </summary>
    Public Const CreateInventoryItem_FormCode As Integer = 1008

    ''' <summary>
    ''' Public, so code outside the form can set these before the form is shown.
    ''' </summary>
    Public oldItemName As String
    Public oldItemActiveStatus As Boolean
    Public createDuplicate As Boolean

    ''' <summary>
    ''' Dim at class level makes these fields private to the form.
    ''' </summary>
    Dim oldUnits As String
    Dim oldCost As String

    'Variables for batch and warehouse
    Public arrWarehouseName As ArrayList
    ''' <summary>
    ''' ArrayList stores untyped Object items, so values read from these lists need casting.
    ''' </summary>
    Public arrWarehouseQty As ArrayList
    Dim enableWarehouse As Boolean
    Dim isGSTIndiaOn As Boolean

    'Variable for multiple pricing rates
    Dim ratesList As GlobalDefines.multiplePricingRateList

    'Arraylist for batch and warehouse
    Public arrBatch As ArrayList
    Public arrBrand As ArrayList
    Public arrMfgDate As ArrayList
    Public arrExpDate As ArrayList
    Public arrBatchQty As ArrayList

    ''' <summary>
    ''' These are also ArrayLists, so the same casting applies.
    ''' </summary>
    Public arrWeight As ArrayList
    Public arrHeight As ArrayList
    Public arrCount As ArrayList

    Private oldUnitName As String

End Class
