''' <summary>Setting screens of the Settings menu: what they save comes back on the next start.</summary>
<Collection("Program")>
Public Class SettingJobTests
    Private ReadOnly p As Program

    Public Sub New(program As Program)
        p = program
    End Sub

    <Fact>
    Public Sub TransactionSettingsAreSaved()
        p.NewCompany("Settings Co")
        Dim putBack = Program.KeptSettings()
        Dim pos = Program.Settings.TransactionSettings_EnablePOS
        Dim roundOff = Program.Settings.EnableAutoRoundoff
        p.InDialog(Of frmTransactionSettings)(Sub(f)
                                                  f.chkEnablePOS.Checked = Not pos
                                                  f.chkEnableAutoRoundoff.Checked = Not roundOff
                                                  f.cmdSaveCreateVoucher.PerformClick()
                                              End Sub)
        p.Run(Sub() Program.Forms.frmNewMainMenu.TransactionsSettingsToolStripMenuItem.PerformClick())
        p.WaitForDialogs()
        p.NoFailures()
        Program.Settings.Reload()
        Assert.Equal(Not pos, Program.Settings.TransactionSettings_EnablePOS)
        Assert.Equal(Not roundOff, Program.Settings.EnableAutoRoundoff)
        ' Back as they were (the POS option turns on others too), for the vouchers of the other tests.
        putBack()
    End Sub
End Class
