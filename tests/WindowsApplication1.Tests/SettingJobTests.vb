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
        ' putBack restores the settings kept at this point; it runs at the end of the test.
        Dim putBack = Program.KeptSettings()
        ' The current values are read first so that each option is flipped from whatever it was,
        ' and the test holds from either starting state.
        Dim pos = Program.Settings.TransactionSettings_EnablePOS
        Dim roundOff = Program.Settings.EnableAutoRoundoff
        ' InDialog registers what to do once that screen opens. The menu click below then opens
        ' it, and WaitForDialogs waits until it has been handled, so the handler must be
        ' registered before the click.
        p.InDialog(Of frmTransactionSettings)(Sub(f)
                                                  f.chkEnablePOS.Checked = Not pos
                                                  f.chkEnableAutoRoundoff.Checked = Not roundOff
                                                  f.cmdSaveCreateVoucher.PerformClick()
                                              End Sub)
        p.Run(Sub() Program.Forms.frmNewMainMenu.TransactionsSettingsToolStripMenuItem.PerformClick())
        p.WaitForDialogs()
        p.NoFailures()
        ' Reload rereads the stored settings, so the asserts check what was saved and not just the
        ' values held in memory.
        Program.Settings.Reload()
        Assert.Equal(Not pos, Program.Settings.TransactionSettings_EnablePOS)
        Assert.Equal(Not roundOff, Program.Settings.EnableAutoRoundoff)
        ' Back as they were (the POS option turns on others too), for the vouchers of the other tests.
        putBack()
    End Sub

    <Fact>
    Public Sub SingleSeriesOfALocalCompanyIsKeptListedAndNumbersTheNextInvoice()
        StandIn.Start()
        p.NewCompany("Series Co")
        Dim putBack = Program.KeptSettings()
        Dim listed As String = Nothing
        Try
            p.InDialog(Of frmTransactionSettings)(Sub(f)
                                                      ' Single series is switched on and the sales series
                                                      ' INV- starting at 100 is saved on its tab before
                                                      ' the whole screen is saved.
                                                      f.chkEnableSingleSeriesInvoicing.Checked = True
                                                      f.TabControl1.SelectedTab = f.tabPageVoucherSeries
                                                      f.txtSalesPrefix.Text = "INV-" : f.txtSalesNumber.Text = "100"
                                                      f.btnSaveSales.PerformClick()
                                                      f.cmdSaveCreateVoucher.PerformClick()
                                                  End Sub)
            p.Run(Sub() Program.Forms.frmNewMainMenu.TransactionsSettingsToolStripMenuItem.PerformClick())
            p.WaitForDialogs()
            p.NoFailures()
            Assert.True(Program.Settings.Enable_SingleSeries_For_Invoicing)
            ' Opened again, the screen lists the series registered.
            p.InDialog(Of frmTransactionSettings)(Sub(f)
                                                      f.TabControl1.SelectedTab = f.tabPageVoucherSeries
                                                      ' Prefix and number are joined so that one assert
                                                      ' checks both.
                                                      listed = f.txtSalesPrefix.Text & f.txtSalesNumber.Text
                                                      f.cmdCancel.PerformClick()
                                                  End Sub)
            p.Run(Sub() Program.Forms.frmNewMainMenu.TransactionsSettingsToolStripMenuItem.PerformClick())
            p.WaitForDialogs()
            Assert.Equal("INV-100", listed)
            Dim sale = New VoucherJobTests(p).enter(Sub(m) m.recordGoodsInvoice_Invoice(Nothing, Nothing), "Customer A", "Sales", "500")
            ' The first invoice after registration takes the number one past the listed 100,
            ' keeping the prefix.
            Assert.Equal("INV-101", Program.Query("SELECT vch_no FROM vouchers WHERE v_id = @p0", sale("v_id")))
        Finally
            ' The settings are put back in Finally, so a failed assert does not leave
            ' single-series numbering on for other tests.
            putBack()
        End Try
    End Sub

    <Fact>
    Public Sub DeleteTransactionPasswordIsNotKeptAsTypedAndShowsAgain()
        p.NewCompany("Delete Password Co")
        Dim putBack = Program.KeptSettings()
        Dim shown As String = Nothing
        Try
            p.InDialog(Of frmTransactionSettings)(Sub(f)
                                                      f.chkDeleteTransactionPassword.Checked = True
                                                      f.txtDeleteTransationPassword.Text = "delete123"
                                                      f.cmdSaveCreateVoucher.PerformClick()
                                                  End Sub)
            p.Run(Sub() Program.Forms.frmNewMainMenu.TransactionsSettingsToolStripMenuItem.PerformClick())
            p.WaitForDialogs()
            p.NoFailures()
            Program.Settings.Reload()
            ' The stored value must differ from the typed text.
            Assert.NotEqual("delete123", Program.Settings.TransactionSettings_PasswordForDeletingTransaction)
            p.InDialog(Of frmTransactionSettings)(Sub(f)
                                                      ' The reopened screen must show the typed text
                                                      ' again, so the stored form is turned back into it
                                                      ' for display.
                                                      shown = f.txtDeleteTransationPassword.Text
                                                      f.cmdCancel.PerformClick()
                                                  End Sub)
            p.Run(Sub() Program.Forms.frmNewMainMenu.TransactionsSettingsToolStripMenuItem.PerformClick())
            p.WaitForDialogs()
            Assert.Equal("delete123", shown)
        Finally
            putBack()
        End Try
    End Sub
End Class
