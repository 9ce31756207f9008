''' <summary>
''' Beginner mode: the helps a new user chooses; the main menu reads them from My.Settings into its
''' settings menu when it loads its settings.
''' </summary>
Public Class frmBeginnerMode

    Private Sub frmBeginnerMode_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        loadControlsLanguage(Me)
        chkViewInvoiceAfterVoucherEntry.Checked = My.Settings.ViewInvoiceAfterVoucherEntryToolStripMenuItem
        chkPrintInvoiceAfterVoucherEntry.Checked = My.Settings.PrintInvoiceAfterVoucherEntry
        chkDisplayItemInfoPanel.Checked = My.Settings.DisplayItemInfoPanel
        chkEnableAutoBackup.Checked = My.Settings.EnableAutoBackup
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        My.Settings.ViewInvoiceAfterVoucherEntryToolStripMenuItem = chkViewInvoiceAfterVoucherEntry.Checked
        My.Settings.PrintInvoiceAfterVoucherEntry = chkPrintInvoiceAfterVoucherEntry.Checked
        My.Settings.DisplayItemInfoPanel = chkDisplayItemInfoPanel.Checked
        My.Settings.EnableAutoBackup = chkEnableAutoBackup.Checked
        My.Settings.Save()

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

End Class
