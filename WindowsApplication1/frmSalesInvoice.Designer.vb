<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSalesInvoice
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
        Me.webSalesInvoice = New System.Windows.Forms.WebBrowser()
        Me.cmdSendEmail = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'webSalesInvoice
        '
        Me.webSalesInvoice.Name = "webSalesInvoice"
        '
        'cmdSendEmail
        '
        Me.cmdSendEmail.Name = "cmdSendEmail"
        Me.cmdSendEmail.Size = New System.Drawing.Size(120, 26)
        Me.cmdSendEmail.Text = "Send Email"
        Me.cmdSendEmail.Visible = False
        '
        'frmSalesInvoice
        '
        layoutReportForm(Me, Me.ToolStrip1, Me.webSalesInvoice, Me.cmdSendEmail)
        Me.Name = "frmSalesInvoice"
        Me.Text = "Sales Invoice"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents webSalesInvoice As System.Windows.Forms.WebBrowser
    Friend WithEvents cmdSendEmail As System.Windows.Forms.Button
End Class
