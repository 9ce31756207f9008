<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInterestCalculationReport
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
        Me.webInterestCalculationReport = New System.Windows.Forms.WebBrowser()
        Me.txtInterestRate = New System.Windows.Forms.TextBox()
        Me.calFromDate = New System.Windows.Forms.DateTimePicker()
        Me.calToDate = New System.Windows.Forms.DateTimePicker()
        Me.cmdDisplay = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'webInterestCalculationReport
        '
        Me.webInterestCalculationReport.Name = "webInterestCalculationReport"
        '
        'txtInterestRate
        '
        Me.txtInterestRate.Name = "txtInterestRate"
        Me.txtInterestRate.Size = New System.Drawing.Size(60, 20)
        Me.txtInterestRate.Text = "0"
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
        'frmInterestCalculationReport
        '
        layoutReportForm(Me, Me.ToolStrip1, Me.webInterestCalculationReport, reportCaption("Interest % p.a."), Me.txtInterestRate, reportCaption("From"), Me.calFromDate, reportCaption("To"), Me.calToDate, Me.cmdDisplay)
        Me.AcceptButton = Me.cmdDisplay
        Me.Name = "frmInterestCalculationReport"
        Me.Text = "Interest Calculation"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents webInterestCalculationReport As System.Windows.Forms.WebBrowser
    Friend WithEvents txtInterestRate As System.Windows.Forms.TextBox
    Friend WithEvents calFromDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents calToDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmdDisplay As System.Windows.Forms.Button
End Class
