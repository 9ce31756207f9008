<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDevicesDetail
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
        Me.dgDevices = New System.Windows.Forms.DataGridView()
        CType(Me.dgDevices, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgDevices
        '
        Me.dgDevices.AllowUserToAddRows = False
        Me.dgDevices.AllowUserToDeleteRows = False
        Me.dgDevices.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgDevices.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgDevices.Name = "dgDevices"
        Me.dgDevices.ReadOnly = True
        Me.dgDevices.RowHeadersVisible = False
        Me.dgDevices.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'frmDevicesDetail
        '
        Me.ClientSize = New System.Drawing.Size(640, 300)
        Me.Controls.Add(Me.dgDevices)
        Me.Name = "frmDevicesDetail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Devices"
        CType(Me.dgDevices, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents dgDevices As System.Windows.Forms.DataGridView
End Class
