Imports System.Data.SQLite

Partial Public Class frmPurchaseSaleOrder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Voucher type the order is kept under: purchase order or estimate.
    ''' </summary>
    Private ReadOnly Property orderType As String
        Get
            ' Every order number lookup, voucher prefix and saved row on this form takes its type
            ' from here, so orderTypePurchase has to be set before the form loads; Load already
            ' uses it to pick the next number.
            Return If(orderTypePurchase, _purchase_order, _estimate)
        End Get
    End Property

#Region "Loading"
    ''' <summary>
    ''' Fills the party, item, service and tax lists; an order opened for editing or duplication
    ''' is read back with its lines and tax, a new one gets the next order number.
    ''' </summary>
    Private Sub frmPurchaseSaleOrder_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' While isLoadComplete is False, computeTotals returns at once, so the control changes
        ' below that raise handlers calling it do no work; totals are worked out once, at the end
        ' of Load.
        isLoadComplete = False
        adjustForm(Me, False, True)
        fillListBoxes()
        ' itemMode has to be known before buildGrid runs, because the grid uses it to show or hide
        ' the discount and tax columns.
        itemMode = If(optSeparateDiscount.Checked, 0, 1)
        calVoucherDate.Value = Now.Date
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            isGSTIndiaOn = db.isGSTIndiaOn
            ' The tax list is filled before buildGrid, because the grid's tax column copies its
            ' choices from cmbSelectTaxAccount.Items.
            fillStrInCombo(cmbSelectTaxAccount, db.getTaxAccountDetailGivenTaxCategory(True, False))
            buildGrid()
            ' The service names have to be loaded before the saved lines are read, because each
            ' line is classed as a service or an item by looking it up in serviceName.
            loadItemsAndServices(db)
            Dim reader As SQLiteDataReader = Nothing
            ' A non-empty edit_poso_number opens a saved order. With createDuplicate set, the
            ' party, lines and amounts are copied but the date and number are not, so the copy
            ' keeps today's date and gets a fresh number further down.
            If edit_poso_number <> "" Then
                db.getPoSoDetails(edit_poso_number, reader)
                If reader.Read() Then
                    cmbSearchByDebit1.Text = reader("aname").ToString
                    If Not createDuplicate Then
                        calVoucherDate.Value = db.convertDateFromSqliteToDisplayFormat(reader("date").ToString)
                        txtVoucherNo.Text = reader("vch_no").ToString
                    End If
                    txtNarration.Text = reader("narration").ToString
                    txtTC.Text = reader("terms").ToString
                    ' Checking a radio button raises optDiscountMode_CheckedChanged, which sets
                    ' itemMode and the column visibility before any line is added, so computeRow
                    ' uses the saved mode.
                    If reader("item_mode").ToString = "0" Then optSeparateDiscount.Checked = True Else optCommonDiscount.Checked = True
                    ' Val gives 0 for a null or non-numeric value, so a missing discount shows as
                    ' zero and leaves chkDiscount unchecked.
                    txtDiscountAmount.Text = Format(CDec(Val(reader("discount").ToString)), decimalFormat)
                    chkDiscount.Checked = CDec(Val(reader("discount").ToString)) <> 0
                    txtRoundOffAmt.Text = Format(CDec(Val(reader("round_off").ToString)), decimalFormat)
                End If
                db.getDetailsFromPoSoItemTable(edit_poso_number, reader, Nothing)
                While reader.Read()
                    ' addLine first fills the item's current defaults. The saved quantity, rate,
                    ' discount, tax and description below then overwrite them.
                    Dim row As DataGridViewRow = addLine(db, reader("item").ToString, Not serviceName.Contains(reader("item").ToString))
                    row.Cells("qty").Value = Format(CDec(reader("units")), decimalFormatQty)
                    row.Cells("rate").Value = Format(CDec(reader("rate_per_unit")), decimalFormat)
                    row.Cells("discount").Value = Format(CDec(reader("discount")), decimalFormat)
                    ' The tax cell is set only when the scheme's display text is one of the
                    ' column's combo choices, so the cell never holds a value its list lacks.
                    If reader("scheme_name").ToString <> "" AndAlso cmbSelectTaxAccount.Items.Contains(db.getTaxDetails(reader("scheme_name").ToString)) Then row.Cells("tax").Value = db.getTaxDetails(reader("scheme_name").ToString)
                    row.Cells("desc").Value = reader("desc").ToString
                    ' The line value is recalculated from the saved quantity, rate, discount and
                    ' tax; it is not read back from the database.
                    computeRow(db, row)
                End While
                ' Any row in the order's tax table marks a common tax. Only the first row is read,
                ' and it ticks chkTax and selects that account.
                db.getDetailsFromPoSoTaxTable(edit_poso_number, reader)
                If reader.Read() Then
                    chkTax.Checked = True
                    cmbSelectTaxAccount.Text = db.getTaxDetails(reader("scheme_name").ToString)
                End If
            End If
            ' The number comes from the latest order of the same type, ordered by v_id. When there
            ' is no earlier order, the type's prefix followed by "0" is passed instead, so
            ' numbering starts from that value.
            If edit_poso_number = "" OrElse createDuplicate Then
                Dim cmd As New SQLiteCommand("SELECT vch_no FROM po_so_vouchers WHERE v_type = @v_type ORDER BY v_id DESC LIMIT 1;")
                cmd.Parameters.AddWithValue("@v_type", orderType)
                db.selectFromDatabase("", reader, cmd)
                txtVoucherNo.Text = db.getNextSerialVchNo(If(reader.Read(), reader(0).ToString, getVoucherPrefix(orderType, False) & "0"), "")
            End If
        Catch ex As Exception
            Dim l As New LogFile
            l.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
        ' The panels are set directly here because the CheckedChanged handlers do not fire when a
        ' check box keeps its designer value.
        panelTax.Visible = chkTax.Checked
        panelDiscount.Visible = chkDiscount.Checked
        loadControlsLanguage(Me)
        isLoadComplete = True
        ' This is the single totals pass, now that isLoadComplete lets computeTotals run.
        computeTotals()
    End Sub

    ''' <summary>
    ''' Item and service names with the texts their search boxes also match on.
    ''' </summary>
    Private Sub loadItemsAndServices(db As AppDataHelper)
        ' These six lists are parallel: index i in itemDesc, itemBarcode and itemSKU belongs to
        ' itemName(i), and serviceDesc(i) to serviceName(i). They are cleared first because this
        ' also runs after a new service is created, and the old entries would otherwise be
        ' duplicated.
        For Each l In {itemName, itemDesc, itemBarcode, itemSKU, serviceName, serviceDesc}
            l.Clear()
        Next
        Dim reader As SQLiteDataReader = Nothing
        ' ifnull turns missing fields into '', so every item adds one entry to each list and the
        ' lists stay aligned. Items with status 0 are left out, while a NULL status counts as
        ' active.
        db.selectFromDatabase("SELECT item, ifnull(item_desc,''), ifnull(barcode,''), ifnull(sku,'') FROM item_measure WHERE ifnull(status,1) <> 0 ORDER BY item;", reader, Nothing)
        While reader.Read()
            itemName.Add(reader(0).ToString) : itemDesc.Add(reader(1).ToString) : itemBarcode.Add(reader(2).ToString) : itemSKU.Add(reader(3).ToString)
        End While
        db.selectFromDatabase("SELECT service_name, ifnull(service_desc,'') FROM service ORDER BY service_name;", reader, Nothing)
        While reader.Read()
            serviceName.Add(reader(0).ToString) : serviceDesc.Add(reader(1).ToString)
        End While
        ' The search boxes get the same list objects, so they match what was just loaded.
        cmbInventoryItem1.AutoCompleteList = itemName
        cmbServices1.AutoCompleteList = serviceName
    End Sub

    ''' <summary>
    ''' Line columns; discount and tax per line only with separate discounts (item mode 0).
    ''' </summary>
    Private Sub buildGrid()
        DataGridView1.Columns.Clear()
        ' The headers are in the same order as the column names below; the first is blank because
        ' it belongs to the hidden isItem column.
        Dim headers As String() = {"", "Item", "Quantity", "Unit", "Rate", "Discount_%", "Tax", "Value", "Description"}
        For Each colName As String In {"isItem", "item", "qty", "unit", "rate", "discount", "tax", "value", "desc"}
            Dim column As DataGridViewColumn = If(colName = "tax", New DataGridViewComboBoxColumn, New DataGridViewTextBoxColumn)
            column.Name = colName
            ' The header is picked by the current column count, so the header at index i goes to
            ' the i-th column added.
            column.HeaderText = convertToSecondryLanguage(headers(DataGridView1.Columns.Count))
            column.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            ' The value column is read-only because computeRow always derives it; item and unit
            ' come from the chosen item or service.
            column.ReadOnly = {"isItem", "item", "unit", "value"}.Contains(colName)
            DataGridView1.Columns.Add(column)
        Next
        DataGridView1.Columns("isItem").Visible = False
        DataGridView1.Columns("discount").Visible = (itemMode = 0)
        DataGridView1.Columns("tax").Visible = (itemMode = 0)
        ' The tax column gets its choices copied from cmbSelectTaxAccount at the time the grid is
        ' built.
        CType(DataGridView1.Columns("tax"), DataGridViewComboBoxColumn).Items.AddRange(cmbSelectTaxAccount.Items.Cast(Of Object).ToArray)
    End Sub
#End Region

#Region "Lines and amounts"
    ''' <summary>
    ''' One unit of an item or service at its default price (purchase price on a purchase order),
    ''' with its description and, per line, its default tax.
    ''' </summary>
    Private Function addLine(db As AppDataHelper, lineName As String, isItem As Boolean) As DataGridViewRow
        ' Rows.Add returns the new row's index, which is used to fetch the row object that this
        ' function fills and returns.
        Dim row As DataGridViewRow = DataGridView1.Rows(DataGridView1.Rows.Add())
        ' The flag is stored as the text "True" or "False" in the hidden column.
        row.Cells("isItem").Value = If(isItem, "True", "False")
        row.Cells("item").Value = lineName
        row.Cells("qty").Value = Format(1, decimalFormatQty)
        row.Cells("discount").Value = Format(0, decimalFormat)
        If isItem Then
            row.Cells("unit").Value = db.getSymbol(lineName, False)
            ' orderTypePurchase chooses the item's default purchase price, or its sale price for
            ' an estimate.
            row.Cells("rate").Value = Format(db.getDefaultPurchaseSalePriceGivenItemName(lineName, orderTypePurchase), decimalFormat)
            row.Cells("desc").Value = db.getItemDescription(lineName)
            ' A default tax is put on the line only in per-line mode and only when it is one of
            ' the tax column's choices.
            Dim tax As String = db.getTaxDetails(db.getDefaultTaxAccountGivenItemName(lineName, True))
            If itemMode = 0 AndAlso cmbSelectTaxAccount.Items.Contains(tax) Then row.Cells("tax").Value = tax
        Else
            row.Cells("unit").Value = db.getSymbolOfService(lineName)
            ' A service always starts at its previous sale price, whatever the order type.
            row.Cells("rate").Value = Format(db.getPreviousSalePriceGivenServiceName(lineName, ""), decimalFormat)
            row.Cells("desc").Value = db.getServiceDescription(lineName)
        End If
        ' The line value is computed at once, so its value cell is filled before totals are
        ' summed.
        computeRow(db, row)
        Return row
    End Function

    ''' <summary>
    ''' Line value: quantity times rate, less the line discount percentage and, per line, with its
    ''' tax added.
    ''' </summary>
    Private Sub computeRow(db As AppDataHelper, row As DataGridViewRow)
        ' Example in mode 0: quantity 2 at rate 50 gives 100, and a 10 percent discount leaves 90;
        ' any line tax is then added to that 90. In mode 1 the line stays at 100, and the discount
        ' and tax are applied to the totals instead.
        Dim value As Decimal = CDec(Val(row.Cells("qty").Value)) * CDec(Val(row.Cells("rate").Value))
        If itemMode = 0 Then
            value -= value * CDec(Val(row.Cells("discount").Value)) / 100
            ' The tax cell holds display text; getTaxSchemeNameOnly reduces it to the scheme name
            ' that the tax-inclusive calculation expects.
            If CStr(row.Cells("tax").Value) <> "" Then value = db.returnTaxIncValueGivenTaxNameAndSubTotal("", value, db.getTaxSchemeNameOnly(CStr(row.Cells("tax").Value)))
        End If
        row.Cells("value").Value = Format(value, decimalFormat)
    End Sub

    ''' <summary>
    ''' Amount = sum of the lines; total = amount - discount + tax + round off.
    ''' </summary>
    Private Sub computeTotals()
        ' This skips all work while the form is loading; see Load.
        If Not isLoadComplete Then Exit Sub
        ' Val reads each line's value text, so a blank value counts as 0.
        txtAmount.Text = Format(DataGridView1.Rows.Cast(Of DataGridViewRow).Sum(Function(r) CDec(Val(r.Cells("value").Value))), decimalFormat)
        Dim afterDiscount As Decimal = CDec(Val(txtAmount.Text)) - If(chkDiscount.Checked, CDec(Val(txtDiscountAmount.Text)), 0)
        ' In mode 1 with an account chosen, tax is the chosen percentage of the amount after
        ' discount. Example: an amount of 1000, a discount of 100 and an 18 percent tax give
        ' 162.00 tax, 1062.00 after tax and, with a round off of -0.50, a total of 1061.50. When
        ' chkTax is checked in mode 0, txtTaxAmount is left as it is.
        If chkTax.Checked AndAlso itemMode = 1 AndAlso cmbSelectTaxAccount.Text <> "" Then
            Dim db As New AppDataHelper
            Try
                db.openDatabase("")
                txtTaxAmount.Text = Format(afterDiscount * db.getTaxPercentage(db.getTaxSchemeNameOnly(cmbSelectTaxAccount.Text)) / 100, decimalFormat)
            Catch ex As Exception
                Dim l As New LogFile
                l.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
            Finally
                db.closeDatabase()
            End Try
        ElseIf Not chkTax.Checked Then
            txtTaxAmount.Text = Format(0, decimalFormat)
        End If
        txtAmountAfterTax.Text = Format(afterDiscount + CDec(Val(txtTaxAmount.Text)), decimalFormat)
        txtTotalAmount.Text = Format(CDec(Val(txtAmountAfterTax.Text)) + CDec(Val(txtRoundOffAmt.Text)), decimalFormat)
    End Sub

    ''' <summary>
    ''' Nothing happens unless the trimmed text exactly matches a known name (List.Contains is
    ''' case-sensitive). After the line is added, the box is cleared and the totals are redone.
    ''' </summary>
    Private Sub addFromBox(box As TextBox, names As List(Of String), isItem As Boolean)
        If Not names.Contains(Trim(box.Text)) Then Exit Sub
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            addLine(db, Trim(box.Text), isItem)
        Catch ex As Exception
            Dim l As New LogFile
            l.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
        box.Text = ""
        computeTotals()
    End Sub

    ''' <summary>
    ''' Only e.RowIndex is used, so the column does not matter; optDiscountMode_CheckedChanged
    ''' relies on this when it passes column 0.
    ''' </summary>
    Private Sub DataGridView1_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            computeRow(db, DataGridView1.Rows(e.RowIndex))
        Catch ex As Exception
            Dim l As New LogFile
            l.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
        computeTotals()
    End Sub

    Private Sub DataGridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyDown
        ' Delete removes the current line only when no cell is being edited, so inside a cell the
        ' key still deletes text.
        If e.KeyCode <> Keys.Delete OrElse DataGridView1.CurrentRow Is Nothing OrElse DataGridView1.IsCurrentCellInEditMode Then Exit Sub
        DataGridView1.Rows.Remove(DataGridView1.CurrentRow)
        computeTotals()
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Common discount and tax (mode 1) or per-line ones (mode 0); the lines are worked out again.
    ''' </summary>
    Private Sub optDiscountMode_CheckedChanged(sender As Object, e As EventArgs) Handles optCommonDiscount.CheckedChanged, optSeparateDiscount.CheckedChanged
        ' Switching modes raises CheckedChanged on both radio buttons; the one being unchecked
        ' exits here, so the work runs once.
        If Not CType(sender, RadioButton).Checked Then Exit Sub
        itemMode = If(optSeparateDiscount.Checked, 0, 1)
        ' The radio buttons can change before buildGrid has added the columns; the mode is still
        ' recorded, and the columns are shown or hidden once the grid is built.
        If DataGridView1.Columns.Count = 0 Then Exit Sub
        DataGridView1.Columns("discount").Visible = (itemMode = 0)
        DataGridView1.Columns("tax").Visible = (itemMode = 0)
        For Each row As DataGridViewRow In DataGridView1.Rows
            ' Each row goes through the cell-end-edit handler, which recalculates it under the new
            ' mode with its own database connection and redoes the totals after it.
            DataGridView1_CellEndEdit(DataGridView1, New DataGridViewCellEventArgs(0, row.Index))
        Next
        computeTotals()
    End Sub

    Private Sub chkDiscount_CheckedChanged(sender As Object, e As EventArgs) Handles chkDiscount.CheckedChanged
        panelDiscount.Visible = chkDiscount.Checked
        computeTotals()
    End Sub

    ''' <summary>
    ''' Checking tax, picking a tax account and the calculate button all show or hide the tax panel
    ''' and redo the totals.
    ''' </summary>
    Private Sub chkTax_CheckedChanged(sender As Object, e As EventArgs) Handles chkTax.CheckedChanged, cmbSelectTaxAccount.SelectedIndexChanged, cmdCalculateTax.Click
        panelTax.Visible = chkTax.Checked
        computeTotals()
    End Sub

    ''' <summary>
    ''' Totals are recalculated on every keystroke in the discount or round-off box.
    ''' </summary>
    Private Sub amount_TextChanged(sender As Object, e As EventArgs) Handles txtDiscountAmount.TextChanged, txtRoundOffAmt.TextChanged
        computeTotals()
    End Sub

    Private Sub cmdCalculateDiscountPercentage_Click(sender As Object, e As EventArgs) Handles cmdCalculateDiscountPercentage.Click
        ' The percentage applies to the line amount. Example: 5 percent of 1000 gives 50.00.
        ' Setting txtDiscountAmount raises its TextChanged handler, which redoes the totals.
        txtDiscountAmount.Text = Format(CDec(Val(txtAmount.Text)) * CDec(Val(txtDiscountPercentage.Text)) / 100, decimalFormat)
        txtDiscountAmount.Focus()
    End Sub
#End Region

#Region "Saving"
    ''' <summary>
    ''' Writes the order with its lines and tax in one transaction (an order being edited is
    ''' replaced); returns the order's id, or -1 when nothing was saved.
    ''' </summary>
    Private Function saveOrder() As Integer
        ' The party has to be one of the listed account names, compared after trimming.
        If Not accNameList.Contains(Trim(cmbSearchByDebit1.Text)) Then
            MsgBox(convertToSecondryLanguage("1013") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1013", PurchaseSaleOrder_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            cmbSearchByDebit1.Focus()
            Return -1
        End If
        If DataGridView1.Rows.Count = 0 Then
            MsgBox(convertToSecondryLanguage("1018") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1018", PurchaseSaleOrder_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            cmbInventoryItem1.Focus()
            Return -1
        End If
        Dim vId As Integer = -1
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            ' When any step throws, the transaction is disposed without Commit and SQLite rolls it
            ' back, so an edited order is never left deleted without its replacement.
            Using tr As SQLiteTransaction = db.con.BeginTransaction
                ' An edit deletes the old order and inserts it again. A duplicate leaves the
                ' original in place.
                If edit_poso_number <> "" AndAlso Not createDuplicate Then db.deletePurchaseSaleOrder(edit_poso_number)
                db.insertIntoPoSoVouchersTable(Trim(cmbSearchByDebit1.Text), db.convertDateFromDisplayToSqliteFormat(calVoucherDate.Value.Date), CDec(Val(txtTotalAmount.Text)), txtNarration.Text, txtTC.Text,
                                               Trim(txtVoucherNo.Text), orderType, itemMode, If(chkDiscount.Checked, CDec(Val(txtDiscountAmount.Text)), 0), CDec(Val(txtRoundOffAmt.Text)))
                ' The largest order id is taken as the id of the row just inserted, and the lines,
                ' tax and document are all stored under it.
                vId = db.getMaxPoSoId()
                For Each row As DataGridViewRow In DataGridView1.Rows
                    ' The tax is stored as the scheme name only, or as an empty string when the
                    ' line has no tax.
                    db.insertIntoPoSoItemTable(vId, CStr(row.Cells("item").Value), CDec(Val(row.Cells("rate").Value)), CDec(Val(row.Cells("qty").Value)), CDec(Val(row.Cells("discount").Value)),
                                               If(CStr(row.Cells("tax").Value) = "", "", db.getTaxSchemeNameOnly(CStr(row.Cells("tax").Value))), itemMode, CStr(row.Cells("desc").Value))
                Next
                ' This uses the same condition as computeTotals; Load later reads this row back to
                ' tick chkTax.
                If chkTax.Checked AndAlso itemMode = 1 AndAlso cmbSelectTaxAccount.Text <> "" Then db.insertIntoPoSoTaxTable(vId, db.getTaxSchemeNameOnly(cmbSelectTaxAccount.Text), CDec(Val(txtTaxAmount.Text)))
                ' The document is stored under the key "poso_" followed by the order id.
                If txtReferenceDoc.Text <> "" Then db.addReferenceDoc("poso_" & vId, txtReferenceDoc.Text)
                tr.Commit()
            End Using
        Catch ex As Exception
            ' -1 tells the caller that nothing was committed.
            vId = -1
            Dim l As New LogFile
            l.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
        Return vId
    End Function

    ''' <summary>
    ''' Four save commands share this handler. Only the two save-and-view commands build the order's
    ''' HTML and show it modally in frmSalesInvoice before this form closes.
    ''' </summary>
    Private Sub cmdSaveCreateVoucher_Click(sender As Object, e As EventArgs) Handles cmdSaveCreateVoucher.Click, SaveToolStripMenuItem.Click, cmdSaveAndView.Click, SaveAndViewToolStripMenuItem.Click
        Dim vId As Integer = saveOrder()
        If vId = -1 Then Exit Sub
        If sender Is cmdSaveAndView OrElse sender Is SaveAndViewToolStripMenuItem Then
            Dim db As New AppDataHelper
            Dim html As String = ""
            Try
                db.openDatabase("")
                html = db.generatePOSOOrderHTML(vId, orderTypePurchase)
            Finally
                db.closeDatabase()
            End Try
            Dim rep As New AppReports
            rep.displayReport(html, frmSalesInvoice.webSalesInvoice)
            frmSalesInvoice.printDirectly = False
            frmSalesInvoice.ShowDialog(Me)
        End If
        ' DialogResult OK tells the window that opened this one that an order was saved.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click, ExitToolStripMenuItem.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub
#End Region

#Region "Creating masters"
    Private Sub NewAccount_Click(sender As Object, e As EventArgs) Handles NewCustomerToolStripMenuItem.Click, NewSupplierToolStripMenuItem.Click, CreateAccountToolStripMenuItem.Click
        frmCreateAccount.alterAccount = False
        ' A new customer preselects the debtors group and a new supplier the creditors group; the
        ' generic command preselects none. The value is reset afterwards so later opens do not
        ' inherit it.
        frmCreateAccount.selectAccountType = If(sender Is NewCustomerToolStripMenuItem, _group_debtors, If(sender Is NewSupplierToolStripMenuItem, _group_creaditors, ""))
        If frmCreateAccount.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ' The account lists are emptied before fillListBoxes refills them, then the new
            ' account is put in the party box.
            accNameList.Clear() : accPhoneList.Clear() : accEmailList.Clear()
            fillListBoxes()
            cmbSearchByDebit1.Text = Trim(frmCreateAccount.txtAccountName.Text)
        End If
        frmCreateAccount.selectAccountType = ""
    End Sub

    Private Sub NewServiceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NewServiceToolStripMenuItem.Click, ToolStripButton8.Click
        frmCreateService.oldServiceName = ""
        If frmCreateService.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            ' The lists are reloaded so the new service shows up in search and counts as a service
            ' when lines are read.
            loadItemsAndServices(db)
        Finally
            db.closeDatabase()
        End Try
    End Sub

    Private Sub NewTaxAccountToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NewTaxAccountToolStripMenuItem.Click
        If frmCreateTaxAccount.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            ' The tax list is refilled so the new account can be chosen in cmbSelectTaxAccount.
            fillStrInCombo(cmbSelectTaxAccount, db.getTaxAccountDetailGivenTaxCategory(True, False))
        Finally
            db.closeDatabase()
        End Try
    End Sub

    Private Sub AddServiceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddServiceToolStripMenuItem.Click
        cmbServices1.Focus()
    End Sub
#End Region

#Region "Pictures and documents"
    Private Sub cmdBrowseItemImage_Click(sender As Object, e As EventArgs) Handles cmdBrowseItemImage.Click
        If OpenFileDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then txtReferenceDoc.Text = OpenFileDialog1.FileName
    End Sub

    Private Sub cmdDeleteItemImage_Click(sender As Object, e As EventArgs) Handles cmdDeleteItemImage.Click
        txtReferenceDoc.Text = ""
    End Sub

    ''' <summary>
    ''' Shows the order's document, or the picture of the item in the item box.
    ''' </summary>
    Private Sub cmdViewItemImage_Click(sender As Object, e As EventArgs) Handles cmdViewItemImage.Click, cmdViewPhotoOfItem.LinkClicked
        ' By default this shows the order's own document. The photo link instead looks up the
        ' stored document of the item in the item box.
        Dim docPath As String = txtReferenceDoc.Text
        If sender Is cmdViewPhotoOfItem Then
            If Not itemName.Contains(Trim(cmbInventoryItem1.Text)) Then Exit Sub
            Dim db As New AppDataHelper
            Try
                db.openDatabase("")
                docPath = db.fetchReferenceDoc(Trim(cmbInventoryItem1.Text), False)
            Finally
                db.closeDatabase()
            End Try
        End If
        ' Nothing happens when there is no path or the file does not exist; otherwise the file is
        ' selected in Explorer.
        If docPath = "" OrElse Not IO.File.Exists(docPath) Then Exit Sub
        Dim rep As New AppReports
        rep.selectFileNameInExplorer(docPath)
    End Sub

    Private Sub lblItemHistory_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblItemHistory.LinkClicked
        If Not itemName.Contains(Trim(cmbInventoryItem1.Text)) Then Exit Sub
        ' The party is passed only when it is a valid account; otherwise it is left empty.
        frmItemHistory.partyName = If(accNameList.Contains(Trim(cmbSearchByDebit1.Text)), Trim(cmbSearchByDebit1.Text), "")
        frmItemHistory.itemName = Trim(cmbInventoryItem1.Text)
        frmItemHistory.ShowDialog(Me)
    End Sub
#End Region

#Region "Search boxes, focus and keys"
    Private Sub searchBox_BeforeDisplayingAutoComplete(sender As Object, e As clsCustomAutoCompleteTextbox.clsAutoCompleteEventArgs) Handles cmbInventoryItem1.BeforeDisplayingAutoComplete, cmbServices1.BeforeDisplayingAutoComplete, cmbSearchByDebit1.BeforeDisplayingAutoComplete
        Dim searchText As String = CType(sender, TextBox).Text.ToLower
        Dim names As List(Of String) = If(sender Is cmbInventoryItem1, itemName, If(sender Is cmbServices1, serviceName, accNameList))
        Dim others As List(Of String)() = If(sender Is cmbInventoryItem1, {itemDesc, itemSKU, itemBarcode}, If(sender Is cmbServices1, {serviceDesc}, {accPhoneList}))
        ' The match is a case-insensitive substring test on the name or on the item's description,
        ' SKU or barcode at the same index (or the account's phone number). The list offered
        ' always holds names. Example: typing "blu" lists every item whose name or barcode
        ' contains it.
        e.AutoCompleteList = Enumerable.Range(0, names.Count).Where(Function(i) names(i).ToLower.Contains(searchText) OrElse others.Any(Function(l) l(i).ToLower.Contains(searchText))).Select(Function(i) names(i)).ToList
        ' The first match is preselected.
        e.SelectedIndex = 0
    End Sub

    Private Sub searchBox_itemExists(searchItemName As String, selectedItemName As String, ByRef response As Boolean) Handles cmbInventoryItem1.itemExists, cmbServices1.itemExists, cmbSearchByDebit1.itemExists
        ' A name counts as existing if it is in any of the three lists, whichever box raised the
        ' event.
        response = itemName.Contains(selectedItemName) OrElse serviceName.Contains(selectedItemName) OrElse accNameList.Contains(selectedItemName)
    End Sub

    ''' <summary>
    ''' Picking an item adds it as a line straight away; picking a party moves on to the narration.
    ''' Services are added through Enter or Tab instead.
    ''' </summary>
    Private Sub searchBox_ItemSelected(sender As Object, e As Object) Handles cmbInventoryItem1.ItemSelected, cmbSearchByDebit1.ItemSelected
        If sender Is cmbInventoryItem1 Then
            addFromBox(cmbInventoryItem1, itemName, True)
        Else
            txtNarration.Focus()
        End If
    End Sub

    Private Sub searchBox_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles cmbInventoryItem1.PreviewKeyDown, cmbServices1.PreviewKeyDown
        ' Tab is treated as an input key so that field_KeyDown receives it and can add the typed
        ' line.
        If e.KeyData = Keys.Tab Then e.IsInputKey = True
    End Sub

    Private Sub field_GotFocus(sender As Object, e As EventArgs) Handles chkDiscount.GotFocus, cmbInventoryItem1.GotFocus, cmbSearchByDebit1.GotFocus, cmbServices1.GotFocus, optCommonDiscount.GotFocus,
            optSeparateDiscount.GotFocus, txtDiscountAmount.GotFocus, txtDiscountPercentage.GotFocus, txtRoundOffAmt.GotFocus,
            txtVoucherNo.GotFocus
        controlGotFocus(sender)
    End Sub

    Private Sub field_LostFocus(sender As Object, e As EventArgs) Handles chkDiscount.LostFocus, cmbInventoryItem1.LostFocus, cmbSearchByDebit1.LostFocus, cmbServices1.LostFocus, optCommonDiscount.LostFocus,
            optSeparateDiscount.LostFocus, txtDiscountAmount.LostFocus, txtDiscountPercentage.LostFocus, txtRoundOffAmt.LostFocus,
            txtVoucherNo.LostFocus
        controlLostFocus(sender)
    End Sub

    ''' <summary>
    ''' Enter adds the typed item or service as a line, elsewhere it moves to the next field;
    ''' Shift+Enter goes back.
    ''' </summary>
    Private Sub field_KeyDown(sender As Object, e As KeyEventArgs) Handles chkDiscount.KeyDown, cmbInventoryItem1.KeyDown, cmbSearchByDebit1.KeyDown, cmbServices1.KeyDown, txtDiscountAmount.KeyDown,
            txtDiscountPercentage.KeyDown, txtVoucherNo.KeyDown
        ' The handler reacts only to Enter, and to Tab in the item and service boxes.
        If e.KeyCode <> Keys.Enter AndAlso Not (e.KeyCode = Keys.Tab AndAlso (sender Is cmbInventoryItem1 OrElse sender Is cmbServices1)) Then Exit Sub
        If sender Is cmbInventoryItem1 AndAlso itemName.Contains(Trim(cmbInventoryItem1.Text)) Then
            addFromBox(cmbInventoryItem1, itemName, True)
        ElseIf sender Is cmbServices1 AndAlso serviceName.Contains(Trim(cmbServices1.Text)) Then
            addFromBox(cmbServices1, serviceName, False)
        Else
            ' When Modifiers is exactly Shift, focus moves backwards. Enter or Tab on text that
            ' matches nothing just moves to the next field.
            SelectNextControl(CType(sender, Control), e.Modifiers <> Keys.Shift, True, True, True)
        End If
        ' The key is suppressed so Enter does not go on to the control after it is handled.
        e.SuppressKeyPress = True
    End Sub

    Private Sub frmPurchaseSaleOrder_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        For Each box In {cmbInventoryItem1, cmbServices1, cmbSearchByDebit1}
            ' Any open autocomplete list is hidden when the form loses focus.
            box.DoHideAuto()
        Next
    End Sub

    Private Sub frmPurchaseSaleOrder_HelpRequested(sender As Object, hlpevent As HelpEventArgs) Handles Me.HelpRequested
        Help.ShowHelp(Me, "BookKeeperHelp.chm", HelpNavigator.Topic, "Estimate.htm")
    End Sub

    Private Sub frmPurchaseSaleOrder_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        adjustForm(Me, False, True)
    End Sub
#End Region

End Class
