''' <summary>The Company menu jobs: create, open, alter, duplicate and split.</summary>
<Collection("Program")>
Public Class CompanyJobTests
    Private ReadOnly p As Program

    Public Sub New(program As Program)
        p = program
    End Sub

    <Fact>
    Public Sub NewUserGetsTheTrialAndCreatesACompany()
        Assert.True(GlobalDefines.LicenseVerified)
        ' NewCompany returns the messages shown while the company was created. The callback fills
        ' the registration number on the create form before it is saved.
        Dim shown = p.NewCompany("Acme Traders", Sub(f) f.txtRegnNumber.Text = "27AAPFU0939F1ZV")
        Assert.Contains(shown, Function(m) m.Contains("Your Email Id is not verified."))
        ' The success message is matched only by its prefix and code, not by its full text.
        Assert.Contains(shown, Function(m) m.StartsWith("operation success: 1075"))
        Assert.DoesNotContain(shown, Function(m) m.Contains("failed"))
        ' The new company file is created on the desktop under the company name with the
        ' "_BookKeeper_Backup" suffix after ".db", and that same path is stored as the last opened
        ' company.
        Assert.Equal(Path.Combine(p.Desktop, "Acme Traders.db_BookKeeper_Backup"), frmNewMainMenu.fname)
        Assert.Equal(frmNewMainMenu.fname, Program.Settings.LastOpenedCompany)
        ' Columns come back in the order selected. Every value except the name and the
        ' registration number is one this test never sets, so it comes from NewCompany.
        Dim company = Program.Table("SELECT c_name, address1, phone, email_id, tax_regn FROM company").Rows(0)
        Assert.Equal({"Acme Traders", "1 Market Road", "5550100", "owner@acme.test", "27AAPFU0939F1ZV"}, company.ItemArray.Select(Function(v) CStr(v)).ToArray())
        ' The financial year must be filled even though this test never picks a date.
        Assert.NotEqual("", CStr(Program.Query("SELECT fin_yr FROM company")))
        ' The menu item's text is read inside p.Run, and the main window shows the open company's
        ' name there.
        Assert.Equal("Acme Traders", p.Run(Function() Program.Forms.frmNewMainMenu.BusinessToolStripMenuItem.Text))
    End Sub

    <Fact>
    Public Sub OpenLastCompanyAndAlterIt()
        p.NewCompany("Alter Co")
        Dim file = frmNewMainMenu.fname
        p.Run(Sub()
                  ' Clearing fname first means the assertion below can only pass if the Open Last
                  ' Company click puts the company's path back.
                  frmNewMainMenu.fname = ""
                  Program.Forms.frmNewMainMenu.OpenLastCompanyToolStripMenuItem.PerformClick()
              End Sub)
        Assert.Equal(file, frmNewMainMenu.fname)
        ' The alter form's handler is queued before processAlterCompany opens it. It checks that
        ' the address NewCompany saved is shown, edits it and saves.
        p.InDialog(Of frmCreateCompany)(Sub(f)
                                            Assert.Equal("1 Market Road", f.txtAddress1.Text)
                                            f.txtAddress1.Text = "9 Harbour Street"
                                            f.cmdSaveCreateCompany.PerformClick()
                                        End Sub)
        ' The Yes answer is set up before the save that asks for it.
        p.Answer("Yes")
        p.Run(Sub() Program.Forms.frmNewMainMenu.processAlterCompany())
        ' Drains what the alter job showed, so none of it is left for a later check.
        p.TakeMessages()
        Assert.Equal("9 Harbour Street", Program.Query("SELECT address1 FROM company"))
        ' Altering a company keeps the same file open.
        Assert.Equal(file, frmNewMainMenu.fname)
    End Sub

    <Fact>
    Public Sub DuplicateCompanyCopiesTheMasters()
        p.NewCompany("Source Co")
        Dim source = frmNewMainMenu.fname
        Dim copy = Path.Combine(p.Home, "Copy Co.db")
        ' The source's account count is taken before copying, so it can be compared with the copy
        ' afterwards.
        Dim accounts = Program.Query("SELECT COUNT(*) FROM account_detail")
        p.InDialog(Of frmCreateDuplicateCompany)(Sub(f)
                                                     f.txtDuplicateDB.Text = copy
                                                     f.cmdCreateDuplicate.PerformClick()
                                                 End Sub)
        p.Run(Sub() Program.Forms.frmNewMainMenu.CreateDuplicateToolStripMenuItem.PerformClick())
        p.WaitForDialogs()
        p.NoFailures()
        ' Program.Query reads whichever file fname names. Pointing it at the copy checks the
        ' copy's masters, and fname is pointed back at the source at the end.
        frmNewMainMenu.fname = copy
        Assert.Equal(accounts, Program.Query("SELECT COUNT(*) FROM account_detail"))
        Assert.Equal("Source Co", Program.Query("SELECT c_name FROM company"))
        frmNewMainMenu.fname = source
    End Sub

    <Fact>
    Public Sub DuplicateWithBalancesAsOnADayBeforeTheYearIsRefused()
        ' The year is made to start on 15 April of last year, so an as-on date five days earlier,
        ' 10 April, falls before it.
        Dim yearStart = New Date(Today.Year - 1, 4, 15)
        p.NewCompany("Mid Month Co", Sub(f) f.DateTimePicker1.Value = yearStart)
        Dim copy = Path.Combine(p.Home, "Mid Month Copy.db")
        p.InDialog(Of frmCreateDuplicateCompany)(Sub(f)
                                                     f.txtDuplicateDB.Text = copy
                                                     f.chkSetOpeningBalances.Checked = True
                                                     f.calAsOn.Value = yearStart.AddDays(-5)
                                                     f.cmdCreateDuplicate.PerformClick()
                                                     ' Cancel closes the dialog, because the refused
                                                     ' create leaves it open.
                                                     f.cmdCancel.PerformClick()
                                                 End Sub)
        p.Run(Sub() Program.Forms.frmNewMainMenu.CreateDuplicateToolStripMenuItem.PerformClick())
        p.WaitForDialogs()
        Dim shown = p.TakeMessages()
        ' The refusal shows 1083 and never reaches 1084, and no copy file may be written.
        Assert.Contains(shown, Function(m) m.Contains(": 1083"))
        Assert.DoesNotContain(shown, Function(m) m.Contains(": 1084"))
        Assert.False(File.Exists(copy))
    End Sub

    <Fact>
    Public Sub SplitCompanyMakesOneFilePerPeriod()
        p.NewCompany("Split Co")
        Dim file = frmNewMainMenu.fname
        ' fin_yr is read back as the year's start. Splitting six months into that year should
        ' leave one part before the split date and one after.
        Dim start = CDate(Program.Query("SELECT fin_yr FROM company"))
        p.InDialog(Of frmSplitCompany)(Sub(f)
                                           f.calSplitFrom.Value = start.AddMonths(6)
                                           f.cmdSplitCompany.PerformClick()
                                       End Sub)
        p.Answer("Yes")
        p.Run(Sub() Program.Forms.frmNewMainMenu.SplitCompanyDataToolStripMenuItem.PerformClick())
        p.WaitForDialogs()
        p.NoFailures()
        ' Each period is written next to the source file, named after the company with "_from_" in
        ' the name, so two files are expected.
        Dim parts = Directory.GetFiles(Path.GetDirectoryName(file), "Split Co_from_*")
        Assert.Equal(2, parts.Length)
    End Sub

    <Fact>
    Public Sub VerifyAccountsRemovesNamelessAccounts()
        p.NewCompany("Verify Co")
        ' An account with an empty name is inserted straight into the table. The trailing SELECT 1
        ' gives Query a value to return.
        Program.Query("INSERT INTO account_detail (aname, a_type) VALUES ('', 'Sundry Debtors'); SELECT 1")
        p.Run(Sub() Program.Forms.frmNewMainMenu.VerifyAccountsToolStripMenuItem.PerformClick())
        ' Assert.Single also proves the success message is the only one shown.
        Assert.StartsWith("operation success: 1293", Assert.Single(p.TakeMessages()))
        Assert.Equal(0L, Program.Query("SELECT COUNT(*) FROM account_detail WHERE aname = ''"))
        ' Customer A, an account the new company already has, must survive the verify.
        Assert.Equal(1L, Program.Query("SELECT COUNT(*) FROM account_detail WHERE aname = 'Customer A'"))
    End Sub
End Class
