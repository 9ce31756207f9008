<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPurchaseSaleOrder
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These fields are declared WithEvents so that handlers can attach through Handles clauses.
    ''' Renaming or removing a field means changing every Handles clause that names it.
    ''' </summary>
    Friend WithEvents txtTotalAmount As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Assigning a different Panel to a WithEvents field detaches the handlers from the old
    ''' instance and attaches them to the new one, so a control replaced at run time keeps its
    ''' Handles methods working, while a field left as Nothing runs no handler at all.
    ''' </summary>
    Friend WithEvents panelTax As System.Windows.Forms.Panel
    Friend WithEvents cmdCalculateTax As System.Windows.Forms.Button
    ''' <summary>
    ''' Text boxes hold amounts only as String in their Text property, so every figure read from
    ''' txtAmountAfterTax, txtTaxAmount, txtTotalAmount or txtAmount must be parsed, and blank or
    ''' non-numeric text must be dealt with before any arithmetic.
    ''' </summary>
    Friend WithEvents txtAmountAfterTax As System.Windows.Forms.TextBox
    Friend WithEvents lblAmountAfterTax As System.Windows.Forms.Label
    Friend WithEvents txtTaxAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblTaxAmount As System.Windows.Forms.Label
    ''' <summary>
    ''' A ComboBox with no choice made reports SelectedIndex as -1 and SelectedItem as Nothing, so
    ''' code that reads the chosen tax account has to check for that case first.
    ''' </summary>
    Friend WithEvents cmbSelectTaxAccount As System.Windows.Forms.ComboBox
    Friend WithEvents lblSelectTaxAccount As System.Windows.Forms.Label
    Friend WithEvents lblTotalAmount As System.Windows.Forms.Label
    Friend WithEvents lblSelectInventoryItem As System.Windows.Forms.Label
    Friend WithEvents panelInventory As System.Windows.Forms.Panel
    ''' <summary>
    ''' Cell values in DataGridView1 are typed Object, and a cell that was never filled, such as one
    ''' in the row for new entries when the grid allows adding rows, can hold Nothing, so each value
    ''' needs a check before it is converted to a number.
    ''' </summary>
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdSaveCreateVoucher As System.Windows.Forms.Button
    Friend WithEvents txtNarration As System.Windows.Forms.TextBox
    Friend WithEvents lblNarration As System.Windows.Forms.Label
    ''' <summary>
    ''' The DateTimePicker always holds some DateTime in Value even if the user never touches it, so
    ''' the voucher date cannot be empty the way a blank text box can.
    ''' </summary>
    Friend WithEvents calVoucherDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblVoucherDate As System.Windows.Forms.Label
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    ''' <summary>
    ''' A CheckBox reports its state through Checked, and CheckedChanged fires on every change,
    ''' including one made from code, so handlers on chkTax or chkDiscount run when the program sets
    ''' the box as well as when the user clicks it.
    ''' </summary>
    Friend WithEvents chkTax As System.Windows.Forms.CheckBox
    Friend WithEvents lblByDebit As System.Windows.Forms.Label
    Friend WithEvents txtTC As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents panelByDebit As System.Windows.Forms.Panel
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateAccountToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateInventoryItemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' ErrorProvider1 only displays a message beside a control given through SetError and blocks no
    ''' action on its own, so any check that must stop a save has to do so in code.
    ''' </summary>
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents ProcessToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddInventoryItemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblUnitsLeft As System.Windows.Forms.Label
    Friend WithEvents lblDebitBalance As System.Windows.Forms.Label
    ''' <summary>
    ''' ToolTip1 keeps hover text for each control through SetToolTip, so one component serves every
    ''' control on the form.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' The ToolStripSeparator fields only draw dividers between toolbar buttons and raise no events
    ''' that matter here.
    ''' </summary>
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolbarNewCustomer As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolbarNewSupplier As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NewCustomerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewSupplierToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewTaxAccountToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' A LinkLabel raises LinkClicked when its link text is clicked, so handlers for
    ''' cmdViewPhotoOfItem and lblItemHistory that use that event see clicks on the link area.
    ''' </summary>
    Friend WithEvents cmdViewPhotoOfItem As System.Windows.Forms.LinkLabel
    Friend WithEvents AddServiceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewServiceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtVoucherNo As System.Windows.Forms.TextBox
    Friend WithEvents lblVoucherNo As System.Windows.Forms.Label
    ''' <summary>
    ''' These three fields use clsCustomAutoCompleteTextbox rather than a stock control, so the form
    ''' cannot be built or opened in the designer without that type.
    ''' </summary>
    Friend WithEvents cmbServices1 As clsCustomAutoCompleteTextbox
    Friend WithEvents cmbInventoryItem1 As clsCustomAutoCompleteTextbox
    Friend WithEvents cmbSearchByDebit1 As clsCustomAutoCompleteTextbox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmdSaveAndView As System.Windows.Forms.Button
    Friend WithEvents panelItemMode As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Radio buttons that share a parent container uncheck each other automatically, so checking
    ''' optSeparateDiscount clears optCommonDiscount only when both sit in the same container, and a
    ''' single switch fires CheckedChanged on both buttons.
    ''' </summary>
    Friend WithEvents optSeparateDiscount As System.Windows.Forms.RadioButton
    Friend WithEvents optCommonDiscount As System.Windows.Forms.RadioButton
    Friend WithEvents SaveAndViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblItemHistory As System.Windows.Forms.LinkLabel
    Friend WithEvents txtRoundOffAmt As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents panelDiscount As System.Windows.Forms.Panel
    Friend WithEvents cmdCalculateDiscountPercentage As System.Windows.Forms.Button
    Friend WithEvents txtDiscountPercentage As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtDiscountAmount As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkDiscount As System.Windows.Forms.CheckBox
    Friend WithEvents grpRefrenceDocs As System.Windows.Forms.GroupBox
    Friend WithEvents cmdViewItemImage As System.Windows.Forms.Button
    Friend WithEvents cmdDeleteItemImage As System.Windows.Forms.Button
    Friend WithEvents cmdBrowseItemImage As System.Windows.Forms.Button
    Friend WithEvents txtReferenceDoc As System.Windows.Forms.TextBox
    ''' <summary>
    ''' ShowDialog on OpenFileDialog1 returns DialogResult.OK only when the user confirms a file, so
    ''' a caller must test that result before reading FileName.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog

    ''' <summary>
    ''' A Const value is copied into each assembly that reads it when that assembly is compiled. A
    ''' change here reaches other assemblies only after they are rebuilt.
    ''' </summary>
    Public Const PurchaseSaleOrder_FormCode As Int32 = 1043

    'declare the objects here

    ''' <summary>
    ''' Both flags start as False until they are assigned.
    ''' </summary>
    Dim isGSTIndiaOn As Boolean
    ''' <summary>
    ''' Being a Boolean, isLocalOrInterstate can tell only two cases apart, so every reader and
    ''' writer must agree on which of the two True stands for.
    ''' </summary>
    Dim isLocalOrInterstate As Boolean
    ''' <summary>
    ''' An Integer field starts at 0, so before any assignment the mode is the first value in the
    ''' comment.
    ''' </summary>
    Dim itemMode As Integer '0 = common discount, 1 = separate discount

End Class
