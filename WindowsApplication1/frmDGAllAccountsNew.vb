' Declares the controls and state fields of an accounts form: two menu items, seven text columns
' and one button column for grid data, plus fields for the account, voucher settings, click
' positions and row, column and transaction positions.
Imports WindowsApplication1.StockDetails
Imports System.Security.Cryptography
Imports WindowsApplication1.ThreadSafeObjects

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDGAllAccountsNew
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods attach to these controls' events through Handles clauses.
    ''' </summary>
    Friend WithEvents SendReminderOnWhatsAppToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddLandingCostToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' As a button column, its cells raise grid click events instead of taking typed text.
    ''' </summary>
    Friend WithEvents col7 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Paid_Unpaid As System.Windows.Forms.DataGridViewTextBoxColumn

#Region "Declaration"

    ''' <summary>
    ''' Public, so code outside the form can read or set these values.
    ''' </summary>
    Public accountName As String
    Public voucherType As String
    Public voucherSubType As String
    Public recurringTransactions As Boolean
    ''' <summary>
    ''' HitTestInfo reports which row, column and area of a DataGridView lie under a point.
    ''' </summary>
    Dim hti As System.Windows.Forms.DataGridView.HitTestInfo
    Dim rowIndex As Integer
    Dim colIndex As Integer
    Dim isViewAllTransactions As Boolean

    Dim clickLoc As System.Drawing.Point
    Dim clickLocAccounts As System.Drawing.Point
    Dim accountsRowIndex As Int32

    Dim transactionsIndex As Integer
    Dim transactionsLimit As Integer

    Public mainMenuSelectedGroupName As String

#End Region

End Class
