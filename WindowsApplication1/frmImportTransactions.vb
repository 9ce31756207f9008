Partial Class frmImportTransactions
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Public Const, so the value is copied into any calling code when it is compiled; changing it
    ''' means rebuilding the projects that use it.
    ''' </summary>
    Public Const ImportTransactions_FormCode As Integer = 1021
    ''' <summary>
    ''' Public and writable from outside the form, with no default beyond zero, so callers may set
    ''' it before the form is shown.
    ''' </summary>
    Public importType As Integer
    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so it can be read before a file is chosen
    ''' without a null reference.
    ''' </summary>
    Dim importFileName As String = ""

    ''' <summary>
    ''' Each of the three debit lists is created empty when the form is constructed, so entries can
    ''' be added without checking for Nothing.
    ''' </summary>
    Dim debitNameList As New List(Of String)
    Dim debitPhoneList As New List(Of String)
    Dim debitEmailList As New List(Of String)
    ''' <summary>
    ''' Created empty at construction, like the debit lists.
    ''' </summary>
    Dim creditNameList As New List(Of String)
    Dim creditPhoneList As New List(Of String)
    Dim creditEmailList As New List(Of String)

    ''' <summary>
    ''' InitializeComponent creates every control, and until it returns the WithEvents fields are
    ''' Nothing, so any setup added here must come after it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Only on an explicit Dispose; when disposing is False, other managed objects may
            ' already be finalized and must not be touched.
            If disposing AndAlso components IsNot Nothing Then
                ' Nothing in InitializeComponent assigns components, so as it stands the check
                ' finds Nothing and this call is skipped; the controls are released through
                ' MyBase.Dispose instead.
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base form still releases its handle and child controls even
            ' if disposing the component container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportTransactions))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbVoucherType = New System.Windows.Forms.ComboBox()
        Me.lblDownloadExcel = New System.Windows.Forms.LinkLabel()
        Me.cmdBrowse = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdStartImport = New System.Windows.Forms.Button()
        Me.txtLog = New System.Windows.Forms.TextBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.quitToolbarButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QuitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.lblFileName = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.panelItemOptions = New System.Windows.Forms.Panel()
        Me.optIgnoreExistingItems = New System.Windows.Forms.RadioButton()
        Me.optUpdateExistingItems = New System.Windows.Forms.RadioButton()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.lblToCredit = New System.Windows.Forms.Label()
        Me.lblByDebit = New System.Windows.Forms.Label()
        Me.pnlDebitCredit = New System.Windows.Forms.Panel()
        Me.cmbSearchToCredit1 = New clsCustomAutoCompleteTextbox()
        Me.cmbSearchByDebit1 = New clsCustomAutoCompleteTextbox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.lblExportItem = New System.Windows.Forms.LinkLabel()
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelItemOptions.SuspendLayout()
        Me.pnlDebitCredit.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'cmbVoucherType
        '
        Me.cmbVoucherType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVoucherType.FormattingEnabled = True
        resources.ApplyResources(Me.cmbVoucherType, "cmbVoucherType")
        Me.cmbVoucherType.Name = "cmbVoucherType"
        '
        'lblDownloadExcel
        '
        resources.ApplyResources(Me.lblDownloadExcel, "lblDownloadExcel")
        Me.lblDownloadExcel.Name = "lblDownloadExcel"
        Me.lblDownloadExcel.TabStop = True
        '
        'cmdBrowse
        '
        resources.ApplyResources(Me.cmdBrowse, "cmdBrowse")
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.UseVisualStyleBackColor = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'cmdStartImport
        '
        resources.ApplyResources(Me.cmdStartImport, "cmdStartImport")
        Me.cmdStartImport.Name = "cmdStartImport"
        Me.cmdStartImport.UseVisualStyleBackColor = True
        '
        'txtLog
        '
        resources.ApplyResources(Me.txtLog, "txtLog")
        Me.txtLog.Name = "txtLog"
        Me.txtLog.ReadOnly = True
        Me.txtLog.TabStop = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.quitToolbarButton, Me.ToolStripSeparator2})
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'quitToolbarButton
        '
        resources.ApplyResources(Me.quitToolbarButton, "quitToolbarButton")
        Me.quitToolbarButton.Name = "quitToolbarButton"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.QuitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        resources.ApplyResources(Me.FileToolStripMenuItem, "FileToolStripMenuItem")
        '
        'QuitToolStripMenuItem
        '
        Me.QuitToolStripMenuItem.Name = "QuitToolStripMenuItem"
        resources.ApplyResources(Me.QuitToolStripMenuItem, "QuitToolStripMenuItem")
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'lblFileName
        '
        resources.ApplyResources(Me.lblFileName, "lblFileName")
        Me.lblFileName.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblFileName.Name = "lblFileName"
        '
        'LinkLabel1
        '
        resources.ApplyResources(Me.LinkLabel1, "LinkLabel1")
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.TabStop = True
        '
        'panelItemOptions
        '
        Me.panelItemOptions.Controls.Add(Me.optIgnoreExistingItems)
        Me.panelItemOptions.Controls.Add(Me.optUpdateExistingItems)
        resources.ApplyResources(Me.panelItemOptions, "panelItemOptions")
        Me.panelItemOptions.Name = "panelItemOptions"
        '
        'optIgnoreExistingItems
        '
        Me.optIgnoreExistingItems.Checked = True
        resources.ApplyResources(Me.optIgnoreExistingItems, "optIgnoreExistingItems")
        Me.optIgnoreExistingItems.Name = "optIgnoreExistingItems"
        Me.optIgnoreExistingItems.TabStop = True
        Me.optIgnoreExistingItems.UseVisualStyleBackColor = True
        '
        'optUpdateExistingItems
        '
        resources.ApplyResources(Me.optUpdateExistingItems, "optUpdateExistingItems")
        Me.optUpdateExistingItems.Name = "optUpdateExistingItems"
        Me.optUpdateExistingItems.UseVisualStyleBackColor = True
        '
        'lblStatus
        '
        resources.ApplyResources(Me.lblStatus, "lblStatus")
        Me.lblStatus.Name = "lblStatus"
        '
        'lblToCredit
        '
        resources.ApplyResources(Me.lblToCredit, "lblToCredit")
        Me.lblToCredit.Name = "lblToCredit"
        '
        'lblByDebit
        '
        resources.ApplyResources(Me.lblByDebit, "lblByDebit")
        Me.lblByDebit.Name = "lblByDebit"
        '
        'pnlDebitCredit
        '
        Me.pnlDebitCredit.Controls.Add(Me.cmbSearchToCredit1)
        Me.pnlDebitCredit.Controls.Add(Me.lblByDebit)
        Me.pnlDebitCredit.Controls.Add(Me.cmbSearchByDebit1)
        Me.pnlDebitCredit.Controls.Add(Me.lblToCredit)
        resources.ApplyResources(Me.pnlDebitCredit, "pnlDebitCredit")
        Me.pnlDebitCredit.Name = "pnlDebitCredit"
        '
        'cmbSearchToCredit1
        '
        Me.cmbSearchToCredit1.AutoCompleteFormBorder = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.cmbSearchToCredit1.AutoCompleteList = CType(resources.GetObject("cmbSearchToCredit1.AutoCompleteList"), System.Collections.Generic.List(Of String))
        Me.cmbSearchToCredit1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.cmbSearchToCredit1, "cmbSearchToCredit1")
        Me.cmbSearchToCredit1.Name = "cmbSearchToCredit1"
        Me.cmbSearchToCredit1.OnEnterSelect = False
        Me.cmbSearchToCredit1.SelectionMethods = clsCustomAutoCompleteTextbox.SelectOptions.OnEnterDoubleClick
        Me.cmbSearchToCredit1.SelectTextAfterItemSelect = True
        Me.cmbSearchToCredit1.ShowAutoCompleteOnFocus = False
        '
        'cmbSearchByDebit1
        '
        Me.cmbSearchByDebit1.AutoCompleteFormBorder = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.cmbSearchByDebit1.AutoCompleteList = CType(resources.GetObject("cmbSearchByDebit1.AutoCompleteList"), System.Collections.Generic.List(Of String))
        Me.cmbSearchByDebit1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.cmbSearchByDebit1, "cmbSearchByDebit1")
        Me.cmbSearchByDebit1.Name = "cmbSearchByDebit1"
        Me.cmbSearchByDebit1.OnEnterSelect = False
        Me.cmbSearchByDebit1.SelectionMethods = clsCustomAutoCompleteTextbox.SelectOptions.OnEnterDoubleClick
        Me.cmbSearchByDebit1.SelectTextAfterItemSelect = True
        Me.cmbSearchByDebit1.ShowAutoCompleteOnFocus = False
        '
        'ProgressBar1
        '
        resources.ApplyResources(Me.ProgressBar1, "ProgressBar1")
        Me.ProgressBar1.Name = "ProgressBar1"
        '
        'lblExportItem
        '
        resources.ApplyResources(Me.lblExportItem, "lblExportItem")
        Me.lblExportItem.Name = "lblExportItem"
        Me.lblExportItem.TabStop = True
        '
        'frmImportTransactions
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ControlBox = False
        Me.Controls.Add(Me.lblExportItem)
        Me.Controls.Add(Me.panelItemOptions)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.pnlDebitCredit)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.txtLog)
        Me.Controls.Add(Me.lblFileName)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.cmdStartImport)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmdBrowse)
        Me.Controls.Add(Me.lblDownloadExcel)
        Me.Controls.Add(Me.cmbVoucherType)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Name = "frmImportTransactions"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelItemOptions.ResumeLayout(False)
        Me.pnlDebitCredit.ResumeLayout(False)
        Me.pnlDebitCredit.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    ''' <summary>
    ''' WithEvents lets handlers in the partial class attach with Handles clauses; assigning a new
    ''' control to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' DropDownList style limits the user to the listed entries; typed text is not accepted.
    ''' </summary>
    Friend WithEvents cmbVoucherType As System.Windows.Forms.ComboBox
    Friend WithEvents lblDownloadExcel As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdBrowse As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdStartImport As System.Windows.Forms.Button
    ''' <summary>
    ''' Read-only and skipped by Tab, so users can scroll or copy the log but not edit it.
    ''' </summary>
    Friend WithEvents txtLog As System.Windows.Forms.TextBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents quitToolbarButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QuitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' FileName is preset to the control's own name, so the dialog opens showing that text unless
    ''' it is cleared first.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lblFileName As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents panelItemOptions As System.Windows.Forms.Panel
    ''' <summary>
    ''' Starts checked; both buttons sit in panelItemOptions, so checking one clears the other.
    ''' </summary>
    Friend WithEvents optIgnoreExistingItems As System.Windows.Forms.RadioButton
    Friend WithEvents optUpdateExistingItems As System.Windows.Forms.RadioButton
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    ''' <summary>
    ''' Its AutoCompleteList is loaded from the form's resources, and OnEnterSelect is False with
    ''' selection set to Enter or double-click; cmbSearchByDebit1 is set up the same way.
    ''' </summary>
    Friend WithEvents cmbSearchToCredit1 As clsCustomAutoCompleteTextbox
    Friend WithEvents cmbSearchByDebit1 As clsCustomAutoCompleteTextbox
    Friend WithEvents lblToCredit As System.Windows.Forms.Label
    Friend WithEvents lblByDebit As System.Windows.Forms.Label
    Friend WithEvents pnlDebitCredit As System.Windows.Forms.Panel
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents lblExportItem As System.Windows.Forms.LinkLabel
End Class
