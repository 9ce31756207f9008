Imports System.Reflection
Imports System.Text.RegularExpressions

''' <summary>
''' Tools, company and help jobs that bring data in from other programs and places: Tally and Busy
''' masters, pasted item lists, the users' record files, a company in the Dropbox folder, add-on reports.
''' </summary>
<Collection("Program")>
Public Class ToolJobTests
    Private ReadOnly p As Program

    Public Sub New(program As Program)
        p = program
    End Sub

    ''' <summary>
    ''' Tally's masters export holding these messages, picked on the Tally import screen and imported; returns the
    ''' screen's log.
    ''' </summary>
    Private Function importFromTally(messages As String) As String
        ' The file sits on the test desktop and is overwritten on each call, so each import reads
        ' only the messages passed in.
        Dim file = Path.Combine(p.Desktop, "Master.xml")
        ' The messages are wrapped in the ENVELOPE/BODY/IMPORTDATA/REQUESTDATA nesting of a Tally
        ' export.
        IO.File.WriteAllText(file, "<ENVELOPE><BODY><IMPORTDATA><REQUESTDATA>" & messages & "</REQUESTDATA></IMPORTDATA></BODY></ENVELOPE>")
        Dim log = ""
        p.InDialog(Of frmSyncWithTallyImport)(Sub(f)
                                                  ' The path is queued for the next file picker, so
                                                  ' Browse takes this file without a user choosing it.
                                                  Program.ChooseFile(file)
                                                  f.cmdBrowse.PerformClick()
                                                  f.cmdStartImport.PerformClick()
                                                  ' The log is read before Quit closes the screen.
                                                  log = f.txtLog.Text
                                                  f.quitToolbarButton.PerformClick()
                                              End Sub)
        p.Run(Sub() Program.Forms.frmNewMainMenu.SyncWithTallyToolStripMenuItem.PerformClick())
        p.WaitForDialogs()
        p.NoFailures()
        Return log
    End Function

    <Fact>
    Public Sub ImportMastersFromTallyXml()
        p.NewCompany("Tally Masters Co")
        Dim log = importFromTally(
            "<TALLYMESSAGE><UNIT NAME=""Box""><NAME>Box</NAME><ORIGINALNAME>Boxes</ORIGINALNAME><GSTREPUOM>BOX-BOX</GSTREPUOM></UNIT></TALLYMESSAGE>" &
            "<TALLYMESSAGE><STOCKITEM NAME=""Chalk""><BASEUNITS>Box</BASEUNITS><OPENINGBALANCE>12 Box</OPENINGBALANCE><OPENINGRATE>30.00/Box</OPENINGRATE><DESCRIPTION>White chalk</DESCRIPTION></STOCKITEM></TALLYMESSAGE>" &
            "<TALLYMESSAGE><GROUP NAME=""North Debtors""><PARENT>Sundry Debtors</PARENT></GROUP></TALLYMESSAGE>" &
            "<TALLYMESSAGE><LEDGER NAME=""Ravi Stores""><PARENT>North Debtors</PARENT><ADDRESS.LIST><ADDRESS>5 Hill Road</ADDRESS></ADDRESS.LIST><LEDGERPHONE>5550177</LEDGERPHONE><OPENINGBALANCE>-750</OPENINGBALANCE></LEDGER></TALLYMESSAGE>")
        ' The log is compared whole, so any extra line fails the test.
        Assert.Equal("IMPORT COMPLETE." & vbNewLine & "KINDLY VERIFY YOUR DATA.", log)
        ' The unit is stored under its ORIGINALNAME in lower case ("boxes") with NAME as its
        ' lower-cased symbol, and GSTREPUOM becomes the uqc.
        Assert.Equal({"box", "BOX-BOX"}, Program.Table("SELECT symbol, uqc FROM units_measure WHERE units_name = 'boxes'").Rows(0).ItemArray.Select(Function(v) CStr(v)))
        ' The item's base unit "Box" resolves to the unit stored as "boxes", and the description
        ' is carried over.
        Assert.Equal({"boxes", "White chalk"}, Program.Table("SELECT units_name, item_desc FROM item_measure WHERE item = 'Chalk'").Rows(0).ItemArray.Select(Function(v) CStr(v)))
        ' "12 Box" and "30.00/Box" become 12 units at 30 each in a purchases row with v_id -1, the
        ' row the opening stock is read from.
        Assert.Equal({12.0, 30.0}, Program.Table("SELECT units, cost_per_unit FROM purchases WHERE item = 'Chalk' AND v_id = -1").Rows(0).ItemArray.Select(Function(v) CDbl(v)))
        Dim ledger = Program.Table("SELECT a_type, address, phone, op_bal FROM account_detail WHERE aname = 'Ravi Stores'").Rows(0)
        ' The ledger's parent North Debtors is a group under Sundry Debtors, and the account is
        ' typed by that top group; Tally's opening of -750 is stored as 750.
        Assert.Equal({"Sundry Debtors", "5 Hill Road", "5550177", "750"}, ledger.ItemArray.Select(Function(v) CStr(v)))
    End Sub

    <Fact>
    Public Sub TallyItemWithAnEmptyRateDetailsListKeepsTheRecordsAfterIt()
        p.NewCompany("Tally Rates Co")
        Dim log = importFromTally(
            "<TALLYMESSAGE><UNIT NAME=""Box""><NAME>Box</NAME><ORIGINALNAME>Boxes</ORIGINALNAME><GSTREPUOM>BOX-BOX</GSTREPUOM></UNIT></TALLYMESSAGE>" &
            "<TALLYMESSAGE><STOCKITEM NAME=""Chalk""><BASEUNITS>Box</BASEUNITS><GSTDETAILS.LIST><HSNCODE>9609</HSNCODE><TAXABILITY>Taxable</TAXABILITY>" &
            "<STATEWISEDETAILS.LIST><STATENAME>Any</STATENAME><RATEDETAILS.LIST></RATEDETAILS.LIST>" &
            "<RATEDETAILS.LIST><GSTRATEDUTYHEAD>Integrated Tax</GSTRATEDUTYHEAD><GSTRATE>12</GSTRATE></RATEDETAILS.LIST></STATEWISEDETAILS.LIST></GSTDETAILS.LIST></STOCKITEM></TALLYMESSAGE>" &
            "<TALLYMESSAGE><LEDGER NAME=""Ravi Stores""><PARENT>Sundry Debtors</PARENT><OPENINGBALANCE>-750</OPENINGBALANCE></LEDGER></TALLYMESSAGE>")
        Assert.Equal("IMPORT COMPLETE." & vbNewLine & "KINDLY VERIFY YOUR DATA.", log)
        ' The HSN code lands in sku, and the integrated rate of 12 names the tax scheme GST@12%,
        ' although an empty rate list came before it.
        Assert.Equal({"9609", "GST@12%"}, Program.Table("SELECT sku, scheme_name FROM item_measure WHERE item = 'Chalk'").Rows(0).ItemArray.Select(Function(v) CStr(v)))
        ' The ledger that follows the item is still imported.
        Assert.Equal("Sundry Debtors", Program.Query("SELECT a_type FROM account_detail WHERE aname = 'Ravi Stores'"))
    End Sub

    <Fact>
    Public Sub ImportMastersFromBusy()
        p.NewCompany("Busy Masters Co")
        ' The Busy masters file holds one unit, a group Rice nested under Grains, an item with
        ' opening stock and tax rates, and a creditor account.
        Dim file = Path.Combine(p.Desktop, "Masters.DAT")
        IO.File.WriteAllText(file,
            "<BusyData>" &
            "<Units><Unit><Name>Bag</Name><PrintName>bg</PrintName><UQC>BAG-BAGS</UQC></Unit></Units>" &
            "<ItemGroups><ItemGroup><Name>Grains</Name><ParentGroupName /></ItemGroup>" &
            "<ItemGroup><Name>Rice</Name><ParentGroupName>Grains</ParentGroupName><tmpParentGrpCode>1</tmpParentGrpCode></ItemGroup></ItemGroups>" &
            "<Items><Item><Name>Basmati</Name><ParentGroup>Rice</ParentGroup><MainUnit>Bag</MainUnit><OPStockInMainUnit>4</OPStockInMainUnit><OPAmount>2000</OPAmount>" &
            "<SalePrice>650</SalePrice><PurchasePrice>500</PurchasePrice><TaxRateLocal>2.5</TaxRateLocal><TaxRateLocal1>2.5</TaxRateLocal1><TaxRateCentral>5</TaxRateCentral></Item></Items>" &
            "<Accounts><Account><Name>Mehta Traders</Name><ParentGroup>Sundry Creditors</ParentGroup><OPBal>1200</OPBal>" &
            "<Address><Address1>9 Grain Market</Address1><Mobile>5550188</Mobile></Address><CreditDaysForPurc>15</CreditDaysForPurc></Account></Accounts>" &
            "</BusyData>")
        p.InDialog(Of frmSyncWithBusyImport)(Sub(f)
                                                 Program.ChooseFile(file)
                                                 f.cmdBrowse.PerformClick()
                                                 f.cmdStartImport.PerformClick()
                                                 f.quitToolbarButton.PerformClick()
                                             End Sub)
        p.Run(Sub() Program.Forms.frmNewMainMenu.ImportMastersFromBusyToolStripMenuItem.PerformClick())
        p.WaitForDialogs()
        ' The given SQL puts a new tax group into tax_group with two values for its three columns: those
        ' inserts fail (only the log tells), the rest of the import goes on.
        p.NoFailures()
        ' The unit name is stored in lower case ("bag") with PrintName as its symbol and UQC as
        ' its uqc.
        Assert.Equal({"bg", "BAG-BAGS"}, Program.Table("SELECT symbol, uqc FROM units_measure WHERE units_name = 'bag'").Rows(0).ItemArray.Select(Function(v) CStr(v)))
        Dim item = Program.Table("SELECT i.units_name, s.subcategory_name, c.category_name, i.defaultsellingprice, i.defaultpurchaseprice FROM item_measure i " &
                                 "JOIN item_subcategory s ON s.subcategory_id = i.item_subcategory_id JOIN item_category c ON c.category_id = s.category_id WHERE i.item = 'Basmati'").Rows(0)
        ' The item group Rice and its parent Grains become the item's subcategory and category,
        ' and SalePrice and PurchasePrice become the default prices.
        Assert.Equal({"bag", "Rice", "Grains", "650", "500"}, item.ItemArray.Select(Function(v) CStr(v)))
        ' OPStockInMainUnit becomes the opening stock row, the purchases row with v_id -1.
        Assert.Equal(4.0, CDbl(Program.Query("SELECT units FROM purchases WHERE item = 'Basmati' AND v_id = -1")))
        Assert.Equal(2, CInt(Program.Query("SELECT COUNT(*) FROM tax WHERE scheme_name IN ('CGST@2.5%', 'SGST@2.5%')")))
        Dim account = Program.Table("SELECT a_type, address, phone, op_bal, credit_period FROM account_detail WHERE aname = 'Mehta Traders'").Rows(0)
        ' CreditDaysForPurc is stored as the account's credit_period.
        Assert.Equal({"Sundry Creditors", "9 Grain Market", "5550188", "1200", "15"}, account.ItemArray.Select(Function(v) CStr(v)))
    End Sub

    <Fact>
    Public Sub PastedItemsThenPriceListAndSkus()
        p.NewCompany("Paste Items Co")
        ' Going by the asserts, the columns are name, unit, opening units, rate, description,
        ' purchase price, selling price, SKU and barcode, with a carriage return ending the row;
        ' the empty mode keeps the screen in plain item import.
        paste(Sub(f) Return, "Stapler" & vbTab & "Pcs" & vbTab & "5" & vbTab & "80" & vbTab & "Desk stapler" & vbTab & "80" & vbTab & "120" & vbTab & "ST-1" & vbTab & "8901" & vbTab & "Office" & vbTab & "Desk" & vbCr)
        Dim item = Program.Table("SELECT units_name, item_desc, defaultsellingprice, defaultpurchaseprice, sku, barcode FROM item_measure WHERE item = 'Stapler'").Rows(0)
        Assert.Equal({"pcs", "Desk stapler", "120", "80", "ST-1", "8901"}, item.ItemArray.Select(Function(v) CStr(v)))
        Assert.Equal({5.0, 80.0}, Program.Table("SELECT units, cost_per_unit FROM purchases WHERE item = 'Stapler' AND v_id = -1").Rows(0).ItemArray.Select(Function(v) CDbl(v)))
        ' Price-list mode takes name and selling price, and SKU mode takes name and SKU; both
        ' update the existing item instead of adding one.
        paste(Sub(f) f.displayPriceListForm = True, "Stapler" & vbTab & "135" & vbCr)
        paste(Sub(f) f.displaySKUForm = True, "Stapler" & vbTab & "ST-2" & vbCr)
        Assert.Equal({"135", "ST-2"}, Program.Table("SELECT defaultsellingprice, sku FROM item_measure WHERE item = 'Stapler'").Rows(0).ItemArray.Select(Function(v) CStr(v)))
    End Sub

    ''' <summary>The rows as copied in Excel, pasted into the paste-import screen of that mode and saved.</summary>
    Private Sub paste(mode As Action(Of frmImportExcel), rows As String)
        p.InDialog(Of frmImportExcel)(Sub(f)
                                          ' The clipboard is filled inside the handler, on the
                                          ' thread that shows the screen, just before Paste reads
                                          ' it.
                                          Clipboard.SetText(rows)
                                          f.PasteToolStripButton.PerformClick()
                                          f.SaveToolStripButton.PerformClick()
                                          f.quitToolbarButton.PerformClick()
                                      End Sub)
        p.Run(Sub()
                  Dim screen = Program.Forms.frmImportExcel
                  ' The mode flags are set on the form before ShowDialog, so the screen opens
                  ' already in that mode.
                  mode(screen)
                  screen.ShowDialog(Program.Forms.frmNewMainMenu)
              End Sub)
        p.WaitForDialogs()
        p.NoFailures()
    End Sub

    <Fact>
    Public Sub BarcodesMadeInOneSaveDifferFromEachOther()
        p.NewCompany("Bead Barcodes Co")
        paste(Sub(f) Return, String.Concat(Enumerable.Range(1, 11).Select(Function(n) "Bead " & n & vbTab & "Pcs" & vbCr)))
        ' Items 1 and 11 checked; from this seed the medium barcodes draw the prefixes 61 and 6, both making 611.
        p.InDialog(Of frmBarcodeGenerator)(Sub(f)
                                               ' The names are matched exactly, so "Bead 1" does
                                               ' not also pick "Bead 11".
                                               For Each row In f.dgInventoryItems.Rows.Cast(Of DataGridViewRow).Where(Function(r) {"Bead 1", "Bead 11"}.Contains(CStr(r.Cells("itemName").Value)))
                                                   row.Cells("checkbox").Value = True
                                               Next
                                               ' Calling Rnd with a negative argument right before
                                               ' Randomize with a number fixes VB's random
                                               ' sequence, so the barcodes drawn are the same on
                                               ' every run.
                                               Rnd(-1)
                                               Randomize(2090)
                                               f.SaveToolStripButton.PerformClick()
                                               f.CloseToolStripMenuItem.PerformClick()
                                           End Sub)
        ' "Yes" is queued as the answer to the confirmation that the save brings up.
        p.Answer("Yes") ' to give the checked items barcodes
        p.Run(Sub() Program.Forms.frmNewMainMenu.ItemBarcodePrintingBetaToolStripMenuItem.PerformClick())
        p.WaitForDialogs()
        p.NoFailures()
        ' Two distinct non-empty barcodes means both checked items received one and no two are the
        ' same.
        Assert.Equal(2, CInt(Program.Query("SELECT COUNT(DISTINCT barcode) FROM item_measure WHERE item IN ('Bead 1', 'Bead 11') AND barcode <> ''")))
    End Sub

    <Fact>
    Public Sub UsersRecordFilesImportedNowAndEveryFiveMinutes()
        p.NewCompany("Shared Records Co")
        ' Users' record files are read from a folder named after the company file without its
        ' extension, with one subfolder per user.
        Dim userFolder = Path.Combine(Path.GetDirectoryName(frmNewMainMenu.fname), Path.GetFileNameWithoutExtension(frmNewMainMenu.fname), "ravi")
        Directory.CreateDirectory(userFolder)
        Dim first = Path.Combine(userFolder, "UOM_1.json")
        IO.File.WriteAllText(first, "{""units_name"":""dozen"",""symbol"":""dz"",""isSimpleUnit"":0}")
        p.Run(Sub() Program.Forms.frmNewMainMenu.ImportRefreshToolStripMenuItem.PerformClick())
        ' Exactly one message is shown, and "1 / 1" means the one waiting file was imported.
        Assert.EndsWith("1 / 1", Assert.Single(p.TakeMessages()))
        Assert.Equal("dz", Program.Query("SELECT symbol FROM units_measure WHERE units_name = 'dozen'"))
        ' An imported file is removed, so it is not imported a second time.
        Assert.False(IO.File.Exists(first))

        Dim second = Path.Combine(userFolder, "UOM_2.json")
        IO.File.WriteAllText(second, "{""units_name"":""ream"",""symbol"":""rm"",""isSimpleUnit"":0}")
        Dim interval = 0
        p.InDialog(Of frmAutoImportVouchers)(Sub(f)
                                                 ' The interval is read only while the timer is
                                                 ' enabled, so the 300000 ms (five minutes) assert
                                                 ' also proves the timer is running.
                                                 interval = If(f.AutoImportVoucherTimer.Enabled, f.AutoImportVoucherTimer.Interval, 0)
                                                 ' Five minutes on: the timer ticks.
                                                 GetType(Windows.Forms.Timer).GetMethod("OnTick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.AutoImportVoucherTimer, {EventArgs.Empty})
                                                 f.btnStopAutoImport.PerformClick()
                                             End Sub)
        p.Run(Sub() Program.Forms.frmNewMainMenu.toolstripOptionForAutoImport.PerformClick())
        p.WaitForDialogs()
        ' An import started by the timer shows no message, unlike the manual refresh.
        Assert.Empty(p.TakeMessages())
        Assert.Equal(300000, interval)
        Assert.Equal("rm", Program.Query("SELECT symbol FROM units_measure WHERE units_name = 'ream'"))
        Assert.False(IO.File.Exists(second))
    End Sub

    <Fact>
    Public Sub UsersPurchaseTaxRecordKeepsItsCategoryAndInputCredit()
        p.NewCompany("Shared Tax Co")
        Dim userFolder = Path.Combine(Path.GetDirectoryName(frmNewMainMenu.fname), Path.GetFileNameWithoutExtension(frmNewMainMenu.fname), "ravi")
        Directory.CreateDirectory(userFolder)
        Dim record = Path.Combine(userFolder, "TaxAccount_1.json")
        ' The record's date_created is the earliest account creation date in the company, or empty
        ' if there is none.
        IO.File.WriteAllText(record, "{""unique_server_id"":"""",""scheme_name"":""Input VAT 5%"",""input_credit"":""no"",""tax_category"":""purchase"",""percentage"":5,""date_created"":""" &
                             CStr(Program.Query("SELECT IFNULL(MIN(date_created),'') FROM account_detail")) & """,""op_bal"":500}")
        p.Run(Sub() Program.Forms.frmNewMainMenu.ImportRefreshToolStripMenuItem.PerformClick())
        Assert.EndsWith("1 / 1", Assert.Single(p.TakeMessages()))
        Assert.Equal({"no", "purchase", "5"}, Program.Table("SELECT input_credit, tax_category, percentage FROM tax WHERE scheme_name = 'Input VAT 5%'").Rows(0).ItemArray.Select(Function(v) CStr(v)))
        ' A purchase-tax record's opening of 500 is stored on its account as -500.
        Assert.Equal(-500.0, CDbl(Program.Query("SELECT op_bal FROM account_detail WHERE aname = 'Input VAT 5%'")))
    End Sub

    <Fact>
    Public Sub OpenCompanyFromTheDropboxFolder()
        p.NewCompany("Dropbox Books Co")
        ' Dropbox tells where its folder is in info.json; here the folder is a plain local folder.
        Dim dropbox = Path.Combine(Program.Home, "Dropbox")
        Dim appFolder = Path.Combine(dropbox, "Apps", "Book Keeper App")
        Directory.CreateDirectory(appFolder)
        Dim info = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Dropbox", "info.json")
        Directory.CreateDirectory(Path.GetDirectoryName(info))
        IO.File.WriteAllText(info, "{""personal"":{""path"":""" & dropbox & """}}")
        Dim sharedFile = Path.Combine(appFolder, "Shared Books.db")
        ' The open company file is copied into the app folder under a new name; the company stored
        ' inside it keeps its own name, as the last assert shows.
        IO.File.Copy(frmNewMainMenu.fname, sharedFile, True)
        Dim listed As String = Nothing
        p.InDialog(Of frmOpenFileDialogForDropbox)(Sub(f)
                                                       f.tabControl1.SelectedIndex = 1
                                                       ' The second tab lists the files found in the
                                                       ' folder, and the first selected row is the one
                                                       ' opened.
                                                       listed = CStr(f.DataGridView1.SelectedRows(0).Cells("file_name").Value)
                                                       f.cmdOpenCompany.PerformClick()
                                                   End Sub)
        Try
            p.Run(Sub() Program.Forms.frmNewMainMenu.OpenCompanyFromDropboxToolStripMenuItem.PerformClick())
            p.WaitForDialogs()
        Finally
            ' Deleting info.json in Finally stops later tests from finding Dropbox even if the
            ' open fails.
            IO.File.Delete(info) ' Dropbox is not there for the other tests.
        End Try
        p.NoFailures()
        Assert.Equal("Shared Books.db", listed)
        ' Both paths go through GetFullPath, so relative or differently written forms still
        ' compare equal.
        Assert.Equal(Path.GetFullPath(sharedFile), Path.GetFullPath(frmNewMainMenu.fname))
        Assert.Equal("Dropbox Books Co", Program.Query("SELECT c_name FROM company"))
    End Sub

    <Fact>
    Public Sub AddOnReportFromTheAddonsFolder()
        p.NewCompany("Addon Report Co")
        ' The program's Documents folder (under Mono the home folder).
        Dim folder = Path.Combine(FileIO.SpecialDirectories.MyDocuments, "BookKeeperApp", "Addons")
        Directory.CreateDirectory(folder)
        ' The add-on's SQL lists debtors; [COMPANYNAME] in the heading and [COUNT] and [SUM] in
        ' the footer are filled in when the report is made.
        IO.File.WriteAllText(Path.Combine(folder, "debtors.xml"),
            "<addon><info><name>Debtors Opening</name><type>Report</type><authorname>Owner</authorname></info>" &
            "<function><sql>SELECT aname, op_bal FROM account_detail WHERE a_type = 'Sundry Debtors' ORDER BY aname</sql>" &
            "<result><reportheading><heading1>Debtors of [COMPANYNAME]</heading1></reportheading>" &
            "<reportview><table><thead><th>Name</th><th align='right' type='number'>Opening</th></thead><tfoot><th>[COUNT]</th><th>[SUM]</th></tfoot></table></reportview>" &
            "</result></function></addon>")
        Dim file = Path.Combine(Path.GetTempPath(), "webRatioAnalysis.html")
        ' The report file is deleted first, so a file left by an earlier run cannot make the
        ' asserts pass.
        IO.File.Delete(file)
        Dim title = ""
        ' The report opens in the ratio-analysis screen, whose title is taken from the add-on's
        ' name.
        p.InDialog(Of frmRatioAnalysis)(Sub(f)
                                            title = f.Text
                                            f.Close()
                                        End Sub)
        p.Run(Sub()
                  Dim menu = Program.Forms.frmNewMainMenu.AddonsToolStripMenuItem
                  menu.PerformClick()
                  ' Single throws unless exactly one item on the Add-ons menu carries the add-on's
                  ' name.
                  menu.DropDownItems.Cast(Of ToolStripItem).Single(Function(i) i.Text = "Debtors Opening").PerformClick()
              End Sub)
        p.WaitForDialogs()
        p.NoFailures()
        Assert.Equal("Debtors Opening", title)
        Dim count = CInt(Program.Query("SELECT COUNT(*) FROM account_detail WHERE a_type = 'Sundry Debtors'"))
        ' Tags are turned into spaces and runs of whitespace are collapsed, so cell values can be
        ' matched as space-bounded words.
        Dim text = Regex.Replace(Regex.Replace(IO.File.ReadAllText(file), "<[^>]*>", " "), "\s+", " ")
        Assert.Contains("DEBTORS OF ADDON REPORT CO".ToLower(), text.ToLower())
        Assert.Contains(" Customer A ", text)
        ' The [COUNT] footer must equal the number of Sundry Debtors accounts in the company.
        Assert.Contains(" " & count & " ", text)
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersionAndTheTrialsEnd()
        Dim about = ""
        Dim expiry = ""
        p.InDialog(Of frmAboutNew)(Sub(f)
                                       about = f.lblAbout.Text & vbLf & f.lblExpiryDate.Text
                                       ' The expected expiry is formatted with the date format
                                       ' chosen on the main window, which is the format the screen
                                       ' should use.
                                       expiry = VisibleExpiryDate.ToString(Program.Forms.frmNewMainMenu.cmbDateFormat.Text)
                                       f.quitToolbarButton.PerformClick()
                                   End Sub)
        p.Run(Sub() Program.Forms.frmNewMainMenu.AboutBookKeeperToolStripMenuItem.PerformClick())
        p.WaitForDialogs()
        p.NoFailures()
        ' Both the version and the expiry date must appear after ": " in the label text.
        Assert.Contains(": " & currentVersion, about)
        Assert.Contains(": " & expiry, about)
    End Sub
End Class
