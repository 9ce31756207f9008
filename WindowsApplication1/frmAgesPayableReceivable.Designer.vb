<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAgesPayableReceivable
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ToolStrip1 = createReportToolStrip()
        Me.webAgesPayableReceivable = New System.Windows.Forms.WebBrowser()
        Me.cmbReportType = New System.Windows.Forms.ComboBox()
        Me.calFromDate = New System.Windows.Forms.DateTimePicker()
        Me.calToDate = New System.Windows.Forms.DateTimePicker()
        Me.cmdDisplay = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'webAgesPayableReceivable
        '
        Me.webAgesPayableReceivable.Name = "webAgesPayableReceivable"
        '
        'cmbReportType
        '
        Me.cmbReportType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReportType.Name = "cmbReportType"
        Me.cmbReportType.Size = New System.Drawing.Size(180, 21)
        '
        'calFromDate
        '
        Me.calFromDate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.calFromDate.Name = "calFromDate"
        Me.calFromDate.Size = New System.Drawing.Size(110, 20)
        '
        'calToDate
        '
        Me.calToDate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.calToDate.Name = "calToDate"
        Me.calToDate.Size = New System.Drawing.Size(110, 20)
        '
        'cmdDisplay
        '
        Me.cmdDisplay.Name = "cmdDisplay"
        Me.cmdDisplay.Size = New System.Drawing.Size(90, 26)
        Me.cmdDisplay.Text = "Display"
        '
        'frmAgesPayableReceivable
        '
        layoutReportForm(Me, Me.ToolStrip1, Me.webAgesPayableReceivable, Me.cmbReportType, reportCaption("From"), Me.calFromDate, reportCaption("To"), Me.calToDate, Me.cmdDisplay)
        Me.AcceptButton = Me.cmdDisplay
        Me.Name = "frmAgesPayableReceivable"
        Me.Text = "Aged Payable Receivable"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents webAgesPayableReceivable As System.Windows.Forms.WebBrowser
    Friend WithEvents cmbReportType As System.Windows.Forms.ComboBox
    Friend WithEvents calFromDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents calToDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmdDisplay As System.Windows.Forms.Button
End Class
