<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOnboarding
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
        Me.lblCountry = New System.Windows.Forms.Label()
        Me.cmbCountryList = New System.Windows.Forms.ComboBox()
        Me.cmdContinue = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblCountry
        '
        Me.lblCountry.Location = New System.Drawing.Point(20, 23)
        Me.lblCountry.Name = "lblCountry"
        Me.lblCountry.Size = New System.Drawing.Size(100, 20)
        Me.lblCountry.Text = "Country"
        '
        'cmbCountryList
        '
        Me.cmbCountryList.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbCountryList.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbCountryList.Location = New System.Drawing.Point(130, 20)
        Me.cmbCountryList.Name = "cmbCountryList"
        Me.cmbCountryList.Size = New System.Drawing.Size(220, 21)
        Me.cmbCountryList.TabIndex = 0
        '
        'cmdContinue
        '
        Me.cmdContinue.Location = New System.Drawing.Point(250, 60)
        Me.cmdContinue.Name = "cmdContinue"
        Me.cmdContinue.Size = New System.Drawing.Size(100, 28)
        Me.cmdContinue.TabIndex = 1
        Me.cmdContinue.Text = "Continue"
        '
        'frmOnboarding
        '
        Me.AcceptButton = Me.cmdContinue
        Me.ClientSize = New System.Drawing.Size(375, 105)
        Me.Controls.Add(Me.lblCountry)
        Me.Controls.Add(Me.cmbCountryList)
        Me.Controls.Add(Me.cmdContinue)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOnboarding"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Welcome"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents lblCountry As System.Windows.Forms.Label
    Friend WithEvents cmbCountryList As System.Windows.Forms.ComboBox
    Friend WithEvents cmdContinue As System.Windows.Forms.Button
End Class
