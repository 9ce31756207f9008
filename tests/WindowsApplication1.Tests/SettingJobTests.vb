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
        Dim before = Program.Settings.Properties.Cast(Of Configuration.SettingsProperty).ToDictionary(Function(s) s.Name, Function(s) Program.Settings(s.Name))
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
        For Each setting In before
            Program.Settings(setting.Key) = setting.Value
        Next
        Program.Settings.Save()
    End Sub
End Class
