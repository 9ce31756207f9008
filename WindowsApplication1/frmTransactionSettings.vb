' Declares a settings form's controls (save buttons, checked lists with labels and a flow panel),
' plus a constant form code and two private fields for the partial class's other code.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTransactionSettings
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these buttons' events through Handles clauses.
    ''' </summary>
    Friend WithEvents btnSaveStockJournal As System.Windows.Forms.Button
    Friend WithEvents btnSaveDeliveryChallan As System.Windows.Forms.Button
    Friend WithEvents btnSavePurchaseOrder As System.Windows.Forms.Button
    Friend WithEvents lstSalesPersonNames As System.Windows.Forms.CheckedListBox
    Friend WithEvents lstMfgTemplate As System.Windows.Forms.CheckedListBox
    Friend WithEvents lblSalesPerson As System.Windows.Forms.Label
    Friend WithEvents lblMfgTemplate As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel

    Public Const TransactionSettings_FormCode As Integer = 1058
    ''' <summary>
    ''' A class-level Dim is private, and this stays Nothing until some code assigns it.
    ''' </summary>
    Dim currentValueForSingleSeriesHashMap As Hashtable
    Dim isManufacturingEnabled As Boolean
End Class
