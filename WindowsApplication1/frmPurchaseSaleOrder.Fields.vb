' Holds the state of the purchase/sale order form (order-type and duplicate flags, the edited
' order number, tax scheme values and lists of account, item and service strings), plus the
' constructor and the Dispose override.
Imports System.ComponentModel
Imports IDAutomation.Windows.Forms.LinearBarCode
Partial Public Class frmPurchaseSaleOrder
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    'Public Declaration
    Public orderTypePurchase As Boolean = False
    Public createDuplicate As Boolean = False
    'Private Declaration
    Private globalTaxSchemePercentage As Decimal = 0.0
    Private globalTaxSchemeName As String = ""
    Public edit_poso_number As String = ""
    Private accNameList As New List(Of String)
    Private accPhoneList As New List(Of String)
    Private accEmailList As New List(Of String)
    Private isLastEntryItem As Boolean = False
    Private itemName As New List(Of String)
    Private itemDesc As New List(Of String)
    Private itemSKU As New List(Of String)
    Private itemBarcode As New List(Of String)
    Private serviceName As New List(Of String)
    Private serviceDesc As New List(Of String)
    Private isLoadComplete As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are released only on an explicit Dispose, and only if a component
            ' container was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form is still disposed even if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
