<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAutoImportVouchers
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAutoImportVouchers))
        Me.btnStopAutoImport = New System.Windows.Forms.Button()
        Me.AutoImportVoucherTimer = New System.Windows.Forms.Timer(Me.components)
        Me.lblImportingTransaction = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnStopAutoImport
        '
        resources.ApplyResources(Me.btnStopAutoImport, "btnStopAutoImport")
        Me.btnStopAutoImport.Name = "btnStopAutoImport"
        Me.btnStopAutoImport.UseVisualStyleBackColor = True
        '
        'AutoImportVoucherTimer
        '
        Me.AutoImportVoucherTimer.Interval = 300000
        '
        'lblImportingTransaction
        '
        resources.ApplyResources(Me.lblImportingTransaction, "lblImportingTransaction")
        Me.lblImportingTransaction.Name = "lblImportingTransaction"
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'frmAutoImportVouchers
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblImportingTransaction)
        Me.Controls.Add(Me.btnStopAutoImport)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAutoImportVouchers"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnStopAutoImport As System.Windows.Forms.Button
    Friend WithEvents AutoImportVoucherTimer As System.Windows.Forms.Timer
    Friend WithEvents lblImportingTransaction As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
