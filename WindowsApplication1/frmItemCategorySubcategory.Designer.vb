<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmItemCategorySubcategory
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
        Me.lblItemCategory = New System.Windows.Forms.Label()
        Me.cmbItemCategory = New System.Windows.Forms.ComboBox()
        Me.lblCategoryName = New System.Windows.Forms.Label()
        Me.txtCategoryName = New System.Windows.Forms.TextBox()
        Me.lblItemSubcategory = New System.Windows.Forms.Label()
        Me.cmbItemSubcategory = New System.Windows.Forms.ComboBox()
        Me.lblSubcategoryName = New System.Windows.Forms.Label()
        Me.txtSubcategoryName = New System.Windows.Forms.TextBox()
        Me.cmdSaveCategory = New System.Windows.Forms.Button()
        Me.cmdDeleteCategory = New System.Windows.Forms.Button()
        Me.cmdSaveSubcategory = New System.Windows.Forms.Button()
        Me.cmdDeleteSubcategory = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblItemCategory
        '
        Me.lblItemCategory.Text = "Item Category"
        Me.lblItemCategory.Location = New System.Drawing.Point(12, 15)
        Me.lblItemCategory.Name = "lblItemCategory"
        Me.lblItemCategory.Size = New System.Drawing.Size(140, 20)
        Me.lblItemCategory.TabIndex = 1
        '
        'cmbItemCategory
        '
        Me.cmbItemCategory.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbItemCategory.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbItemCategory.Location = New System.Drawing.Point(160, 12)
        Me.cmbItemCategory.Name = "cmbItemCategory"
        Me.cmbItemCategory.Size = New System.Drawing.Size(380, 21)
        Me.cmbItemCategory.TabIndex = 2
        '
        'lblCategoryName
        '
        Me.lblCategoryName.Text = "Category Name"
        Me.lblCategoryName.Location = New System.Drawing.Point(12, 44)
        Me.lblCategoryName.Name = "lblCategoryName"
        Me.lblCategoryName.Size = New System.Drawing.Size(140, 20)
        Me.lblCategoryName.TabIndex = 3
        '
        'txtCategoryName
        '
        Me.txtCategoryName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCategoryName.Location = New System.Drawing.Point(160, 41)
        Me.txtCategoryName.Name = "txtCategoryName"
        Me.txtCategoryName.Size = New System.Drawing.Size(380, 20)
        Me.txtCategoryName.TabIndex = 4
        '
        'lblItemSubcategory
        '
        Me.lblItemSubcategory.Text = "Item Subcategory"
        Me.lblItemSubcategory.Location = New System.Drawing.Point(12, 72)
        Me.lblItemSubcategory.Name = "lblItemSubcategory"
        Me.lblItemSubcategory.Size = New System.Drawing.Size(140, 20)
        Me.lblItemSubcategory.TabIndex = 5
        '
        'cmbItemSubcategory
        '
        Me.cmbItemSubcategory.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbItemSubcategory.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbItemSubcategory.Location = New System.Drawing.Point(160, 69)
        Me.cmbItemSubcategory.Name = "cmbItemSubcategory"
        Me.cmbItemSubcategory.Size = New System.Drawing.Size(380, 21)
        Me.cmbItemSubcategory.TabIndex = 6
        '
        'lblSubcategoryName
        '
        Me.lblSubcategoryName.Text = "Subcategory Name"
        Me.lblSubcategoryName.Location = New System.Drawing.Point(12, 101)
        Me.lblSubcategoryName.Name = "lblSubcategoryName"
        Me.lblSubcategoryName.Size = New System.Drawing.Size(140, 20)
        Me.lblSubcategoryName.TabIndex = 7
        '
        'txtSubcategoryName
        '
        Me.txtSubcategoryName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSubcategoryName.Location = New System.Drawing.Point(160, 98)
        Me.txtSubcategoryName.Name = "txtSubcategoryName"
        Me.txtSubcategoryName.Size = New System.Drawing.Size(380, 20)
        Me.txtSubcategoryName.TabIndex = 8
        '
        'cmdSaveCategory
        '
        Me.cmdSaveCategory.BackColor = System.Drawing.Color.OliveDrab
        Me.cmdSaveCategory.ForeColor = System.Drawing.Color.White
        Me.cmdSaveCategory.Text = "Save Category"
        Me.cmdSaveCategory.UseVisualStyleBackColor = False
        Me.cmdSaveCategory.Location = New System.Drawing.Point(24, 130)
        Me.cmdSaveCategory.Name = "cmdSaveCategory"
        Me.cmdSaveCategory.Size = New System.Drawing.Size(100, 30)
        Me.cmdSaveCategory.TabIndex = 9
        '
        'cmdDeleteCategory
        '
        Me.cmdDeleteCategory.BackColor = System.Drawing.Color.Maroon
        Me.cmdDeleteCategory.ForeColor = System.Drawing.Color.White
        Me.cmdDeleteCategory.Text = "Delete Category"
        Me.cmdDeleteCategory.UseVisualStyleBackColor = False
        Me.cmdDeleteCategory.Location = New System.Drawing.Point(130, 130)
        Me.cmdDeleteCategory.Name = "cmdDeleteCategory"
        Me.cmdDeleteCategory.Size = New System.Drawing.Size(100, 30)
        Me.cmdDeleteCategory.TabIndex = 10
        '
        'cmdSaveSubcategory
        '
        Me.cmdSaveSubcategory.BackColor = System.Drawing.Color.OliveDrab
        Me.cmdSaveSubcategory.ForeColor = System.Drawing.Color.White
        Me.cmdSaveSubcategory.Text = "Save Subcategory"
        Me.cmdSaveSubcategory.UseVisualStyleBackColor = False
        Me.cmdSaveSubcategory.Location = New System.Drawing.Point(236, 130)
        Me.cmdSaveSubcategory.Name = "cmdSaveSubcategory"
        Me.cmdSaveSubcategory.Size = New System.Drawing.Size(100, 30)
        Me.cmdSaveSubcategory.TabIndex = 11
        '
        'cmdDeleteSubcategory
        '
        Me.cmdDeleteSubcategory.BackColor = System.Drawing.Color.Maroon
        Me.cmdDeleteSubcategory.ForeColor = System.Drawing.Color.White
        Me.cmdDeleteSubcategory.Text = "Delete Subcat."
        Me.cmdDeleteSubcategory.UseVisualStyleBackColor = False
        Me.cmdDeleteSubcategory.Location = New System.Drawing.Point(342, 130)
        Me.cmdDeleteSubcategory.Name = "cmdDeleteSubcategory"
        Me.cmdDeleteSubcategory.Size = New System.Drawing.Size(100, 30)
        Me.cmdDeleteSubcategory.TabIndex = 12
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.Color.Maroon
        Me.cmdCancel.ForeColor = System.Drawing.Color.White
        Me.cmdCancel.Text = "Close"
        Me.cmdCancel.UseVisualStyleBackColor = False
        Me.cmdCancel.Location = New System.Drawing.Point(448, 130)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(100, 30)
        Me.cmdCancel.TabIndex = 13
        '
        'frmItemCategorySubcategory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(560, 172)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdDeleteSubcategory)
        Me.Controls.Add(Me.cmdSaveSubcategory)
        Me.Controls.Add(Me.cmdDeleteCategory)
        Me.Controls.Add(Me.cmdSaveCategory)
        Me.Controls.Add(Me.txtSubcategoryName)
        Me.Controls.Add(Me.lblSubcategoryName)
        Me.Controls.Add(Me.cmbItemSubcategory)
        Me.Controls.Add(Me.lblItemSubcategory)
        Me.Controls.Add(Me.txtCategoryName)
        Me.Controls.Add(Me.lblCategoryName)
        Me.Controls.Add(Me.cmbItemCategory)
        Me.Controls.Add(Me.lblItemCategory)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmItemCategorySubcategory"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Item Category And Subcategory"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblItemCategory As System.Windows.Forms.Label
    Friend WithEvents cmbItemCategory As System.Windows.Forms.ComboBox
    Friend WithEvents lblCategoryName As System.Windows.Forms.Label
    Friend WithEvents txtCategoryName As System.Windows.Forms.TextBox
    Friend WithEvents lblItemSubcategory As System.Windows.Forms.Label
    Friend WithEvents cmbItemSubcategory As System.Windows.Forms.ComboBox
    Friend WithEvents lblSubcategoryName As System.Windows.Forms.Label
    Friend WithEvents txtSubcategoryName As System.Windows.Forms.TextBox
    Friend WithEvents cmdSaveCategory As System.Windows.Forms.Button
    Friend WithEvents cmdDeleteCategory As System.Windows.Forms.Button
    Friend WithEvents cmdSaveSubcategory As System.Windows.Forms.Button
    Friend WithEvents cmdDeleteSubcategory As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
