Imports NPOI.SS.UserModel

''' <summary>Import and export jobs of the Tools menu and the reports, read back from the files they write.</summary>
<Collection("Program")>
Public Class ImportExportJobTests
    ''' <summary>
    ''' The one Program shared by every test class of the "Program" collection, so these tests see
    ''' its state and xUnit never runs them in parallel with each other.
    ''' </summary>
    Private ReadOnly p As Program

    Public Sub New(program As Program)
        p = program
    End Sub

    <Fact>
    Public Sub ExportLedgersToTally()
        ' Each test first makes a company under its own name, and every check below reads that
        ' company's data.
        p.NewCompany("Tally Co")
        Dim file = Path.Combine(p.Desktop, "ledgers.xml")
        ' File.Delete does nothing when the file is absent; deleting first means the load below
        ' can only pass on a file written by this run.
        IO.File.Delete(file)
        ' The export form's steps are set out before the menu click that opens it: export the
        ' ledgers, then close the form so the run can finish.
        p.InDialog(Of frmSyncWithTallyExport)(Sub(f)
                                                  f.cmdExportLedgers.PerformClick()
                                                  f.Close()
                                              End Sub)
        p.Run(Sub() Program.Forms.frmNewMainMenu.SyncWithTallyExportToolStripMenuItem.PerformClick())
        p.NoFailures()
        ' Tally writes "&#4;" for "not applicable", which plain XML does not allow.
        Dim ledgers = XDocument.Load(Xml.XmlReader.Create(file, New Xml.XmlReaderSettings With {.CheckCharacters = False}))
        ' Trim lets a padded name still match; each LEDGER must carry a NAME attribute, because
        ' CStr of a missing attribute gives Nothing and Trim then fails.
        Dim names = ledgers.Descendants("LEDGER").Select(Function(l) CStr(l.Attribute("NAME")).Trim()).ToList()
        ' Nothing in this test creates these two ledgers, so they come from the company that
        ' NewCompany made.
        Assert.Contains("Customer A", names)
        Assert.Contains("Rent paid", names)
    End Sub

    <Fact>
    Public Sub ImportItemsAndSalesFromFilledTemplates()
        p.NewCompany("Import Co")
        ' Values fill the template's cells by position. The selling price of 40 is the fifth value
        ' and the ninth value is 45, so the check below also shows which column the price is read
        ' from.
        import(Function(m) m.ImportInventoryFromExcelToolStripMenuItem, "Inventory Item", {"Ink", "", "Blue ink", "25", "40", "INK-1", "", "", "45"})
        Assert.Equal(40.0, CDbl(Program.Query("SELECT defaultsellingprice FROM item_measure WHERE item = 'Ink'")))
        ' Date in year-month-day form, then number, debit, credit, item, 3 units at a rate of 40,
        ' and a narration; 3 × 40 gives the 120 checked below.
        import(Function(m) m.ImportTransactionsFromExcelToolStripMenuItem, "Sales", {Date.Today.ToString("yyyy-MM-dd"), "INV-7", "Customer A", "Sales", "Ink", "3", "40", "imported"})
        ' Rows(0) is enough because the company is new and this import is its only sale.
        Dim voucher = Program.Table("SELECT v_id, debit, credit, amount, vch_no FROM vouchers WHERE v_type = 'Sales'").Rows(0)
        ' The amount goes through CDbl and then CStr, so a stored 120.00 compares as "120".
        Assert.Equal({"Customer A", "Sales", "120", "INV-7"}, {voucher("debit"), voucher("credit"), CStr(CDbl(voucher("amount"))), voucher("vch_no")})
        ' The sales line and the bill are both looked up by the voucher's id, so all three are
        ' shown to belong to the one voucher.
        Assert.Equal(3.0, CDbl(Program.Query("SELECT units FROM sales WHERE v_id = @p0 AND item = 'Ink'", voucher("v_id"))))
        Assert.Equal(120.0, CDbl(Program.Query("SELECT amount FROM bill WHERE v_id = @p0", voucher("v_id"))))
    End Sub

    <Fact>
    Public Sub ImportReadsDatesInTheDateFormatOfTheCompanysCountry()
        ' putBack undoes the settings change that the Norway company brings; it runs in Finally so
        ' a failed assert cannot leave later tests of the shared Program on that country.
        Dim putBack = Program.KeptSettings()
        Try
            p.NewCompany("Oslo Co", Sub(f) f.cmbCountryList.Text = "Norway")
            ' Norway writes a date as day.month.year.
            Dim day = If(Today.Month = 1, Today.AddMonths(-1), Today)
            ' InvariantCulture keeps the digits and calendar of the written date from following
            ' the test machine's culture, so only the day.month.year order is under test.
            import(Function(m) m.ImportTransactionsFromExcelToolStripMenuItem, "Receipt From Customer", {day.ToString("dd.MM.yyyy", Globalization.CultureInfo.InvariantCulture), "RC-1", "Cash", "Customer A", "500", "imported"})
            ' Written as day.month.year but stored as year-month-day: this shows the import parsed
            ' the day and month in the country's order.
            Assert.Equal(day.ToString("yyyy-MM-dd"), Program.Query("SELECT date FROM vouchers WHERE vch_no = 'RC-1'"))
        Finally
            ' Settings are restored before the reload, so loadMySettings reads the restored
            ' values, not Norway's.
            putBack()
            p.Run(Sub() Program.Forms.frmNewMainMenu.loadMySettings(False, False))
        End Try
    End Sub

    <Fact>
    Public Sub ImportSuppliersPastedFromTheTemplate()
        p.NewCompany("Suppliers Co")
        ' fill opens this path right after the download click, so the name must be where the
        ' download puts the template.
        Dim file = Path.Combine(p.Desktop, "import_accounts.xlsx")
        p.InDialog(Of frmImportCustomerSupplier)(Sub(f)
                                                     f.cmdDownloadExcel.PerformClick()
                                                     ' Nine values, the same width that copy reads back:
                                                     ' name, opening balance, address, an empty cell,
                                                     ' credit period 30, phone, and three empty cells.
                                                     fill(file, {"Nila Traders", "1500", "4 Mill Lane", "", "30", "5550133", "", "", ""})
                                                     ' copy reads back the rows under the heading, so the
                                                     ' pasted text is exactly what fill just wrote.
                                                     Clipboard.SetText(copy(file)) ' the rows copied in Excel
                                                     ' Supplier is the choice that yields the "Sundry
                                                     ' Creditors" type checked at the end; it is set
                                                     ' before the paste and the save.
                                                     f.cmbAccountType.SelectedItem = "Supplier"
                                                     ' Paste comes before Save so there are rows to save;
                                                     ' quitting then closes the form and ends the run.
                                                     f.PasteToolStripButton.PerformClick()
                                                     f.SaveToolStripButton.PerformClick()
                                                     f.quitToolbarButton.PerformClick()
                                                 End Sub)
        ' Answer is given before the run, for the question asked after the template download.
        p.Answer("No") ' to opening the sheet in Excel
        p.Run(Sub() Program.Forms.frmNewMainMenu.ImportCustomerSupplierFromExcelToolStripMenuItem.PerformClick())
        p.WaitForDialogs()
        p.NoFailures()
        Dim account = Program.Table("SELECT a_type, op_bal, address, credit_period, phone FROM account_detail WHERE aname = 'Nila Traders'").Rows(0)
        ' The SELECT lists its columns in the order of the expected array; the pasted row's empty
        ' cells are not checked.
        Assert.Equal({"Sundry Creditors", "1500", "4 Mill Lane", "30", "5550133"}, account.ItemArray.Select(Function(v) CStr(v)).ToArray())
    End Sub

    ''' <summary>The sales of the Day Book's internal report for the bookkeeper, exported to Excel; returns its sheet.</summary>
    Private Function salesDayBookSheet() As ISheet
        ' The report's file name has a changing part, so all earlier exports are removed and the
        ' Assert.Single below can only find this run's file.
        For Each old In Directory.GetFiles(p.Desktop, "SalesReportFrom_*.xlsx")
            IO.File.Delete(old)
        Next
        p.InDialog(Of frmDayBook)(Sub(f)
                                      f.InternalReportForBookkeeperOnlyToolStripMenuItem.PerformClick()
                                      f.Close()
                                  End Sub)
        p.Answer("No") ' to opening it in Excel
        ' Both clicks go through one Run; the Day Book steps set out above handle the form they
        ' bring up.
        p.Run(Sub()
                  Dim main = Program.Forms.frmNewMainMenu
                  main.DayBookToolStripMenuItem.PerformClick()
                  main.cmdDisplayReport.PerformClick()
              End Sub)
        p.NoFailures()
        ' Assert.Single returns the one path found and fails on zero files or on more than one.
        Using s = IO.File.OpenRead(Assert.Single(Directory.GetFiles(p.Desktop, "SalesReportFrom_*.xlsx")))
            Return WorkbookFactory.Create(s).GetSheet("Sheet1")
        End Using
    End Function

    <Fact>
    Public Sub DayBookSalesToExcel()
        p.NewCompany("Day Book Co")
        ' The first form saves a sale of 640; the second handler cancels the voucher form that
        ' comes next, so exactly one voucher is saved.
        p.InDialog(Of frmCreateVoucher)(Sub(f)
                                            f.cmbSearchByDebit1.Text = "Customer A"
                                            f.cmbSearchToCredit1.Text = "Sales"
                                            f.txtAmount.Text = "640"
                                            f.txtNarration.Text = "counter sale"
                                            f.cmdSaveCreateVoucher.PerformClick()
                                        End Sub)
        p.InDialog(Of frmCreateVoucher)(Sub(f) f.cmdCancel.PerformClick())
        p.Run(Sub() Program.Forms.frmTransactionTypeMenu.recordGoodsInvoice_Invoice(Nothing, Nothing))
        p.WaitForDialogs()
        ' The voucher number is read back instead of fixed, because the program assigns it.
        Dim vchNo = CStr(Program.Query("SELECT vch_no FROM vouchers WHERE v_type = 'Sales'"))
        ' Row 0 holds the headings, so row 1 is the first voucher.
        Dim row = salesDayBookSheet().GetRow(1)
        Dim text = Function(c As Integer) row.GetCell(c).ToString()
        ' Columns checked: 1 voucher number, 2 type, 4 party, 5 blank once trimmed, 17 the sales
        ' ledger heading, 79 the narration.
        Assert.Equal({vchNo, "Sales", "Customer A", "", "SALES & SERVICE-CENTRAL", "counter sale"}, {text(1), text(2), text(4), text(5).Trim(), text(17), text(79)})
        Assert.Equal(640.0, row.GetCell(18).NumericCellValue)
        ' Column 0 must hold a real date-formatted cell, not date text, before its value is
        ' compared with today.
        Assert.True(DateUtil.IsCellDateFormatted(row.GetCell(0)))
        Assert.Equal(Date.Today, CDate(row.GetCell(0).DateCellValue))
    End Sub

    <Fact>
    Public Sub DayBookSalesToExcelKeepsTheVouchersAfterOneWithTwoSalesLines()
        p.NewCompany("Day Book Lines Co")
        ' A VoucherJobTests on the same Program lends its helpers; it works on the company made
        ' just above.
        Dim vouchers As New VoucherJobTests(p)
        ' Called before the tax account and the invoices, which follow in that order.
        vouchers.itemAndTax()
        p.InDialog(Of frmCreateTaxAccount)(Sub(f)
                                               f.txtSchemeName.Text = "Sales Tax 5%"
                                               f.txtPercentage.Text = "5"
                                               f.cmdSaveTaxAccount.PerformClick()
                                           End Sub)
        p.Run(Sub() Program.Forms.frmDGAllAccountsNew.CreateNewTaxAccountToolStripMenuItem.PerformClick())
        p.NoFailures()
        ' A Pen at 100 with Sales Tax 5%: the sales line and the tax line both go under the sales ledger column.
        vouchers.enter(Sub(m) m.recordGoodsInvoice_Invoice(Nothing, Nothing), "Customer A", "Sales", Nothing,
                       Sub(f)
                           f.optCommonDiscount.Checked = True
                           f.cmbInventoryItem1.Text = "Pen"
                           f.cmdAddInventoryItem.PerformClick()
                           f.chkTax.Checked = True
                           f.cmbSelectTaxAccount.Text = "Sales Tax 5%"
                       End Sub)
        ' A second invoice with amount 640 and no extra steps; the sheet must still show it in its
        ' own row after the two-line voucher.
        vouchers.enter(Sub(m) m.recordGoodsInvoice_Invoice(Nothing, Nothing), "Customer B", "Sales", "640")
        Dim sheet = salesDayBookSheet()
        Dim text = Function(r As Integer, c As Integer) sheet.GetRow(r).GetCell(c).ToString()
        Assert.Equal({"Customer A", "SALES & SERVICE-CENTRAL"}, {text(1, 4), text(1, 17)})
        ' Pen 100 plus tax of 5% of 100 = 105, kept on one row though it came from two lines.
        Assert.Equal(105.0, sheet.GetRow(1).GetCell(18).NumericCellValue)
        Assert.Equal({"Customer B", "SALES & SERVICE-CENTRAL"}, {text(2, 4), text(2, 17)})
        ' Row 2 holds the second voucher; with a row lost or shifted, this party and amount would
        ' not be found here.
        Assert.Equal(640.0, sheet.GetRow(2).GetCell(18).NumericCellValue)
    End Sub

    ''' <summary>
    ''' On the import screen that the menu item opens: downloads the sheet of that kind, fills it in as a user does
    ''' in Excel, picks it in the file dialog and starts the import.
    ''' </summary>
    Private Sub import(menu As Func(Of frmNewMainMenu, ToolStripMenuItem), kind As String, ParamArray rows As String()())
        ' Spaces in the kind become underscores: "Inventory Item" gives import_Inventory_Item.xlsx
        ' and "Sales" gives import_Sales.xlsx.
        Dim file = Path.Combine(p.Desktop, "import_" & kind.Replace(" ", "_") & ".xlsx")
        p.InDialog(Of frmImportTransactions)(Sub(f)
                                                 ' The kind is chosen before the download, so the
                                                 ' template saved matches it and the import reads the
                                                 ' rows as that kind.
                                                 f.cmbVoucherType.SelectedItem = kind
                                                 ' A Label has no PerformClick, so the click goes
                                                 ' through Program.Click.
                                                 Program.Click(f.lblDownloadExcel)
                                                 fill(file, rows)
                                                 ' The file is chosen before Browse is clicked, so
                                                 ' the file dialog that Browse opens returns this
                                                 ' path.
                                                 Program.ChooseFile(file)
                                                 f.cmdBrowse.PerformClick()
                                                 f.cmdStartImport.PerformClick()
                                                 f.quitToolbarButton.PerformClick()
                                             End Sub)
        ' The selector is applied inside Run, so the main window is read on the program's side.
        p.Run(Sub() menu(Program.Forms.frmNewMainMenu).PerformClick())
        p.WaitForDialogs()
        p.NoFailures()
    End Sub

    ''' <summary>Types the rows below the heading row of the downloaded sheet and saves it.</summary>
    Private Shared Sub fill(file As String, ParamArray rows As String()())
        ' The whole workbook is read and its stream closed before File.Create reopens the same
        ' path; with the read handle still open the write would fail.
        Dim book As IWorkbook
        Using s = IO.File.OpenRead(file)
            book = WorkbookFactory.Create(s)
        End Using
        Dim sheet = book.GetSheet("Sheet1")
        For Each values In rows
            ' LastRowNum + 1 puts each row under the last one: with the heading only, LastRowNum
            ' is 0 and the first row goes to row 1.
            Dim row = sheet.CreateRow(sheet.LastRowNum + 1)
            For c = 0 To values.Length - 1
                ' Every value is written as a text cell, numbers included, as the strings were
                ' passed.
                row.CreateCell(c).SetCellValue(values(c))
            Next
        Next
        ' File.Create truncates the file, so the saved workbook replaces the template rather than
        ' being added to it.
        Using s = IO.File.Create(file)
            book.Write(s)
        End Using
    End Sub

    ''' <summary>The rows below the heading row as Excel copies them: cells split by tabs, each row ending in a line break.</summary>
    Private Shared Function copy(file As String) As String
        Using s = IO.File.OpenRead(file)
            Dim sheet = WorkbookFactory.Create(s).GetSheet("Sheet1")
            ' Rows 1 to LastRowNum, nine cells each, a missing cell giving "": a row {"A","1",""}
            ' plus six missing cells gives "A", a tab, "1", then seven tabs and a CRLF.
            Return String.Concat(Enumerable.Range(1, sheet.LastRowNum).Select(Function(r) String.Join(vbTab, Enumerable.Range(0, 9).Select(Function(c) If(sheet.GetRow(r).GetCell(c)?.ToString(), ""))) & vbCrLf))
        End Using
    End Function
End Class
