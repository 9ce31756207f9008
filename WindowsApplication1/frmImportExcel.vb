' Pasted tab-separated spreadsheet rows land in the dgData grid and are then written to the
' database through AppDataHelper in one of three modes: full item import with 14 columns,
' price-list update or SKU update with 2 columns each. The public flags displayPriceListForm and
' displaySKUForm pick the mode and must be set before Load, which reads them to set maxCol and
' hide columns. pasteButton, the save handler, the template download and the help link all read
' the flags again, so they should not change while the form is open. Save depends on the grid that
' paste or manual editing has filled.
Imports ExcelApplication = Microsoft.Office.Interop.Excel.Application

Public Class frmImportExcel
    ''' <summary>
    ''' Upper bound on tab-separated fields per pasted line, set in Load to 14 for full import or 2
    ''' for the update modes; pasteButton also branches on its exact value to choose positional or
    ''' named column mapping.
    ''' </summary>
    Private maxCol As Integer
    ''' <summary>
    ''' Both False means full item import; every branch tests displayPriceListForm first, so if both
    ''' are True the form behaves as the price-list mode.
    ''' </summary>
    Public displayPriceListForm, displaySKUForm As Boolean

    ''' <summary>
    ''' Replaces the grid contents with clipboard text and returns True when every line was
    ''' processed, False after a FormatException; on any other exception the error is logged and
    ''' retVal keeps its initial False.
    ''' </summary>
    Private Function pasteButton() As Boolean

        Dim retVal As Boolean = False
        Dim l As New LogFile
        Dim str As String
        l.writetolog("entering - pasteButton()")
        Try
            dgData.Rows.Clear()
            ' After clearing, one empty row gives the first pasted line a row to land in; later
            ' rows are added at the bottom of the loop.
            dgData.Rows.Add()
            str = Clipboard.GetText
            ' Splitting on CR alone leaves the LF of each CRLF at the start of the next line, and
            ' a trailing newline yields a last piece holding only LF: "a\tb\r\nc\td\r\n" gives
            ' "a\tb", "\nc\td" and "\n". Save strips CR and LF from item names for this reason.
            Dim lines As String() = str.Split(ControlChars.Cr)
            l.writetolog(str)
            Dim i As Integer = 0
            ' Pasting starts at the grid's current cell, so in 14-column mode the first field goes
            ' into whichever column is current.
            Dim iRow As Integer = dgData.CurrentCell.RowIndex
            Dim currCol As Integer = dgData.CurrentCell.ColumnIndex
            l.writetolog("=> iRow: " & iRow & " iCol: " & currCol)
            Dim cell As DataGridViewCell = Nothing

            For Each line As String In lines

                Dim parts As String() = line.Split(ControlChars.Tab)

                ' The check runs per line before any of that line's cells are written, so lines
                ' pasted before an over-wide line stay in the grid.
                If parts.Count > maxCol Then
                    Throw New FormatException(String.Format("Total number of columns must be {0} or less than {0}", maxCol))
                End If
                ' Full import writes fields by position from currCol: with currCol 0,
                ' "Pen\tpcs\t10" fills columns 0, 1 and 2. A line that runs past the last grid
                ' column makes the indexer throw, which lands in the general catch rather than the
                ' FormatException one.
                If maxCol = 14 Then
                    For part As Integer = 0 To parts.Count - 1
                        l.writetolog("processing value:" & parts(part))
                        dgData.Item(currCol + part, iRow).Value = parts(part)
                    Next
                ElseIf maxCol = 2 Then
                    ' Lines with fewer than two fields, or with either of the first two blank, are
                    ' skipped; the lone "\n" piece from a trailing newline is dropped here.
                    If parts.Count < 2 Then
                        Continue For
                    End If


                    If parts(0).ToString.Trim <> "" AndAlso parts(1).ToString.Trim <> "" Then

                    Else
                        Continue For
                    End If

                    ' The two-column modes map by column name, not by position, so currCol is
                    ' ignored and the second field goes to defaultSalePrice or sku depending on
                    ' the flag.
                    dgData.Item("itemName", iRow).Value = parts(0)

                    If displayPriceListForm = True Then
                        dgData.Item("defaultSalePrice", iRow).Value = parts(1)
                    ElseIf displaySKUForm = True Then
                        dgData.Item("sku", iRow).Value = parts(1)
                    End If

                End If
                ' A row is added only while iRow is below the line count: for three lines starting
                ' at row 0, rows are added after lines one and two (iRow 1 and 2) but not after
                ' the third (iRow 3).
                iRow += 1
                If iRow < lines.Count Then dgData.Rows.Add()
            Next
            retVal = True
        Catch ex As FormatException
            MsgBox("The data you pasted is in the wrong format for the cell" & vbNewLine & ex.Message, MsgBoxStyle.Exclamation)
            l.writetolog(ex.Message)
            retVal = False
        Catch ex As Exception
            l.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@helpdesk.example", "Operation Failed")
        End Try
        l.writetolog("returning :" & retVal)
        l.writetolog("exiting - pasteButton()")
        Return retVal

    End Function

    ''' <summary>
    ''' Hides, closes and disposes the form; the toolbar quit button routes here as well.
    ''' </summary>
    Private Sub QuitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuitToolStripMenuItem.Click
        Me.Hide()
        Me.Close()
        Me.Dispose()

    End Sub

    Private Sub quitToolbarButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles quitToolbarButton.Click
        QuitToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Copies the selected cells to the clipboard in the grid's own clipboard format; failures are
    ''' only logged.
    ''' </summary>
    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        Dim l As New LogFile
        Try
            Clipboard.SetDataObject(Me.dgData.GetClipboardContent())
        Catch ex As Exception
            l.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@helpdesk.example", "Operation Failed")
        End Try

    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click
        Call pasteButton()
    End Sub

    ''' <summary>
    ''' Without a company file the form closes with a Cancel result before anything is touched.
    ''' Otherwise the first branch imports full items and the second updates prices or SKUs; each
    ''' opens the database once and closes it in Finally.
    ''' </summary>
    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click

        If Not checkCompanyFileExists() Then
            DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Hide()
            Me.Close()
            Me.Dispose()
            Exit Sub
        End If
        txtLog.Text = Now.ToString
        prgBar.Visible = True
        Dim objDB As New AppDataHelper
        Me.Cursor = Cursors.WaitCursor

        If displayPriceListForm = False AndAlso displaySKUForm = False Then

            ' Collects distinct lowercased unit names from column 1, with key and value equal; the
            ' dictionary passed in is empty, so the table starts empty.
            Dim hash As New Hashtable(New Dictionary(Of String, String))
            Dim s As String = ""
            'unit of measures
            For row As Integer = 0 To dgData.Rows.Count - 1
                ' The row for new records, always last, holds no data; its cells read Nothing.
                If dgData.Rows(row).IsNewRow Then Exit For
                For col As Integer = 0 To dgData.ColumnCount - 1

                    ' Every cell is turned into a trimmed, non-null string so that the later
                    ' ToString calls on columns 0 to 13 never meet Nothing: "  Kg " becomes "Kg"
                    ' and adds the unit key "kg".
                    If IsNothing(dgData(col, row).Value) Then
                        dgData(col, row).Value = ""
                    ElseIf Trim(dgData(col, row).Value.ToString) = "" Then
                        dgData(col, row).Value = ""
                    End If
                    dgData(col, row).Value = Trim(dgData(col, row).Value)

                    If col = 1 Then
                        s = LCase(dgData(1, row).Value.ToString)
                        If hash.ContainsKey(s) = False AndAlso s <> "" Then
                            hash.Add(s, s)
                        End If
                    End If
                Next col
            Next row

            Try
                objDB.openDatabase()
                txtLog.Text &= vbNewLine & "Creating unit of measures:"

                ' All units are inserted before any item row is processed; a failed insert only
                ' logs "not created". Hashtable enumeration order does not follow insertion order,
                ' so the log lines may not match grid order.
                For Each d As DictionaryEntry In hash
                    If objDB.insertUnitsOfMeasure(d.Key, d.Value) = True Then
                        txtLog.Text &= vbNewLine & "" & d.Key & " created"
                    Else
                        txtLog.Text &= vbNewLine & "" & d.Key & " not created"
                    End If
                Next


                Dim itemName As String = ""
                Dim itemUOM As String = ""
                Dim initialQty As Decimal = 0
                Dim initialRate As Decimal = 0
                Dim purchasePrice As Decimal = 0
                Dim salePrice As Decimal = 0
                Dim itemDesc As String = ""
                Dim itemBarcode As String
                Dim itemCat As String
                Dim itemSubcat As String
                Dim itemTaxScheme As String
                Dim bItemTaxAccExists As Boolean
                Dim itemSKU As String
                Dim str As String
                Dim discountPercent As Decimal
                Dim mrp As Decimal

                txtLog.Text &= vbNewLine & "Creating inventory items:"

                For row As Integer = 0 To dgData.Rows.Count - 1
                    If dgData.Rows(row).IsNewRow Then Exit For
                    ' CR and LF left over from the clipboard split are removed from the name
                    ' before it is used as the item key.
                    str = dgData(0, row).Value.ToString
                    itemName = str.Replace(vbCr, "").Replace(vbLf, "")


                    itemUOM = LCase(dgData(1, row).Value.ToString)
                    itemDesc = dgData(4, row).Value.ToString
                    itemCat = dgData(9, row).Value.ToString
                    itemSubcat = dgData(10, row).Value.ToString

                    ' Category fallback: both blank gives "default" for each, and one blank copies
                    ' the other, so an empty category with subcategory "Pens" becomes
                    ' "Pens"/"Pens".
                    If itemCat = "" AndAlso itemSubcat = "" Then
                        itemCat = "default"
                        itemSubcat = "default"
                    ElseIf itemCat = "" AndAlso itemSubcat <> "" Then
                        itemCat = itemSubcat
                    ElseIf itemCat <> "" AndAlso itemSubcat = "" Then
                        itemSubcat = itemCat
                    Else

                    End If

                    itemTaxScheme = dgData(12, row).Value.ToString


                    bItemTaxAccExists = False

                    ' A blank tax scheme is accepted as is; a non-blank one must already exist
                    ' according to taxAccountExists, otherwise the row is skipped.
                    If itemTaxScheme = "" Then
                        bItemTaxAccExists = True
                    ElseIf objDB.taxAccountExists(itemTaxScheme) Then
                        bItemTaxAccExists = True
                    End If

                    If itemName <> "" AndAlso itemUOM <> "" AndAlso bItemTaxAccExists Then
                        ' Numeric cells hold strings after normalization; any value that does not
                        ' parse, including "", becomes 0, so "12.5" gives 12.5 and "abc" gives 0.
                        If Decimal.TryParse(dgData(2, row).Value, initialQty) = False Then
                            initialQty = 0
                        End If
                        If Decimal.TryParse(dgData(3, row).Value, initialRate) = False Then
                            initialRate = 0
                        End If
                        If Decimal.TryParse(dgData(5, row).Value, purchasePrice) = False Then
                            purchasePrice = 0
                        End If
                        If Decimal.TryParse(dgData(6, row).Value, salePrice) = False Then
                            salePrice = 0
                        End If
                        itemBarcode = Trim(dgData(7, row).Value.ToString)
                        itemSKU = Trim(dgData(8, row).Value.ToString)

                        discountPercent = 0
                        mrp = 0

                        If Decimal.TryParse(dgData(11, row).Value, discountPercent) = False Then
                            discountPercent = 0
                        End If
                        If Decimal.TryParse(dgData(13, row).Value, mrp) = False Then
                            mrp = 0
                        End If


                        Dim iCatSubcatId As Integer
                        ' The id returned by createItemCatSubcat for this category pair is passed
                        ' into the item insert.
                        iCatSubcatId = objDB.createItemCatSubcat(itemSubcat, itemCat)
                        If objDB.insertItemIntoItemMeasure(itemName, itemUOM, iCatSubcatId, itemDesc, True, "", itemSKU, itemBarcode, salePrice, purchasePrice, discountPercent, itemTaxScheme, mrp) Then
                            ' Opening stock is recorded as a purchase dated by substractADay
                            ' applied to getFinYr(), and only after the item itself was inserted;
                            ' either failure logs the same "not created" line.
                            If objDB.insertItemIntoPurchases(objDB.substractADay(objDB.getFinYr()), itemName, initialRate, initialQty, True) Then
                                txtLog.Text &= vbNewLine & String.Format("Item ({0},{1},{2},{3}) created", itemName, itemUOM, initialQty, initialRate)

                            Else
                                txtLog.Text &= vbNewLine & String.Format("Item ({0},{1},{2},{3}) not created", itemName, itemUOM, initialQty, initialRate)
                            End If
                        Else
                            txtLog.Text &= vbNewLine & String.Format("Item ({0},{1},{2},{3}) not created", itemName, itemUOM, initialQty, initialRate)
                        End If

                    Else
                        txtLog.Text &= vbNewLine & String.Format("Item not created. Item/unit of measure is blank or tax account doesnt exists.")
                    End If
                    ' The bar is set to the row index only for rows below 90; Finally sets it to
                    ' 100 once the loop ends.
                    If row < 90 Then
                        prgBar.Value = row
                    End If
                Next row
            Catch ex As Exception
                Dim l As New LogFile
                l.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@helpdesk.example", "Operation Failed")
            Finally
                objDB.closeDatabase()
                txtLog.Text &= vbNewLine & "Operation Complete. Check logs above."
                prgBar.Value = 100
            End Try


        ElseIf displayPriceListForm = True Or displaySKUForm = True Then
            ' Update mode: only column 0 is normalized here, and the value cell is read by column
            ' name.
            Try
                objDB.openDatabase()

                For row As Integer = 0 To dgData.Rows.Count - 1
                    If dgData.Rows(row).IsNewRow Then Exit For

                    If IsNothing(dgData(0, row).Value) Then
                        dgData(0, row).Value = ""
                    End If
                    Dim itemName As String = dgData(0, row).Value.ToString
                    itemName = itemName.Replace(vbCr, "").Replace(vbLf, "")

                    ' The first row with a blank name ends the loop, so rows below a blank line
                    ' are never processed.
                    If itemName = "" Then
                        Exit For
                    End If

                    Dim defaultSalePrice As Decimal = 0
                    Dim sku As String = ""

                    If displayPriceListForm Then

                        ' An unparsable price becomes 0 and is still sent to
                        ' updatePurchaseSalePriceForItem.
                        If Decimal.TryParse(dgData("defaultSalePrice", row).Value, defaultSalePrice) = False Then
                            defaultSalePrice = 0
                        End If

                    ElseIf displaySKUForm = True Then

                        ' The sku cell is not normalized in this branch, so an untouched cell
                        ' passes Nothing on to updateSKU.
                        sku = dgData("sku", row).Value

                    End If

                    ' Names not found by itemExists are only logged; this mode never creates
                    ' items.
                    If objDB.itemExists(itemName) Then

                        Dim bStatus As Boolean = False

                        If displayPriceListForm = True Then
                            bStatus = objDB.updatePurchaseSalePriceForItem(itemName, False, defaultSalePrice)
                        ElseIf displaySKUForm = True Then
                            bStatus = objDB.updateSKU(itemName, sku)
                        End If

                        Dim statusTxt As String = "SUCCESS"
                        If bStatus = False Then
                            statusTxt = "FAILED"
                        End If
                        txtLog.Text &= vbNewLine & "Update for: " & itemName & ": " & statusTxt
                    Else
                        txtLog.Text &= vbNewLine & "" & itemName & " doesnt exists. Ignored."
                    End If

                Next row
            Catch ex As Exception
                Dim l As New LogFile
                l.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@helpdesk.example", "Operation Failed")
            Finally
                objDB.closeDatabase()
                txtLog.Text &= vbNewLine & "Operation Complete. Check logs above."
                prgBar.Value = 100
            End Try
        End If
        Me.Cursor = Cursors.Default
    End Sub


    Private Sub CopyToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripButton.Click
        CopyToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub PasteToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripButton.Click
        PasteToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub SaveToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click
        SaveToolStripMenuItem_Click(sender, e)
    End Sub


    Private Sub dgData_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgData.CellContentClick

    End Sub


    ''' <summary>
    ''' Delete removes the current row unless it is the grid's new-record row.
    ''' </summary>
    Private Sub dgData_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgData.KeyDown

        If e.KeyCode = Keys.Delete AndAlso dgData.CurrentRow.Index <> -1 Then
            If Not dgData.CurrentRow.IsNewRow Then
                dgData.Rows.RemoveAt(Me.dgData.CurrentRow.Index)
                e.Handled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets the form: clears the log, the grid and hides the progress bar.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Me.txtLog.Text = ""
        Me.dgData.Rows.Clear()
        Me.prgBar.Visible = False
    End Sub

    ''' <summary>
    ''' Without permission the form hides and closes; BeginInvoke defers Dispose until after this
    ''' Load handler has returned.
    ''' </summary>
    Private Sub frmImportExcel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If AppUserPermissions.checkPermisions(Me.Name) = False Then
            Me.Hide()
            Me.Close()
            Me.BeginInvoke(New MethodInvoker(AddressOf Dispose))
            Exit Sub
        End If
        ' The defaults suit full import; both update modes drop to 2 columns and show only the
        ' item name column plus the one being updated.
        maxCol = 14
        LinkLabel1.Text = "How to Import Items From Excel"

        If displayPriceListForm = True Then
            LinkLabel1.Text = "How to Update Price List"
            maxCol = 2

            dgData.Columns("unitOfMeasure").Visible = False
            dgData.Columns("quantity").Visible = False
            dgData.Columns("ratePerUnit").Visible = False
            dgData.Columns("itemDescription").Visible = False
            dgData.Columns("sku").Visible = False
            dgData.Columns("barcode").Visible = False
            dgData.Columns("itemCat").Visible = False
            dgData.Columns("itemSubcat").Visible = False
            dgData.Columns("defaultPurchasePrice").Visible = False
            dgData.Columns("defaultSalePrice").Visible = True
            dgData.Columns("defaultDiscountPercent").Visible = False
            dgData.Columns("defaultSchemeName").Visible = False
            dgData.Columns("mrp").Visible = False
        ElseIf displaySKUForm = True Then
            LinkLabel1.Text = "How to Update Item SKU"
            maxCol = 2

            dgData.Columns("unitOfMeasure").Visible = False
            dgData.Columns("quantity").Visible = False
            dgData.Columns("ratePerUnit").Visible = False
            dgData.Columns("itemDescription").Visible = False
            dgData.Columns("sku").Visible = True
            dgData.Columns("barcode").Visible = False
            dgData.Columns("itemCat").Visible = False
            dgData.Columns("itemSubcat").Visible = False
            dgData.Columns("defaultPurchasePrice").Visible = False
            dgData.Columns("defaultSalePrice").Visible = False
            dgData.Columns("defaultDiscountPercent").Visible = False
            dgData.Columns("defaultSchemeName").Visible = False
            dgData.Columns("mrp").Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Layout on resize is delegated to adjustForm.
    ''' </summary>
    Private Sub frmImportExcel_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        adjustForm(Me)
    End Sub

    ''' <summary>
    ''' Opens a help video in the browser; the SKU mode shares the link of the full import mode.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim l As New AppReports
        If displayPriceListForm = True Then

            l.displayInIE("https://www.youtube.com/watch?v=2nRTAKTQMO0")
        Else
            l.displayInIE("https://www.youtube.com/watch?v=sgg_GOGOxEk")
        End If
    End Sub


    ''' <summary>
    ''' Copies the template from myDocumentBKPath to the desktop, overwriting any earlier copy, then
    ''' writes the header row for the current mode through Excel interop.
    ''' </summary>
    Private Sub cmdDownloadExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownloadExcel.Click
        Dim xlApp As ExcelApplication
        Dim xlWorkBook As Microsoft.Office.Interop.Excel.Workbook
        Dim xlWorkSheet As Microsoft.Office.Interop.Excel.Worksheet
        Dim fileName As String = desktopBKPath & "\import_items.xlsx"

        xlApp = New ExcelApplication()
        Try
            My.Computer.FileSystem.CopyFile(myDocumentBKPath & "\import_excel.xlsx", fileName, True)
            xlWorkBook = xlApp.Workbooks.Open(fileName)
        Catch ex As Exception
            ' If the copy or open fails, Excel is quit and its COM object released so no hidden
            ' Excel process is left running.
            xlApp.Quit()
            releaseObject(xlApp)
            Dim l As New LogFile
            l.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & ex.Message & vbNewLine & "Kindly contact us at support@helpdesk.example", "Operation Failed")
            Exit Sub
        End Try

        xlWorkSheet = xlWorkBook.Worksheets("Sheet1")
        xlWorkSheet.Cells(1, 1).Value = "Item Name"
        If displayPriceListForm = True Then
            xlWorkSheet.Cells(1, 2).Value = "Default Sale Price"
        ElseIf displaySKUForm = True Then
            xlWorkSheet.Cells(1, 2).Value = "SKU/HSN/Item Code"
        Else
            xlWorkSheet.Cells(1, 2).Value = "Unit Of Measure"
            xlWorkSheet.Cells(1, 3).Value = "Initial Quantity"
            xlWorkSheet.Cells(1, 4).Value = "Rate/Unit"
            xlWorkSheet.Cells(1, 5).Value = "Item Description"
            xlWorkSheet.Cells(1, 6).Value = "Default Purchase Price"
            xlWorkSheet.Cells(1, 7).Value = "Default Sale Price"
            xlWorkSheet.Cells(1, 8).Value = "SKU/HSN/Item Code"
            xlWorkSheet.Cells(1, 9).Value = "Barcode"
            xlWorkSheet.Cells(1, 10).Value = "Category"
            xlWorkSheet.Cells(1, 11).Value = "Subcategory"
            xlWorkSheet.Cells(1, 12).Value = "Default Discount %"
            xlWorkSheet.Cells(1, 13).Value = "Tax Scheme Name"
            xlWorkSheet.Cells(1, 14).Value = "MRP"
        End If
        ' The cell comments on L1 and M1 and the bold A1:N1 formatting are applied in every mode,
        ' even when only A1 and B1 hold headers.
        xlWorkSheet.Range("L1").AddComment("Don't write % sign, just write number as: 5 or 10")
        xlWorkSheet.Range("M1").AddComment("Example: GST@18%")

        xlWorkSheet.Range("A1", "N1").Font.Bold = True
        xlWorkSheet.Range("A1", "N1").Font.Size = 14
        xlWorkSheet.Columns.AutoFit()

        xlWorkBook.Save()
        xlWorkBook.Close()
        xlApp.Quit()

        ' Worksheet, workbook and application are released from innermost outward, after Quit.
        releaseObject(xlWorkSheet)
        releaseObject(xlWorkBook)
        releaseObject(xlApp)

        If MsgBox("Excel file has been saved on your Desktop." & vbNewLine & "Do you want to open it now?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "Operation Success") = _
           MsgBoxResult.Yes Then
            ' The path is wrapped in double quotes so that a desktop path containing spaces
            ' reaches Excel as one argument.
            Process.Start("excel", Chr(34) & fileName & Chr(34))
        End If

    End Sub
End Class
