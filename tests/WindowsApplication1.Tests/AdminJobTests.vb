Imports System.Drawing.Printing
Imports System.Reflection

''' <summary>
''' The Settings menu (general, company, users, template, Windows-specific, log file, debugging), the company
''' maintenance of Company > Advance and Close, and the calculator, envelopes and cheque manager of Tools.
''' </summary>
<Collection("Program")>
Public Class AdminJobTests
    ''' <summary>
    ''' The shared fixture that xUnit passes to every test in the "Program" collection. Each test
    ''' drives the running program through it: queuing dialog handlers and answers, running actions
    ''' on the UI, and collecting the messages shown.
    ''' </summary>
    Private ReadOnly p As Program
    ''' <summary>
    ''' A function rather than a stored form, so each use reads whatever main-menu instance
    ''' Program.Forms holds at that moment, including after a company has been closed and opened
    ''' again.
    ''' </summary>
    Private ReadOnly main As Func(Of frmNewMainMenu) = Function() Program.Forms.frmNewMainMenu
    ''' <summary>The program's own folder in Documents (which Mono puts at HOME).</summary>
    Private Shared ReadOnly bkFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "BookKeeperApp")

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, but the Program it passes is the
    ''' same one each time. Settings, permissions and open companies therefore carry over between
    ''' tests unless a test puts them back.
    ''' </summary>
    Public Sub New(program As Program)
        p = program
    End Sub

    <Fact>
    Public Sub GeneralSettingsAreKeptAndUsedInReports()
        ' Two years back, so the financial year firstYear-(firstYear+1) has fully passed. If today
        ' falls in year Y, the company starts on 1 April of Y-2 and its balance sheet must end on
        ' 31.03.(Y-1).
        Dim firstYear = Today.Year - 2
        p.NewCompany("General Co", Sub(f) f.DateTimePicker1.Value = New Date(firstYear, 4, 1))
        ' Dialog handlers are queued before the action that opens the dialog. This one runs when
        ' the customer-creation menu item below opens frmCreateAccount. The opening balance
        ' 1234567 comes back later in the report as 12,34,567.000.
        p.InDialog(Of frmCreateAccount)(Sub(f)
                                            f.txtAccountName.Text = "Ravi Stores" : f.txtOpeningBalance.Text = "1234567"
                                            f.cmdSaveAccount.PerformClick()
                                        End Sub)
        p.Run(Sub() Program.Forms.frmDGAllAccountsNew.CreateCustomerToolStripMenuItem.PerformClick())
        ' Settings are shared by all tests. The returned action restores them, and the Finally
        ' block calls it even when an assertion fails.
        Dim putBack = Program.KeptSettings()
        Try
            p.Run(Sub()
                      main().cmbDateFormat.SelectedItem = "dd.MM.yyyy" : main().cmbDecimalPlace.SelectedItem = "3"
                      main().cmbCurrencyFormat.SelectedItem = "12,34,56,789.89" : main().txtCurrencySymbol.Text = "Rs"
                  End Sub)
            p.CloseCompany() ' which saves them
            ' Reloaded so the assertion below reads what was persisted, not values still held in
            ' memory from the combo boxes.
            p.Run(Sub() Program.Settings.Reload())
            Assert.Equal({"dd.MM.yyyy", "3", "12,34,56,789.89", "Rs"}, {Program.Settings.DateFormat, CStr(Program.Settings.DecimalPlace), Program.Settings.currencyFormat, Program.Settings.CurrencySymbol})
            ' Opened again, the company shows them; the first financial year chosen dates the balance sheet.
            p.Run(Sub() main().OpenLastCompanyToolStripMenuItem.PerformClick())
            ' The currency symbol is also written into the company file's settings table, not only
            ' the program's own settings.
            Assert.Equal("Rs", Program.Query("SELECT currency_symbol FROM settings"))
            Assert.Equal({"dd.MM.yyyy", "3"}, p.Run(Function() {main().cmbDateFormat.Text, main().cmbDecimalPlace.Text}))
            p.Run(Sub() main().cmbFinancialYear.SelectedItem = firstYear & "-" & (firstYear + 1))
            ' The report is written to this file in the temp folder. It is deleted first so that a
            ' file left by an earlier run cannot satisfy the assertions.
            Dim file = Path.Combine(Path.GetTempPath(), "webBalanceSheet.html")
            IO.File.Delete(file)
            ' The balance sheet dialog opened by the menu is closed as soon as it appears. The
            ' report is then produced by the main window's own Display Report button.
            p.InDialog(Of frmBalanceSheet)(Sub(f) f.Close())
            p.Run(Sub()
                      main().BalanceSheetToolStripMenuItem.PerformClick()
                      main().cmdDisplayReport.PerformClick()
                  End Sub)
            p.NoFailures()
            ' The date format dd.MM.yyyy applied to the year's end, 31 March of firstYear+1.
            Assert.Contains("31.03." & (firstYear + 1), IO.File.ReadAllText(file))
            ' 1234567 with the lakh grouping chosen above and 3 decimal places gives
            ' 12,34,567.000.
            Assert.Contains("12,34,567.000", IO.File.ReadAllText(file))
        Finally
            putBack()
            ' After the settings are restored, the main window reloads them so its controls stop
            ' showing this test's formats.
            p.Run(Sub() main().loadMySettings(False, False))
        End Try
    End Sub

    <Fact>
    Public Sub CompanyPasswordAndUsersAskForLoginAndTheUsersRightsApply()
        p.NewCompany("Users Co")
        ' Settings > Company Settings gives the company an admin password; it is opened again and asks for it.
        p.InDialog(Of frmCreateCompany)(Sub(f)
                                            f.chkEnableCompanyPassword.Checked = True
                                            f.txtNewPassword.Text = "boss1" : f.txtRepeatPassword.Text = "boss1"
                                            f.cmdSaveCreateCompany.PerformClick()
                                        End Sub)
        ' The Yes answers the question raised after saving the company settings. The company is
        ' then reopened, which brings up the login dialog handled next.
        p.Answer("Yes")
        p.InDialog(Of frmCompanyLogin)(Sub(f)
                                           f.txtPassword.Text = "boss1"
                                           f.cmdLogin.PerformClick()
                                       End Sub)
        p.Run(Sub() main().CompanySettingsToolStripMenuItem.PerformClick())
        ' The business menu shows the company's name only once the login has succeeded and the
        ' company is open again.
        Assert.Equal("Users Co", p.Run(Function() main().BusinessToolStripMenuItem.Text))
        ' Clears the messages gathered so far, so each later Assert.Single sees only the messages
        ' raised after this point.
        p.TakeMessages()
        ' Settings > User Management: a clerk who may make sales but see no reports.
        p.InDialog(Of frmUserManagement)(Sub(f)
                                             ' Rows.Add returns the index of the new row, which
                                             ' picks that row for filling in.
                                             Dim row = f.dgUsers.Rows(f.dgUsers.Rows.Add())
                                             row.Cells("uname").Value = "clerk" : row.Cells("password").Value = "clerk1"
                                             ' role1 "3" and role7 "0" are the values that appear
                                             ' in the stored role string asserted below, and admin
                                             ' False makes the user a non-admin.
                                             row.Cells("admin").Value = False : row.Cells("role1").Value = "3" : row.Cells("role7").Value = "0"
                                             f.cmdSave.PerformClick()
                                             ' Cancel closes the dialog after the save. Without
                                             ' it, the user-management dialog would stay open.
                                             f.cmdCancel.PerformClick()
                                         End Sub)
        p.Run(Sub() main().UserManagementToolStripMenuItem.PerformClick())
        p.WaitForDialogs()
        p.NoFailures()
        Assert.Equal("admin", Program.Query("SELECT role FROM passwords WHERE uname = 'admin'"))
        ' The admin's row keeps the plain role "admin". The clerk's rights are stored as one
        ' dash-separated string holding the 3 and the 0 set above.
        Assert.Equal("-3------0-----ALL-", Program.Query("SELECT role FROM passwords WHERE uname = 'clerk'"))

        ' Opened again, the company asks who logs in; a wrong password is refused.
        Dim putBack = Program.KeptSettings()
        Try
            ' Two attempts on the same dialog. The admin's password given for the clerk is
            ' refused, which raises the single message asserted after opening. The clerk's own
            ' password then logs in.
            p.InDialog(Of frmCompanyLogin)(Sub(f)
                                               Assert.Contains("clerk", f.cmbUserName.Items.Cast(Of String)())
                                               f.cmbUserName.SelectedItem = "clerk"
                                               f.txtPassword.Text = "boss1" : f.cmdLogin.PerformClick()
                                               f.txtPassword.Text = "clerk1" : f.cmdLogin.PerformClick()
                                           End Sub)
            p.Run(Sub() main().OpenLastCompanyToolStripMenuItem.PerformClick())
            p.WaitForDialogs()
            Assert.Contains(": 1309", Assert.Single(p.TakeMessages()))
            ' AppUserPermissions is static, so the logged-in user is visible here and must be
            ' reset in Finally for the tests that follow.
            Assert.Equal({"clerk", "False"}, {AppUserPermissions.currentUserName, CStr(AppUserPermissions.isAdmin)})
            ' A non-admin does not get the Company > Advance menu.
            Assert.False(p.Run(Function() main().AdvanceToolStripMenuItem1.Available))
            p.Run(Sub()
                      main().GSTR1ToolStripMenuItem.PerformClick()
                      main().cmdJSONGSTR1.PerformClick() ' its export: refused
                  End Sub)
            Assert.Contains(": 1523", Assert.Single(p.TakeMessages()))
        Finally
            putBack()
            ' Logs the admin back in so later tests in the collection run with full rights.
            p.Run(Sub() AppUserPermissions.setPermissions("admin", "admin", ""))
        End Try
    End Sub

    <Fact>
    Public Sub AdminDevicesUserIconOpensTheDevicesScreen()
        ' A new company with a password makes this device its admin device.
        p.NewCompany("Admin Device Co", Sub(f)
                                            ' Setting a password at creation is what registers
                                            ' this device as the company's admin device, as the
                                            ' single row asserted at the end shows.
                                            f.chkEnableCompanyPassword.Checked = True
                                            f.txtNewPassword.Text = "boss1" : f.txtRepeatPassword.Text = "boss1"
                                        End Sub)
        ' Closed and opened again (logging in), the icon names the user and opens the devices screen.
        p.CloseCompany()
        p.InDialog(Of frmCompanyLogin)(Sub(f)
                                           f.txtPassword.Text = "boss1" : f.cmdLogin.PerformClick()
                                       End Sub)
        p.Run(Sub() main().OpenLastCompanyToolStripMenuItem.PerformClick())
        p.WaitForDialogs()
        ' The user icon is visible and names the admin only when the company was opened through a
        ' login.
        Assert.Equal({"admin", "True"}, p.Run(Function() {main().imgUserLoggedIn.Text, CStr(main().imgUserLoggedIn.Available)}))
        Dim listed = 0
        p.InDialog(Of frmDevicesDetail)(Sub(f)
                                            ' IsNewRow excludes the grid's empty entry row, so
                                            ' only real device rows are counted.
                                            listed = f.dgDevices.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow)
                                            f.Close()
                                        End Sub)
        p.Run(Sub() main().imgUserLoggedIn.PerformClick())
        p.WaitForDialogs()
        p.NoFailures()
        ' Only this one device is listed.
        Assert.Equal(1, listed)
    End Sub

    <Fact>
    Public Sub InvoiceTemplateSettingsAreSavedAndReloaded()
        p.NewCompany("Template Co")
        Dim footer = "Goods once sold are not taken back"
        Dim putBack = Program.KeptSettings()
        Try
            Dim shown As New List(Of String)
            ' Two handlers are queued in order and matched to the two menu clicks below. The first
            ' sets and saves the texts, and the second opens the screen afresh and reads them
            ' back.
            p.InDialog(Of frmInvoiceSettings)(Sub(f)
                                                  f.txtInvoiceFooter.Text = footer : f.txtGeneratedBy.Text = "Made at the front desk"
                                                  f.cmdSaveCreateVoucher.PerformClick()
                                              End Sub)
            p.InDialog(Of frmInvoiceSettings)(Sub(f)
                                                  shown.AddRange({f.txtInvoiceFooter.Text, f.txtGeneratedBy.Text})
                                                  f.cmdCancel.PerformClick()
                                              End Sub)
            p.Run(Sub() main().TemplateSettingsToolStripMenuItem.PerformClick())
            p.Run(Sub() main().TemplateSettingsToolStripMenuItem.PerformClick())
            p.WaitForDialogs()
            p.NoFailures()
            Assert.Equal({footer, "Made at the front desk"}, shown)
            ' The footer is stored in the company's settings table and also copied to the main
            ' window's footer box.
            Assert.Equal({footer, footer}, {Program.Query("SELECT inv_footer FROM settings"), p.Run(Function() main().txtInvoiceFooter.Text)})
            p.Run(Sub() Program.Settings.Reload())
            ' The generated-by text is kept in the program's settings, not in the company file.
            Assert.Equal("Made at the front desk", Program.Settings.GeneratedBy)
        Finally
            putBack()
        End Try
    End Sub

    <Fact>
    Public Sub CloseFinancialYearSetsTheNewYearsVoucherDate()
        p.NewCompany("Year End Co")
        ' One year after the company's first financial year, the date the new year's vouchers
        ' should take.
        Dim newYear = CDate(Program.Query("SELECT fin_yr FROM company")).AddYears(1)
        Dim putBack = Program.KeptSettings()
        Try
            p.InDialog(Of frmCloseFinancialYear)(Sub(f)
                                                     ' The save button stays disabled until the
                                                     ' confirmation box is ticked.
                                                     Assert.False(f.cmdSaveCreateVoucher.Enabled)
                                                     f.chkConfirmation.Checked = True
                                                     f.cmdSaveCreateVoucher.PerformClick()
                                                 End Sub)
            ' Closing the year is followed by the transaction settings dialog, where the custom
            ' voucher date is set to the new year.
            p.InDialog(Of frmTransactionSettings)(Sub(f)
                                                      f.optUseCustomDate.Checked = True : f.calCustomDateForVouchers.Value = newYear
                                                      f.cmdSaveCreateVoucher.PerformClick()
                                                  End Sub)
            ' The screen has no menu item: it is shown over the main window.
            p.Run(Sub() Program.Forms.frmCloseFinancialYear.ShowDialog(main()))
            p.WaitForDialogs()
            p.NoFailures()
            p.Run(Sub() Program.Settings.Reload())
            Assert.True(Program.Settings.TransactionSettings_UseCustomDate)
            ' Only the date part is compared, so any time of day stored with the setting does not
            ' matter.
            Assert.Equal(newYear, Program.Settings.TransactionSettings_CustomDate.Date)
        Finally
            putBack()
        End Try
    End Sub

    <Fact>
    Public Sub WindowsSettingsRestoreDefaultAccountsAndBackUpOnClose()
        p.NewCompany("Backup Co")
        ' Taken before closing, because closing the company empties fname, as asserted further
        ' down.
        Dim file = frmNewMainMenu.fname
        Program.Query("DELETE FROM account_detail WHERE aname = 'Cartage'; SELECT 1")
        ' Answers the confirmation asked before the default accounts are restored.
        p.Answer("Yes")
        p.Run(Sub() main().RestoreDefaultAccountsToolStripMenuItem.PerformClick())
        p.TakeMessages()
        ' The deleted Cartage account is back with its type. Customer A counts one, so accounts
        ' that still existed were not duplicated.
        Assert.Equal("Direct Expenses", Program.Query("SELECT a_type FROM account_detail WHERE aname = 'Cartage'"))
        Assert.Equal(1L, Program.Query("SELECT COUNT(*) FROM account_detail WHERE aname = 'Customer A'"))
        ' A check mark kept at once.
        Dim lastState = Program.Settings.UseLastStateNameInAddressForGstStateCode
        ' Clicking the item flips the setting and saves it immediately. The reload shows the
        ' flipped value was persisted, and the second click puts it back.
        p.Run(Sub() main().UseLastStateNameInAddressForGstStateCodeToolStripMenuItem.PerformClick())
        p.Run(Sub() Program.Settings.Reload())
        Assert.Equal(Not lastState, Program.Settings.UseLastStateNameInAddressForGstStateCode)
        p.Run(Sub() main().UseLastStateNameInAddressForGstStateCodeToolStripMenuItem.PerformClick())

        ' With automatic backup on, Company > Close leaves a copy of the company among the backups.
        Dim backups = Path.Combine(bkFolder, "Backups")
        Array.ForEach(Directory.GetFiles(backups, "Backup Co_*"), AddressOf IO.File.Delete) ' from earlier runs
        ' A precondition: the close only makes a backup if automatic backup is already on.
        Assert.True(p.Run(Function() main().EnableAutoBackupToolStripMenuItem.Checked))
        p.CloseCompany()
        Assert.Equal({"", "Company"}, {frmNewMainMenu.fname, p.Run(Function() main().BusinessToolStripMenuItem.Text)})
        ' Exactly one backup of this company exists, and it is byte-for-byte the company file as
        ' it stood at closing.
        Assert.Equal(IO.File.ReadAllBytes(file), IO.File.ReadAllBytes(Assert.Single(Directory.GetFiles(backups, "Backup Co_*.db_BookKeeper_Backup"))))
    End Sub

    <Fact>
    Public Sub LogFileMenuDebugLogAndSqlConsole()
        p.NewCompany("Log Co")
        ' Debugging mode on, the log file is kept; deleting it starts it afresh.
        Dim log = Path.Combine(bkFolder, "WindowsApplication1.log")
        ' A toggle that is clicked again in Finally, so debugging mode is off for later tests even
        ' if an assertion fails.
        p.Run(Sub() main().DebuggingModeToolStripMenuItem.PerformClick())
        Try
            p.Run(Sub() main().VerifyAccountsToolStripMenuItem.PerformClick())
            ' With debugging on, the method called by Verify Accounts is written to the log.
            Assert.Contains("VerifyAllAccounts", IO.File.ReadAllText(log))
            p.Run(Sub() main().DeleteLogFileToolStripMenuItem1.PerformClick())
            ' After deletion the log holds only the two lines written since. Each line's prefix up
            ' to the first three spaces is cut off before comparing.
            Assert.Equal({"Logfile deleted", "exiting - cmdDeleteLogFile_Click()"}, IO.File.ReadAllLines(log).Select(Function(l) l.Substring(l.IndexOf("   ") + 3)))
        Finally
            p.Run(Sub() main().DebuggingModeToolStripMenuItem.PerformClick())
            ' Drops any messages from toggling debugging mode so they do not reach the next
            ' Assert.Single.
            p.TakeMessages()
        End Try
        ' Advanced Debugging, a raw SQL console: its password is a fixed word followed by the minute of the hour.
        Dim console = ""
        ' The first submit has no minute appended, so it is refused and raises the single message
        ' asserted below. The next two append Minute(Now), which is read at each submit without a
        ' leading zero, so minute 5 adds "5".
        p.InDialog(Of frmAdvancedDebugging)(Sub(f)
                                                f.optNativeInsertUpdateDeleteQuery.Checked = True
                                                f.txtQuery.Text = "UPDATE account_detail SET aname = 'Cash box' WHERE aname = 'Cash'"
                                                f.txtPassword.Text = "DEBUG_PASSWORD_PLACEHOLDER" : f.cmdSubmit.PerformClick()
                                                f.txtPassword.Text = "DEBUG_PASSWORD_PLACEHOLDER" & Minute(Now) : f.cmdSubmit.PerformClick()
                                                ' The update is done with the native query option,
                                                ' then read back with a select query showing its
                                                ' keys. The result rows appear in txtLog as fields
                                                ' separated by " | ".
                                                f.optSelectQuery.Checked = True : f.chkDisplay0Key.Checked = True : f.chkDisplay1Key.Checked = True
                                                f.txtQuery.Text = "SELECT aname, a_type FROM account_detail WHERE aname = 'Cash box'"
                                                f.txtPassword.Text = "DEBUG_PASSWORD_PLACEHOLDER" & Minute(Now) : f.cmdSubmit.PerformClick()
                                                ' Read before quitting, because the log box is gone
                                                ' once the dialog closes.
                                                console = f.txtLog.Text
                                                f.quitToolbarButton.PerformClick()
                                            End Sub)
        p.Run(Sub() main().AdvancedDebuggingToolStripMenuItem.PerformClick())
        p.WaitForDialogs()
        Assert.Contains(": 1309", Assert.Single(p.TakeMessages()))
        ' The update really changed the company file, so exactly one account is now named 'Cash
        ' box'.
        Assert.Equal(1L, Program.Query("SELECT COUNT(*) FROM account_detail WHERE aname = 'Cash box'"))
        Assert.Contains("Cash box | Cash-in-hand | ", console)
    End Sub

    <Fact>
    Public Sub AdvanceMenuRepairsAndOptimisesTheCompanyFile()
        p.NewCompany("Repair Co")
        Dim file = frmNewMainMenu.fname
        ' Rows left behind by vouchers that are gone, and a voucher dated before the company's first year.
        Program.Query("INSERT INTO sales (v_id, item, units) VALUES (999, 'Pen', 1); INSERT INTO bill (v_id, amount) VALUES (999, 10);" &
                      "INSERT INTO vouchers (vch_no, v_type, date, debit, credit, amount) VALUES ('OLD-1', 'Journal', '2001-01-01', 'Cash', 'Capital', 50); SELECT 1")
        ' Verify Transactions deletes the sales and bill rows whose voucher 999 does not exist.
        p.Run(Sub() main().VerifyTransactionsToolStripMenuItem.PerformClick())
        Assert.Contains(": 1556", Assert.Single(p.TakeMessages()))
        Assert.Equal({0L, 0L}, {Program.Query("SELECT COUNT(*) FROM sales"), Program.Query("SELECT COUNT(*) FROM bill")})
        ' The voucher dated before the company's first year is only written to
        ' Invalid_Transactions.log, and it stays in the file, as the count of one below shows.
        p.Run(Sub() main().GetUnrelatedTransactionsToolStripMenuItem.PerformClick())
        Assert.Contains("| OLD-1 | Journal | 2001-01-01 | Cash | Capital | 50 | ", IO.File.ReadAllText(Path.Combine(bkFolder, "Invalid_Transactions.log")))

        ' Fix DB: the file is checked and compacted, then closed and the company chooser offered.
        Program.Query("CREATE TABLE junk (x); INSERT INTO junk VALUES (zeroblob(2000000)); DROP TABLE junk; SELECT 1")
        ' Dropping the table frees its roughly 2,000,000 bytes inside the file but does not shrink
        ' it. The file only gets smaller when Fix DB compacts it, which the assertion after it
        ' requires to be by more than 1,000,000 bytes.
        Dim size = New FileInfo(file).Length
        p.Answer("Yes")
        ' Fix DB closes the company and offers the chooser, which is cancelled so no company is
        ' open.
        p.InDialog(Of frmOpenFileDialogForDropbox)(Sub(f) f.cmdCancel.PerformClick())
        p.Run(Sub() main().FixDbFileToolStripMenuItem.PerformClick())
        p.WaitForDialogs()
        p.NoFailures()
        Assert.Equal("", frmNewMainMenu.fname)
        Assert.True(New FileInfo(file).Length < size - 1000000)
        ' Points fname at the file again just long enough for Query to check it, then empties it
        ' as Fix DB left it.
        frmNewMainMenu.fname = file
        Assert.Equal({"ok", "1"}, {Program.Query("PRAGMA integrity_check"), CStr(Program.Query("SELECT COUNT(*) FROM vouchers"))})
        frmNewMainMenu.fname = ""
    End Sub

    <Fact>
    Public Sub CalculatorIsStarted()
        ' The calculator the menu starts, standing in for the one Windows has: it notes that it ran.
        Dim bin = Path.Combine(Program.Home, "bin"), ran = Path.Combine(Program.Home, "calc-ran"), path0 = Environment.GetEnvironmentVariable("PATH")
        ' A shell script named calc.exe, made executable and put first on PATH, so the menu's
        ' start of calc.exe runs the script, which touches the marker file.
        Directory.CreateDirectory(bin)
        IO.File.WriteAllText(Path.Combine(bin, "calc.exe"), "#!/bin/sh" & vbLf & "touch '" & ran & "'" & vbLf)
        Process.Start("chmod", "+x """ & Path.Combine(bin, "calc.exe") & """").WaitForExit()
        Environment.SetEnvironmentVariable("PATH", bin & ":" & path0)
        Try
            p.Run(Sub() main().CalcToolStripMenuItem.PerformClick())
            ' The process runs on its own, so the test waits up to five seconds for the marker
            ' file to appear.
            Assert.True(Threading.SpinWait.SpinUntil(Function() IO.File.Exists(ran), 5000))
            p.NoFailures()
        Finally
            ' PATH is put back even if the wait fails, so later process starts find the usual
            ' programs.
            Environment.SetEnvironmentVariable("PATH", path0)
        End Try
    End Sub

    <Fact>
    Public Sub EnvelopesPrintedForTheTickedParties()
        p.NewCompany("Envelope Co")
        Dim putBack = Program.KeptSettings()
        Try
            ' The layout, in dots of a 100 dpi printer; the screen has no menu item: it is shown over the main window.
            p.InDialog(Of frmCustomizeEnvelopePrinting)(Sub(f)
                                                            ' Custom dpi on at 100, so the numbers below are
                                                            ' dots of the drawn page: a 900 by 400 sheet, the
                                                            ' sender at (50, 40) and the receiver at (450, 200).
                                                            f.chkCustomDPI.Checked = True : f.nudDPI.Value = 100
                                                            f.nudPaperWidth.Value = 900 : f.nudPaperHeight.Value = 400
                                                            f.nudSenderX.Value = 50 : f.nudSenderY.Value = 40
                                                            f.nudReceiverX.Value = 450 : f.nudReceiverY.Value = 200
                                                            f.SaveToolStripButton.PerformClick()
                                                        End Sub)
            p.Run(Sub() Program.Forms.frmCustomizeEnvelopePrinting.ShowDialog(main()))
            ' Tools > Envelope Printing for two parties. No printer here: each page is drawn as it would be printed.
            Dim pages As New List(Of Tuple(Of Bitmap, Boolean))
            p.InDialog(Of frmEnvelopPrinting)(Sub(f)
                                                  For Each row As DataGridViewRow In f.dgParties.Rows
                                                      ' Ticks only the two named parties and unticks every
                                                      ' other row.
                                                      row.Cells("print").Value = {"Customer A", "Supplier B"}.Contains(CStr(row.Cells("aname").Value))
                                                  Next
                                                  f.cmdPrint.PerformClick()
                                                  ' The form's print document is a non-public
                                                  ' property, reached by reflection so its pages can
                                                  ' be drawn without a printer.
                                                  Dim document = CType(f.GetType().GetProperty("prndoc", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), PrintDocument)
                                                  ' Drawn twice, once for each ticked party. Only the
                                                  ' first page reports more pages to follow.
                                                  pages.Add(printedPage(document)) : pages.Add(printedPage(document))
                                                  f.cmdCancel.PerformClick()
                                              End Sub)
            p.Run(Sub() main().EnvelopePrintingToolStripMenuItem.PerformClick())
            p.WaitForDialogs()
            p.NoFailures()
            ' Two envelopes, each with the party at the receiver's place and the company at the sender's, nothing between.
            Assert.Equal({True, False}, pages.Select(Function(page) page.Item2))
            For Each page In pages.Select(Function(pg) pg.Item1)
                ' Checks three areas on each page: the receiver's area at (450, 200) and the
                ' sender's at (50, 40) must have ink. The band from y 40 to 190 to the right of
                ' the sender, above the receiver, must stay blank.
                Assert.Equal({True, True, False}, {New Rectangle(450, 200, 300, 40), New Rectangle(50, 40, 300, 40), New Rectangle(450, 40, 400, 150)}.Select(Function(area) PrintJobTests.inked(p, page, area)))
            Next
        Finally
            putBack()
        End Try
    End Sub

    <Fact>
    Public Sub EnvelopeLayoutSavedAgainKeepsItsDotsPerInch()
        Dim putBack = Program.KeptSettings()
        Try
            ' A layout kept at the printer's 300 dpi (custom dpi off); no printer here, so the kept value is the printer's.
            Program.Settings.EnvelopePrintingCustomDPI = False : Program.Settings.EnvelopePrintingDPI = 300
            Dim senderLeft As String = ""
            p.InDialog(Of frmCustomizeEnvelopePrinting)(Sub(f)
                                                            f.nudSenderX.Value = 150
                                                            ' Read straight after the move and before saving, so
                                                            ' the label shows the converted millimetres for the
                                                            ' new position.
                                                            senderLeft = f.mmSenderLeft.Text
                                                            f.SaveToolStripButton.PerformClick()
                                                        End Sub)
            p.Run(Sub() Program.Forms.frmCustomizeEnvelopePrinting.ShowDialog(main()))
            p.WaitForDialogs()
            p.NoFailures()
            ' 150 dots at 300 dpi are 12.7 mm, and saving the moved sender keeps 300 dpi.
            Assert.Equal({"12.7mm", "300"}, {senderLeft, CStr(Program.Settings.EnvelopePrintingDPI)})
        Finally
            putBack()
        End Try
    End Sub

    <Fact>
    Public Sub ChequeManagerMarksAChequeDeposited()
        p.NewCompany("Cheque Co")
        ' A cheque received from a customer, as a receipt by cheque records it.
        Program.Query("INSERT INTO vouchers (debit, credit, amount, date, v_type, vch_no, payment_mode, bank_name, card_number, port_code) " &
                      "VALUES ('Bank', 'Customer A', 800, @p0, 'Receipt', 'R-1', 'Cheque', 'City Bank', '000456', 'New'); SELECT 1", Today.ToString("yyyy-MM-dd"))
        ' The grid shows the cheque's status from port_code, here 'New', along with the party,
        ' bank and cheque number.
        p.InDialog(Of frmChequeManager)(Sub(f)
                                            Dim row = f.dgInwardChequeDetails.Rows.Cast(Of DataGridViewRow).Single()
                                            Assert.Equal({"New", "Customer A", "City Bank", "000456"}, {"in_currentStatus", "in_partyName", "in_bank_name", "in_chequeNumber"}.Select(Function(c) CStr(row.Cells(c).Value)))
                                            row.Cells("in_selectNewStatus").Value = "Deposited"
                                            f.cmdSaveCreateVoucher.PerformClick()
                                        End Sub)
        p.Run(Sub() main().ChequeManagerToolStripMenuItem.PerformClick())
        p.WaitForDialogs()
        ' The one message names the update and counts one success and no failure. Carriage returns
        ' are removed so the comparison uses line feeds only.
        Assert.Equal("WindowsApplication1: inward_cheque_status_update" & vbLf & "success__1" & vbLf & "failed___0", Assert.Single(p.TakeMessages()).Replace(vbCr, ""))
        ' The new status is written back into the voucher's port_code.
        Assert.Equal("Deposited", Program.Query("SELECT port_code FROM vouchers WHERE vch_no = 'R-1'"))
    End Sub

    ''' <summary>The next envelope a print document draws, on a white sheet at the layout's dots per inch; and whether more follow.</summary>
    Private Shared Function printedPage(document As PrintDocument) As Tuple(Of Bitmap, Boolean)
        ' The sheet is measured in dots from the saved layout. Setting the resolution to the
        ' layout's dpi makes drawing in inches or millimetres land on the same dots the layout
        ' uses.
        Dim page As New Bitmap(Program.Settings.EnvelopePrintingPaperWidth, Program.Settings.EnvelopePrintingPaperHeight)
        page.SetResolution(Program.Settings.EnvelopePrintingDPI, Program.Settings.EnvelopePrintingDPI)
        Using g = Graphics.FromImage(page)
            g.Clear(Color.White)
            ' Both the margin and page rectangles are the whole sheet, so the handler draws with
            ' no margin taken off.
            Dim args As New PrintPageEventArgs(g, New Rectangle(Point.Empty, page.Size), New Rectangle(Point.Empty, page.Size), document.DefaultPageSettings)
            ' OnPrintPage is protected, so it is called by reflection. It raises the document's
            ' PrintPage handlers, which draw the next envelope onto the bitmap and set
            ' HasMorePages.
            GetType(PrintDocument).GetMethod("OnPrintPage", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(document, {args})
            Return Tuple.Create(page, args.HasMorePages)
        End Using
    End Function
End Class
