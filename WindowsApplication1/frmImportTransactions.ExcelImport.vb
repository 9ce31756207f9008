Imports System.Data.SQLite
Imports System.IO
Imports ExcelApplication = Microsoft.Office.Interop.Excel.Application

Partial Public Class frmImportTransactions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Columns of the import sheet for each kind of import; vouchers share one layout, item
    ''' vouchers another. The marketplace kinds name the columns read from their sales reports.
    ''' </summary>
    Private Function importColumns(importKind As String) As String()
        ' Each array's order is the column order that cmdStartImport reads by index, so a
        ' reordered array changes which field feeds which value. "Export Inventoy Item" shares the
        ' "Inventory Item" layout, so a downloaded item sheet can be imported back unchanged.
        Select Case importKind
            Case "Inventory Item", "Export Inventoy Item"
                Return {"Item Name", "Unit Of Measure", "Item Description", "Default Purchase Price", "Default Sale Price", "SKU/HSN/Item Code", "Barcode", "Tax Scheme Name", "MRP"}
            Case "Service"
                Return {"Service Name", "Service Description", "Unit Of Measure", "SKU/HSN/Item Code", "Tax Scheme Name"}
            Case "Sales", "Purchase", "Estimate", "Purchase Order"
                Return {"Date", "Voucher No", "Party Account", "Sales/Purchase Account", "Item Name", "Quantity", "Rate", "Narration"}
            Case "Inventory Adjustment"
                Return {"Date", "Voucher No", "Item Name", "Quantity", "Rate", "Narration"}
            ' For the marketplace kinds, these strings are matched exactly against the heading row
            ' of the report by readImportRows, so their spelling and case must match the report.
            Case "Amazon Sales"
                Return {"Invoice Date", "Invoice Number", "Sku", "Quantity", "Invoice Amount"}
            Case "Flipkart Sales"
                Return {"Buyer Invoice Date", "Buyer Invoice ID", "SKU", "Item Quantity", "Final Invoice Amount (Price after discount+Shipping Charges)"}
            Case Else
                ' This branch covers the ledger kinds (Journal, Expense, Income, Contra, Receipt
                ' From Customer, Payment To Supplier) and also any other text, for example the
                ' account kinds.
                Return {"Date", "Voucher No", "Debit Account", "Credit Account", "Amount", "Narration"}
        End Select
    End Function

    ''' <summary>
    ''' Voucher type that each voucher import is saved as.
    ''' </summary>
    Private Function importVoucherType(importKind As String) As String
        ' An empty result tells cmdStartImport that the kind is not a voucher import. Items and
        ' services get it here, and so does every kind not listed, such as "Customer".
        Select Case importKind
            Case "Journal" : Return _v_type_journal
            Case "Contra" : Return _v_type_contra
            Case "Expense", "Payment To Supplier" : Return _v_type_payment
            Case "Income", "Receipt From Customer" : Return _v_type_receipt
            Case "Sales", "Amazon Sales", "Flipkart Sales" : Return _v_type_sales
            Case "Purchase" : Return _v_type_purchase
            Case "Estimate" : Return _estimate
            Case "Purchase Order" : Return _purchase_order
            Case "Inventory Adjustment" : Return _stock_adjustment
            Case Else : Return ""
        End Select
    End Function

    ''' <summary>
    ''' Saves the import sheet of a kind on the Desktop; "Export Inventoy Item" fills it with the
    ''' company's items, ready to be edited and imported again.
    ''' </summary>
    Private Sub lblDownloadExcel_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs, importKind As String)
        ' Spaces become underscores, so "Purchase Order" is saved as import_Purchase_Order.xlsx on
        ' the Desktop.
        Dim fileName As String = desktopBKPath & "\import_" & importKind.Replace(" ", "_") & ".xlsx"
        Dim xlApp As New ExcelApplication()
        Try
            ' The template is copied over any earlier download with the same name, because
            ' overwrite is True.
            My.Computer.FileSystem.CopyFile(myDocumentBKPath & "\import_excel.xlsx", fileName, True)
            Dim xlWorkBook As Microsoft.Office.Interop.Excel.Workbook = xlApp.Workbooks.Open(fileName)
            Dim xlWorkSheet As Microsoft.Office.Interop.Excel.Worksheet = xlWorkBook.Worksheets("Sheet1")
            Dim columns As String() = importColumns(importKind)
            ' The headings go in row 1, in columns A onward. Cells is 1-based, hence c + 1.
            For c As Integer = 0 To columns.Length - 1
                xlWorkSheet.Cells(1, c + 1).Value = columns(c)
            Next
            If importKind = "Export Inventoy Item" Then
                Dim db As New AppDataHelper
                Try
                    db.openDatabase("")
                    Dim reader As SQLiteDataReader = Nothing
                    ' The selected columns follow the same order as the "Export Inventoy Item"
                    ' headings, so reader column c lands under heading c. NULLs become empty text
                    ' or 0.
                    db.selectFromDatabase("SELECT item, units_name, ifnull(item_desc,''), ifnull(defaultpurchaseprice,0), ifnull(defaultsellingprice,0), ifnull(sku,''), ifnull(barcode,''), ifnull(scheme_name,''), ifnull(mrp,0) FROM item_measure ORDER BY item;", reader, Nothing)
                    ' Data starts below the heading row.
                    Dim r As Integer = 2
                    While reader.Read()
                        For c As Integer = 0 To columns.Length - 1
                            xlWorkSheet.Cells(r, c + 1).Value = reader(c)
                        Next
                        r += 1
                    End While
                Finally
                    ' The database is closed even when reading fails. The exception then reaches
                    ' the outer Catch.
                    db.closeDatabase()
                End Try
            End If
            ' A through N covers more columns than the widest layout, so every heading cell is
            ' bolded.
            xlWorkSheet.Range("A1", "N1").Font.Bold = True
            xlWorkSheet.Columns.AutoFit()
            xlWorkBook.Save()
            xlWorkBook.Close()
            Dim rep As New AppReports
            rep.selectFileNameInExplorer(fileName)
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            ' Excel is quit in Finally, so the process ends on failure as well.
            xlApp.Quit()
        End Try
    End Sub

    Private Sub lblDownloadExcel_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblDownloadExcel.LinkClicked
        ' The chosen import kind comes from the combo text at click time.
        lblDownloadExcel_LinkClicked(sender, e, cmbVoucherType.Text)
    End Sub

    ''' <summary>
    ''' Rows of the chosen sheet below its heading row, from an .xlsx (first sheet named Sheet1) or
    ''' a .csv file, up to the first row whose first cell is empty. With headings, each row holds the
    ''' cells under those headings of the heading row.
    ''' </summary>
    Private Function readImportRows(columnCount As Integer, Optional headings As String() = Nothing) As List(Of String())
        ' With headings, up to 100 columns are read so that a report's columns can be found by
        ' name wherever they sit.
        If headings IsNot Nothing Then columnCount = 100
        Dim rows As New List(Of String())
        If LCase(Path.GetExtension(importFileName)) = ".csv" Then
            Using parser As New FileIO.TextFieldParser(importFileName)
                parser.SetDelimiters(",")
                parser.HasFieldsEnclosedInQuotes = True
                While Not parser.EndOfData
                    Dim fields As String() = parser.ReadFields()
                    ' Reading stops at the first row whose first field is blank. Any rows after it
                    ' are ignored.
                    If fields.Length = 0 OrElse Trim(fields(0)) = "" Then Exit While
                    ' Each row is padded or cut to columnCount fields. Padding adds Nothing, which
                    ' the next line turns into "".
                    ReDim Preserve fields(columnCount - 1)
                    rows.Add(fields.Select(Function(f) Trim(If(f, ""))).ToArray)
                End While
            End Using
        Else
            Dim xlApp As New ExcelApplication()
            Try
                Dim xlWorkBook As Microsoft.Office.Interop.Excel.Workbook = xlApp.Workbooks.Open(importFileName)
                Dim xlWorkSheet As Microsoft.Office.Interop.Excel.Worksheet = xlWorkBook.Worksheets("Sheet1")
                Dim r As Integer = 1
                ' This starts at row 1, so the heading row is collected too. The first empty cell
                ' in column A ends the sheet.
                While Trim(CStr(If(xlWorkSheet.Cells(r, 1).Value, ""))) <> ""
                    rows.Add(Enumerable.Range(1, columnCount).Select(Function(c) Trim(CStr(If(xlWorkSheet.Cells(r, c).Value, "")))).ToArray)
                    r += 1
                End While
                xlWorkBook.Close()
            Finally
                xlApp.Quit()
            End Try
        End If
        If headings IsNot Nothing AndAlso rows.Count > 0 Then
            ' This finds where each heading sits in the heading row, or -1 if absent. For example,
            ' "Sku" in the seventh column gives 6.
            Dim at As Integer() = headings.Select(Function(h) Array.IndexOf(rows(0), h)).ToArray
            ' Each row is rebuilt in heading order. A missing heading yields "" in every row.
            rows = rows.Select(Function(row) at.Select(Function(i) If(i < 0, "", row(i))).ToArray).ToList
        End If
        ' The heading row is dropped. After the remap it holds the headings themselves.
        If rows.Count > 0 Then rows.RemoveAt(0)
        Return rows
    End Function

    ''' <summary>
    ''' The item whose SKU (or name) a marketplace report gives.
    ''' </summary>
    Private Function itemOfSku(db As AppDataHelper, sku As String) As String
        ' The text is matched as a SKU or as an item name, and the first match wins.
        Dim cmd As New SQLiteCommand("SELECT item FROM item_measure WHERE sku = @sku OR item = @sku LIMIT 1;")
        cmd.Parameters.AddWithValue("@sku", sku)
        Dim reader As SQLiteDataReader = Nothing
        db.selectFromDatabase("", reader, cmd)
        ' With no match, the text itself is returned. importItemVoucher then checks it as an item
        ' name.
        Return If(reader.Read(), reader(0).ToString, sku)
    End Function

    ''' <summary>
    ''' Saves one row of an item import (date, voucher no, party, sales or purchase account, item,
    ''' quantity, rate, narration): an estimate or purchase order, a stock adjustment (a positive
    ''' quantity comes in, a negative one goes out) or a sales or purchase voucher with its ledger leg
    ''' and, for a customer or supplier, its bill.
    ''' </summary>
    Private Function importItemVoucher(db As AppDataHelper, vType As String, vDate As String, f As String()) As Boolean
        ' Val reads the leading number, so text such as "abc" gives 0. A zero quantity is rejected
        ' below.
        Dim qty As Decimal = CDec(Val(f(5))), rate As Decimal = CDec(Val(f(6)))
        ' The absolute quantity is used, so a negative adjustment still carries a positive amount.
        ' For example, qty -3 at rate 10.5 gives 31.5.
        Dim amount As Decimal = Math.Round(Math.Abs(qty) * rate, 2)
        Dim isOrder As Boolean = vType = _estimate OrElse vType = _purchase_order
        ' The item must exist, qty must not be 0 and rate must not be negative. The party account
        ' is needed except for adjustments. The sales/purchase account is needed except for orders
        ' and adjustments.
        If Not db.itemExists(f(4)) OrElse qty = 0 OrElse rate < 0 OrElse (vType <> _stock_adjustment AndAlso Not db.accountExists(f(2))) OrElse (Not isOrder AndAlso vType <> _stock_adjustment AndAlso Not db.accountExists(f(3))) Then Return False
        ' The order header is saved first, so getMaxPoSoId then returns its id for the item line.
        ' AndAlso skips the item line when the header fails.
        If isOrder Then Return db.insertIntoPoSoVouchersTable(f(2), vDate, amount, f(7), "", f(1), vType, 0, 0, 0) AndAlso db.insertIntoPoSoItemTable(db.getMaxPoSoId(), f(4), rate, qty, 0, "", 0, "")
        ' A purchase debits the purchase account and credits the party. Every other type debits
        ' f(2) and credits f(3), which are both "" for an adjustment.
        Dim debit As String = If(vType = _v_type_purchase, f(3), f(2)), credit As String = If(vType = _v_type_purchase, f(2), f(3))
        ' A one-row grid is built with item, qty and rate columns for the inventory routines. It
        ' always holds the absolute quantity.
        Dim lines As New DataGridView
        lines.Columns.Add("item", "") : lines.Columns.Add("qty", "") : lines.Columns.Add("rate", "")
        lines.Rows.Add(f(4), Math.Abs(qty), rate)
        ' A failed voucher insert returns before any stock or bill rows are written.
        If Not db.insertVoucher(0, debit, credit, amount, vDate, f(7), vType, True, f(1), If(vType = _stock_adjustment, -1, 0), "", "", "", "", -1, "", "", "", 0, "", "", "", 0, 0, 0, "", "", "", "", "", 0, 0,
                                "", "", "", 0, "", "", "", "", "", "", "", "", "", "", "", "", "", Nothing, "") Then Return False
        ' The newest voucher id is taken as the voucher just inserted. Nothing may insert a
        ' voucher between the two calls.
        Dim vId As Integer = db.getMaxVoucherID()
        ' Sales and any negative quantity move stock out; everything else moves stock in. For
        ' example, an adjustment of 5 uses the purchase routine and one of -5 uses the sales
        ' routine.
        Dim done As Boolean = If(vType = _v_type_sales OrElse qty < 0, db.inventorySalesAddMultipleDisc(lines, vDate, False, True, Nothing), db.inventoryPurchasesAddMultipleDisc(lines, vDate, False, "", True, Nothing))
        ' Adjustments end here with empty accounts and never get a bill.
        If vType = _stock_adjustment Then Return done AndAlso db.insert_vouchers_all(vId, "", "", amount, vDate)
        done = done AndAlso db.insertIntoAllVouchersTable(vId, False, 0)
        ' A bill is added when a customer is debited (sales) or a supplier is credited (purchase).
        ' The amount is the voucher amount.
        If db.getAccountType(debit) = "Sundry Debtors" OrElse db.getAccountType(credit) = "Sundry Creditors" Then done = done AndAlso db.insertBillDetails(vId, amount, vDate)
        Return done
    End Function

    ''' <summary>
    ''' Imports every row of the chosen file as an item, a service or a voucher of the chosen type,
    ''' writing one line per row into the log. Rows naming an unknown account, or an item that
    ''' exists when existing items are to be kept, are skipped.
    ''' </summary>
    Private Sub cmdStartImport_Click(sender As Object, e As EventArgs) Handles cmdStartImport.Click
        ' Nothing is read until a file has been chosen.
        If importFileName = "" Then
            MsgBox(convertToSecondryLanguage("1213") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1213", ImportTransactions_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            cmdBrowse.Focus()
            Exit Sub
        End If
        Dim importKind As String = cmbVoucherType.Text
        Dim vType As String = importVoucherType(importKind)
        ' Account kinds such as "Customer" get no voucher type and are not items or services, so
        ' the click returns without importing.
        If vType = "" AndAlso importKind <> "Inventory Item" AndAlso importKind <> "Service" Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        txtLog.Clear()
        Dim imported As Integer = 0
        Dim db As New AppDataHelper
        Try
            Dim isMarketplace As Boolean = importKind = "Amazon Sales" OrElse importKind = "Flipkart Sales"
            ' Marketplace reports are read by heading name. Every other kind is read by position
            ' using its layout's column count.
            Dim rows As List(Of String()) = readImportRows(importColumns(importKind).Length, If(isMarketplace, importColumns(importKind), Nothing))
            db.openDatabase("")
            For r As Integer = 0 To rows.Count - 1
                Dim f As String() = rows(r)
                Dim done As Boolean = False
                Dim rowDate As Date
                ' A marketplace row is reshaped into the eight-field item layout, with party and
                ' sales account taken from the two combos. The rate is the amount divided by the
                ' quantity, with a floor of 1. For example, 1180 for qty 2 gives 590, and 2 × 590
                ' restores 1180.
                If isMarketplace Then f = {f(0), f(1), cmbSearchByDebit1.Text, cmbSearchToCredit1.Text, itemOfSku(db, f(2)), f(3), CStr(Val(f(4)) / Math.Max(Val(f(3)), 1)), ""}
                ' An adjustment row gets empty account fields so that it fits the same eight-field
                ' layout.
                If importKind = "Inventory Adjustment" Then f = {f(0), f(1), "", "", f(2), f(3), f(4), f(5)}
                ' The date is tried in the saved display format first, then with the current
                ' culture's general parsing.
                Dim validDate As Boolean = Date.TryParseExact(f(0), My.Settings.DateFormat, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, rowDate) OrElse Date.TryParse(f(0), rowDate)
                If importKind = "Inventory Item" Then
                    If Not db.itemExists(f(0)) Then
                        ' The sheet columns are passed in a different order than they appear,
                        ' matching the parameter order of insertItemIntoItemMeasure.
                        done = db.insertItemIntoItemMeasure(f(0), f(1), 0, f(2), True, "", f(6), f(5), CDec(Val(f(4))), CDec(Val(f(3))), 0, f(7), CDec(Val(f(8))))
                    ElseIf optUpdateExistingItems.Checked Then
                        Dim cmd As New SQLiteCommand("UPDATE item_measure SET units_name=@unit, item_desc=@desc, defaultpurchaseprice=@purchase, defaultsellingprice=@sale, sku=@sku, barcode=@barcode, scheme_name=@scheme, mrp=@mrp WHERE item=@item;")
                        ' This order must match the "Inventory Item" layout in importColumns,
                        ' because names(i) is bound to f(i). When an item exists and updating is
                        ' off, the row stays failed.
                        Dim names As String() = {"@item", "@unit", "@desc", "@purchase", "@sale", "@sku", "@barcode", "@scheme", "@mrp"}
                        For i As Integer = 0 To names.Length - 1
                            cmd.Parameters.AddWithValue(names(i), f(i))
                        Next
                        done = db.nativeInsertUpdateDelete("", True, cmd)
                    End If
                ElseIf importKind = "Service" Then
                    done = db.insertService(f(0), f(1), f(2), "", f(3), f(4), True)
                ElseIf f.Length = 8 Then
                    done = validDate AndAlso importItemVoucher(db, vType, db.convertDateFromDisplayToSqliteFormat(rowDate), f)
                ElseIf db.accountExists(f(2)) AndAlso db.accountExists(f(3)) AndAlso Val(f(4)) > 0 AndAlso validDate Then
                    Dim vDate As String = db.convertDateFromDisplayToSqliteFormat(rowDate)
                    done = db.insertVoucher(0, f(2), f(3), CDec(Val(f(4))), vDate, f(5), vType, True, f(1), -1, "", "", "", "", -1, "", "", "", 0, "", "", "", 0, 0, 0, "", "", "", "", "", 0, 0,
                                            "", "", "", 0, "", "", "", "", "", "", "", "", "", "", "", "", "", Nothing, "")
                    ' The all-vouchers row is added only after the voucher itself has been saved.
                    If done Then done = db.insert_vouchers_all(db.getMaxVoucherID(), f(2), f(3), CDec(Val(f(4))), vDate)
                End If
                If done Then imported += 1
                ' Log numbers are sheet row numbers: r = 0 is row 2, because the heading takes row
                ' 1.
                txtLog.AppendText((r + 2) & ": " & String.Join(" | ", f) & " - " & If(done, _msgBoxOperationSuccess, _msgBoxOperationFailed) & vbCrLf)
                ProgressBar1.Value = getprogressBarValue(r + 2, rows.Count + 1)
                ' This lets the log and progress bar repaint during a long import.
                Application.DoEvents()
            Next
            ProgressBar1.Value = 100
            ' The status shows rows saved out of rows read.
            lblStatus.Text = imported & " / " & rows.Count
        Catch ex As Exception
            Dim log As New LogFile
            ' An exception stops the remaining rows. Rows already saved stay in the database.
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
