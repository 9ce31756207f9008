<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSearch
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
        Me.lblSearch = New System.Windows.Forms.Label()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.chkSearchInAccounts = New System.Windows.Forms.CheckBox()
        Me.chkSearchInItems = New System.Windows.Forms.CheckBox()
        Me.chkSearchInVouchers = New System.Windows.Forms.CheckBox()
        Me.dgSearchResult = New System.Windows.Forms.DataGridView()
        Me.cmdOpen = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        CType(Me.dgSearchResult, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblSearch
        '
        Me.lblSearch.Text = "Search"
        Me.lblSearch.Location = New System.Drawing.Point(12, 15)
        Me.lblSearch.Name = "lblSearch"
        Me.lblSearch.Size = New System.Drawing.Size(140, 20)
        Me.lblSearch.TabIndex = 1
        '
        'txtSearch
        '
        Me.txtSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSearch.Location = New System.Drawing.Point(160, 12)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(440, 20)
        Me.txtSearch.TabIndex = 2
        '
        'chkSearchInAccounts
        '
        Me.chkSearchInAccounts.AutoSize = True
        Me.chkSearchInAccounts.Text = "Accounts"
        Me.chkSearchInAccounts.Location = New System.Drawing.Point(160, 40)
        Me.chkSearchInAccounts.Name = "chkSearchInAccounts"
        Me.chkSearchInAccounts.Size = New System.Drawing.Size(440, 20)
        Me.chkSearchInAccounts.TabIndex = 3
        '
        'chkSearchInItems
        '
        Me.chkSearchInItems.AutoSize = True
        Me.chkSearchInItems.Text = "Items"
        Me.chkSearchInItems.Location = New System.Drawing.Point(160, 68)
        Me.chkSearchInItems.Name = "chkSearchInItems"
        Me.chkSearchInItems.Size = New System.Drawing.Size(440, 20)
        Me.chkSearchInItems.TabIndex = 4
        '
        'chkSearchInVouchers
        '
        Me.chkSearchInVouchers.AutoSize = True
        Me.chkSearchInVouchers.Text = "Vouchers"
        Me.chkSearchInVouchers.Location = New System.Drawing.Point(160, 96)
        Me.chkSearchInVouchers.Name = "chkSearchInVouchers"
        Me.chkSearchInVouchers.Size = New System.Drawing.Size(440, 20)
        Me.chkSearchInVouchers.TabIndex = 5
        '
        'dgSearchResult
        '
        Me.dgSearchResult.AllowUserToResizeRows = False
        Me.dgSearchResult.BackgroundColor = System.Drawing.Color.White
        Me.dgSearchResult.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgSearchResult.Location = New System.Drawing.Point(12, 124)
        Me.dgSearchResult.Name = "dgSearchResult"
        Me.dgSearchResult.Size = New System.Drawing.Size(596, 300)
        Me.dgSearchResult.TabIndex = 6
        '
        'cmdOpen
        '
        Me.cmdOpen.BackColor = System.Drawing.Color.SteelBlue
        Me.cmdOpen.ForeColor = System.Drawing.Color.White
        Me.cmdOpen.Text = "Open"
        Me.cmdOpen.UseVisualStyleBackColor = False
        Me.cmdOpen.Location = New System.Drawing.Point(402, 436)
        Me.cmdOpen.Name = "cmdOpen"
        Me.cmdOpen.Size = New System.Drawing.Size(100, 30)
        Me.cmdOpen.TabIndex = 7
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.Color.Maroon
        Me.cmdCancel.ForeColor = System.Drawing.Color.White
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        Me.cmdCancel.Location = New System.Drawing.Point(508, 436)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(100, 30)
        Me.cmdCancel.TabIndex = 8
        '
        'frmSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(620, 478)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOpen)
        Me.Controls.Add(Me.dgSearchResult)
        Me.Controls.Add(Me.chkSearchInVouchers)
        Me.Controls.Add(Me.chkSearchInItems)
        Me.Controls.Add(Me.chkSearchInAccounts)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.lblSearch)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSearch"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Search"
        CType(Me.dgSearchResult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSearch As System.Windows.Forms.Label
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents chkSearchInAccounts As System.Windows.Forms.CheckBox
    Friend WithEvents chkSearchInItems As System.Windows.Forms.CheckBox
    Friend WithEvents chkSearchInVouchers As System.Windows.Forms.CheckBox
    Friend WithEvents dgSearchResult As System.Windows.Forms.DataGridView
    Friend WithEvents cmdOpen As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
