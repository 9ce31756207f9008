<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTrialBalance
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
        Me.webTrialBalance = New System.Windows.Forms.WebBrowser()
        Me.calToDate = New System.Windows.Forms.DateTimePicker()
        Me.cmdDisplay = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'webTrialBalance
        '
        Me.webTrialBalance.Name = "webTrialBalance"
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
        'frmTrialBalance
        '
        layoutReportForm(Me, Me.ToolStrip1, Me.webTrialBalance, reportCaption("As On"), Me.calToDate, Me.cmdDisplay)
        Me.AcceptButton = Me.cmdDisplay
        Me.Name = "frmTrialBalance"
        Me.Text = "Trial Balance"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents webTrialBalance As System.Windows.Forms.WebBrowser
    Friend WithEvents calToDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmdDisplay As System.Windows.Forms.Button
End Class
