<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRatioAnalysis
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
        Me.webRatioAnalysis = New System.Windows.Forms.WebBrowser()
        Me.SuspendLayout()
        '
        'webRatioAnalysis
        '
        Me.webRatioAnalysis.Name = "webRatioAnalysis"
        '
        'frmRatioAnalysis
        '
        layoutReportForm(Me, Me.ToolStrip1, Me.webRatioAnalysis)
        Me.Name = "frmRatioAnalysis"
        Me.Text = "Ratio Analysis"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents webRatioAnalysis As System.Windows.Forms.WebBrowser
End Class
