<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBatchDetail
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
        Me.lblSearchBatch = New System.Windows.Forms.Label()
        Me.txtSearchBatch = New System.Windows.Forms.TextBox()
        Me.lblCaptionItemName = New System.Windows.Forms.Label()
        Me.lblItemName = New System.Windows.Forms.Label()
        Me.dgBatch = New System.Windows.Forms.DataGridView()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        CType(Me.dgBatch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblSearchBatch
        '
        Me.lblSearchBatch.Text = "Search Batch"
        Me.lblSearchBatch.Location = New System.Drawing.Point(12, 15)
        Me.lblSearchBatch.Name = "lblSearchBatch"
        Me.lblSearchBatch.Size = New System.Drawing.Size(140, 20)
        Me.lblSearchBatch.TabIndex = 1
        '
        'txtSearchBatch
        '
        Me.txtSearchBatch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSearchBatch.Location = New System.Drawing.Point(160, 12)
        Me.txtSearchBatch.Name = "txtSearchBatch"
        Me.txtSearchBatch.Size = New System.Drawing.Size(460, 20)
        Me.txtSearchBatch.TabIndex = 2
        '
        'lblCaptionItemName
        '
        Me.lblCaptionItemName.Text = "Item"
        Me.lblCaptionItemName.Location = New System.Drawing.Point(12, 43)
        Me.lblCaptionItemName.Name = "lblCaptionItemName"
        Me.lblCaptionItemName.Size = New System.Drawing.Size(140, 20)
        Me.lblCaptionItemName.TabIndex = 3
        '
        'lblItemName
        '
        Me.lblItemName.ForeColor = System.Drawing.Color.Maroon
        Me.lblItemName.Location = New System.Drawing.Point(160, 40)
        Me.lblItemName.Name = "lblItemName"
        Me.lblItemName.Size = New System.Drawing.Size(460, 20)
        Me.lblItemName.TabIndex = 4
        '
        'dgBatch
        '
        Me.dgBatch.AllowUserToResizeRows = False
        Me.dgBatch.BackgroundColor = System.Drawing.Color.White
        Me.dgBatch.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgBatch.Location = New System.Drawing.Point(12, 68)
        Me.dgBatch.Name = "dgBatch"
        Me.dgBatch.Size = New System.Drawing.Size(616, 260)
        Me.dgBatch.TabIndex = 5
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.Color.OliveDrab
        Me.cmdOK.ForeColor = System.Drawing.Color.White
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        Me.cmdOK.Location = New System.Drawing.Point(422, 340)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(100, 30)
        Me.cmdOK.TabIndex = 6
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.Color.Maroon
        Me.cmdCancel.ForeColor = System.Drawing.Color.White
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        Me.cmdCancel.Location = New System.Drawing.Point(528, 340)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(100, 30)
        Me.cmdCancel.TabIndex = 7
        '
        'frmBatchDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(640, 382)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.dgBatch)
        Me.Controls.Add(Me.lblItemName)
        Me.Controls.Add(Me.lblCaptionItemName)
        Me.Controls.Add(Me.txtSearchBatch)
        Me.Controls.Add(Me.lblSearchBatch)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBatchDetail"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Batch Detail"
        CType(Me.dgBatch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSearchBatch As System.Windows.Forms.Label
    Friend WithEvents txtSearchBatch As System.Windows.Forms.TextBox
    Friend WithEvents lblCaptionItemName As System.Windows.Forms.Label
    Friend WithEvents lblItemName As System.Windows.Forms.Label
    Friend WithEvents dgBatch As System.Windows.Forms.DataGridView
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
