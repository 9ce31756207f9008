<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWebBrowser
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
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.genericWebBrowser = New System.Windows.Forms.WebBrowser()
        Me.lblStatusBarMessage = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'lblMessage
        '
        Me.lblMessage.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Padding = New System.Windows.Forms.Padding(6)
        Me.lblMessage.Size = New System.Drawing.Size(900, 32)
        '
        'genericWebBrowser
        '
        Me.genericWebBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.genericWebBrowser.Name = "genericWebBrowser"
        Me.genericWebBrowser.ScriptErrorsSuppressed = True
        '
        'lblStatusBarMessage
        '
        Me.lblStatusBarMessage.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblStatusBarMessage.Name = "lblStatusBarMessage"
        Me.lblStatusBarMessage.Padding = New System.Windows.Forms.Padding(6)
        Me.lblStatusBarMessage.Size = New System.Drawing.Size(900, 28)
        '
        'frmWebBrowser
        '
        Me.ClientSize = New System.Drawing.Size(900, 600)
        Me.Controls.Add(Me.genericWebBrowser)
        Me.Controls.Add(Me.lblStatusBarMessage)
        Me.Controls.Add(Me.lblMessage)
        Me.Name = "frmWebBrowser"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Web Browser"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents genericWebBrowser As System.Windows.Forms.WebBrowser
    Friend WithEvents lblStatusBarMessage As System.Windows.Forms.LinkLabel
End Class
