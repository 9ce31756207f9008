<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOnlinePaymentStatus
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
        Me.dgPaymentLinks = New System.Windows.Forms.DataGridView()
        Me.cmdCheckStatus = New System.Windows.Forms.Button()
        CType(Me.dgPaymentLinks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgPaymentLinks
        '
        Me.dgPaymentLinks.AllowUserToAddRows = False
        Me.dgPaymentLinks.AllowUserToDeleteRows = False
        Me.dgPaymentLinks.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgPaymentLinks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgPaymentLinks.Name = "dgPaymentLinks"
        Me.dgPaymentLinks.ReadOnly = True
        Me.dgPaymentLinks.RowHeadersVisible = False
        '
        'cmdCheckStatus
        '
        Me.cmdCheckStatus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.cmdCheckStatus.Name = "cmdCheckStatus"
        Me.cmdCheckStatus.Size = New System.Drawing.Size(760, 30)
        Me.cmdCheckStatus.Text = "Check Status"
        '
        'frmOnlinePaymentStatus
        '
        Me.ClientSize = New System.Drawing.Size(760, 400)
        Me.Controls.Add(Me.dgPaymentLinks)
        Me.Controls.Add(Me.cmdCheckStatus)
        Me.Name = "frmOnlinePaymentStatus"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Online Payment Status"
        CType(Me.dgPaymentLinks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents dgPaymentLinks As System.Windows.Forms.DataGridView
    Friend WithEvents cmdCheckStatus As System.Windows.Forms.Button
End Class
