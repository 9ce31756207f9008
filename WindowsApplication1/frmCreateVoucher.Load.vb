' Loads the voucher-entry form: it checks permission, reads company settings and lists from the
' database, then fills the form from the source the shared flags name: selected order numbers, an
' existing voucher opened for editing or used as the source of a duplicate, conversion or return,
' or a linked invoice id. Each database step opens an AppDataHelper inside its own Try, logs any
' exception and closes the helper in Finally, so a failure ends only that block. Source flags and
' the edit number are reset near the end, so the remaining steps treat a copied voucher as new.
Imports System.Data.SQLite

Partial Public Class frmCreateVoucher
    Inherits Form

    Private Sub frmCreateVoucher_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Duplicates, purchase-to-sale conversions and returns produce a new voucher. The
        ' permission check and the step below therefore get an empty number, so they treat it as a
        ' new entry instead of an edit of the source voucher; conversions and returns take the
        ' target type, which the caller left at the source voucher's type.
        Dim voucherValueToBeSendToCheckPermission = edit_voucher_no_string
        ' A duplicate clears only the number and leaves voucherTypeForCreateVoucher alone. The
        ' permission check therefore sees a new voucher of the source voucher's own type.
        If createDuplicate Then
            voucherValueToBeSendToCheckPermission = ""
        End If

        ' This runs before the return check below, so if both kinds of flag were set, the return
        ' block would overwrite the type chosen here.
        If convertPurchaseToSale Then
            voucherValueToBeSendToCheckPermission = ""
            voucherTypeForCreateVoucher = _v_type_sales
        End If

        ' The If expression picks the sales-return type whenever createSaleReturnFromSale is True.
        ' For example, if both return flags were set, the type becomes _v_type_sr and the purchase
        ' flag is ignored for the permission check.
        If createSaleReturnFromSale OrElse createPurchaseReturnFromPurchase Then
            voucherValueToBeSendToCheckPermission = ""
            voucherTypeForCreateVoucher = If(createSaleReturnFromSale, _v_type_sr, _v_type_pr)
        End If

        ' The final True argument is passed only on this form-level check; the modifyRate check
        ' further down passes False. On refusal the form hides and closes, and BeginInvoke queues
        ' Dispose on the message loop so it runs after this Load handler has returned rather than
        ' inside it. Exit Sub skips every later step.
        If Not checkPermisions(Me.Name, voucherValueToBeSendToCheckPermission, voucherTypeForCreateVoucher, voucherSubTypeForCreateVoucher, True) Then
            Me.Hide()
            Me.Close()
            Me.BeginInvoke(New MethodInvoker(AddressOf Dispose))
            Exit Sub
        End If

        ' roundOffFound becomes True only when the combined voucher table holds a Round Off line,
        ' and it decides whether txtRoundOff is overwritten with that amount. deleted keeps the
        ' result of deleteFile.
        Dim roundOffFound As Boolean = False
        Dim deleted As Boolean = False
        ' Only a real edit reaches deleteFile, because duplicates, conversions and returns emptied
        ' the number above. When deleteFile returns False, the form reports it and closes in the
        ' same Hide, Close and deferred-Dispose order as a refused permission.
        If Not voucherValueToBeSendToCheckPermission = "" Then
            deleted = deleteFile(voucherTypeForCreateVoucher, voucherValueToBeSendToCheckPermission, False)
            If Not deleted Then
                ' Admin2 users and web mode see the modal frmAdmin2Message owned by this form. All
                ' others get a message box whose text and error code both come from the same
                ' message code plus this form's code constant.
                If (isAdmin2 OrElse isBKWebModeEnabled) Then
                    frmAdmin2Message.ShowDialog(Me)
                Else
                    MsgBox(convertToSecondryLanguage("1022") + vbCrLf + vbCrLf + "ERRCODE: " + getErrorCode("1022", CreateVoucher_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                End If
                Me.Hide()
                Me.Close()
                Me.BeginInvoke(New MethodInvoker(AddressOf Dispose))
                Exit Sub
            End If
        Else
            'Generating company db for bk web with most updated data
            If isBKWebModeEnabled AndAlso My.MySettings.Default.sync_frequency Then
                ' For a new voucher in web mode with the sync setting on, the company database is
                ' regenerated before anything else is loaded. The wait cursor covers only that
                ' call and is put back right after it.
                Me.Cursor = Cursors.WaitCursor
                'Passing the file name without file extension
                generateCompanyDbForBKWebWithLatestData(IO.Path.GetFileNameWithoutExtension(frmNewMainMenu.fname), False)
                Me.Cursor = Cursors.Default
            End If
        End If

        'Added to make label9 at centre in case of combined vouchers. in absence of editing, this label will be at centre so no harm
        Label9.Left = CInt(Me.Width / 2 - Label9.Width / 2)
        ' Centring uses half the form width minus half the control width. For example, a form 1000
        ' wide and a panel 300 wide give Left = 500 - 150 = 350. CInt rounds any half value.
        panelGSTTaxLocalInterstate.Left = CInt(Me.Width / 2 - panelGSTTaxLocalInterstate.Width / 2)

        ' The single-series setting near the end of this handler can make the number read-only
        ' again even when allowVoucherNoEditing is True.
        txtInvoiceNo.ReadOnly = Not allowVoucherNoEditing

        ' The Nepali-date choice is copied from the main menu's check item at load time, so
        ' toggling it later does not change an open form.
        displayNepaliDate = frmNewMainMenu.DisplayNepaliDateToolStripMenuItem.Checked
        'condition to set default width in case of nepali date
        If displayNepaliDate Then
            ' With Nepali dates, both pickers switch to the custom format typed in the main menu's
            ' date-format combo and get narrower widths (160 and 140), leaving room for
            ' txtNepaliDate beside them.
            txtNepaliDate.Visible = True
            calVoucherDate.Format = DateTimePickerFormat.Custom
            calVoucherDate.CustomFormat = frmNewMainMenu.cmbDateFormat.Text
            calVoucherDate.Width = 160
            calVoucherDueDate.Format = DateTimePickerFormat.Custom
            calVoucherDueDate.CustomFormat = frmNewMainMenu.cmbDateFormat.Text
            calVoucherDueDate.Width = 140
        Else
            ' Without Nepali dates the pickers keep their current format and get the wider widths
            ' 275 and 250.
            txtNepaliDate.Visible = False
            calVoucherDate.Width = 275
            calVoucherDueDate.Width = 250
        End If

        ' -1 means no discount mode has been read yet. The edit path replaces it with the stored
        ' item_mode; the later checks act only on 1 and 0, so -1 leaves the discount radio buttons
        ' as the designer set them.
        itemMode = -1

        Dim con As Control
        ' Me.Controls holds only the form's direct children, so text boxes and combos inside
        ' panels are not whitened here. The three amount boxes are given a white background
        ' separately near the end.
        For Each con In Me.Controls
            If TypeOf con Is TextBox Or TypeOf con Is ComboBox Then
                con.BackColor = Color.White
            End If
        Next

        ' The Hashtable constructor copies the given dictionary, which is empty, so each load
        ' starts with no batches. Keys are batch hash keys (srno strings) and values are
        ' ArrayLists of batchDetailStruct, one per batch line.
        hashBatch = New Hashtable(New Dictionary(Of String, batchDetailStruct))

        Dim logTextFile As New LogFile
        logTextFile.writetolog("entering - frmCreateVoucher_Load()", False, False)
        logTextFile.writetolog("edit_voucher_no_string : " + edit_voucher_no_string, False, False)
        ' An empty order list is turned into Nothing, so the order-conversion block further down
        ' needs only an IsNothing test. Only the first order number is logged.
        If IsNothing(edit_order_no_string) OrElse Not edit_order_no_string.Count > 0 Then
            edit_order_no_string = Nothing
            logTextFile.writetolog("edit_order_no_string : ", False, False)
        Else
            logTextFile.writetolog("edit_order_no_string : " + edit_order_no_string(0).ToString, False, False)
        End If
        logTextFile.writetolog("create duplicate : " & createDuplicate, False, False)
        logTextFile.writetolog("make recurring : " & makeRecurringVoucher, False, False)

        ' Each box gets the Integer 0, which is converted to the text "0". Any exception from
        ' these assignments is swallowed and the load carries on.
        Try
            txtAmount.Text = 0
            txtDiscountAmount.Text = 0
            txtOtherCharges.Text = 0
        Catch ex As Exception
            'do nothing
        End Try

        ' These are the values for a new voucher. The edit path reads the stored coordinates and
        ' time stamp instead, and only a true edit clears setCurrentTimeStamp.
        latitude = 0
        longitude = 0
        setCurrentTimeStamp = True

        ' The same DbTest object is reused for several separate open/close blocks further down,
        ' each opened with an empty argument.
        Dim DbTest As New AppDataHelper
        Try
            DbTest.openDatabase("")
            ' The company flags read here steer later steps: enableWarehouse shows the
            ' warehouse-quantity label, and isGSTIndiaOn controls the GST panel and the
            ' local/interstate choice.
            enableWarehouse = DbTest.isWarehouse
            lblWarehouseWiseQty.Visible = enableWarehouse
            isGSTIndiaOn = DbTest.isGSTIndiaOn
            isComposition = DbTest.isCompositionIndia
            isCompanyWithInventory = DbTest.isCompanyWithInventory

            If voucherTypeForCreateVoucher = "Sales" OrElse voucherTypeForCreateVoucher = "Purchase" Then
                ' The item-history label is set only for Sales and Purchase. For other types it
                ' keeps its designer visibility.
                lblItemHistory.Visible = (isAdmin Or isAdmin2)
            End If

            ' Multiple pricing applies only to Sales, and only when the multi-rate setting is on.
            ' Every other type resets useMultiplePricing to False.
            If My.MySettings.Default.TransactionSettings_enableMultiRate AndAlso voucherTypeForCreateVoucher = "Sales" Then
                useMultiplePricing = True
            Else
                useMultiplePricing = False
            End If

            ' Round off is used only for the four trading types. It starts as a formatted zero,
            ' and IsRoundOffRequired later decides whether the round-off box and its label are
            ' visible.
            If voucherTypeForCreateVoucher = "Sales" OrElse voucherTypeForCreateVoucher = "Purchase" OrElse voucherTypeForCreateVoucher = "Purchases Return" OrElse voucherTypeForCreateVoucher = "Sales Return" Then
                IsRoundOffRequired = True
                txtRoundOff.Text = Format(0, decimalFormat)
            End If

            ' MaxDate is today's date without a time. MinDate is the start of the financial year,
            ' or today when backdating is off. The due-date picker inherits the same lower bound.
            ' If any of these assignments throws, the Catch logs it and the rest of this block is
            ' skipped, including the voucher-type list.
            calVoucherDate.MaxDate = New Date(Year(Now), Month(Now), Now.Day)
            calVoucherDate.MinDate = DbTest.convertDateFromSqliteToDisplayFormat(DbTest.getFinYr)
            If Not allowBackdatedVouchers Then
                calVoucherDate.MinDate = Now.Date
            End If
            calVoucherDueDate.MinDate = calVoucherDate.MinDate

            ' The 16-slot array is replaced at once by the returned list; only the returned values
            ' reach cmbVoucherType.
            Dim arrListVtype(15) As String
            arrListVtype = DbTest.getVoucherTypeList()

            fillStrInCombo(cmbVoucherType, arrListVtype)

            ' This fills the shared bgnDateString and endDateString. They are fetched again near
            ' the end of this handler.
            DbTest.getStartDateAndEndDateForSelectedFinancialYear(bgnDateString, endDateString)
        Catch ex As Exception
            logTextFile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") + vbCrLf + ex.Message + vbCrLf + convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            DbTest.closeDatabase()
        End Try

        ' These two fills run between the database blocks while DbTest is closed.
        fillServiceAndItemListBox()
        fillInvAvailableQtyDetail()

        Try
            DbTest.openDatabase("")
            ' A new voucher defaults to the latest voucher date in the database, or to MaxDate
            ' (today) when there are no vouchers. Assigning a date outside the picker's range
            ' throws, and the inner Catch falls back to today. For example, with backdating off
            ' MinDate is today, so a last voucher dated last month fails and the date becomes
            ' today.
            Dim maxDate As String = DbTest.getMaxVoucherDate
            If maxDate = "" Then
                calVoucherDate.Value = calVoucherDate.MaxDate
            Else
                Try
                    'if max date return 18-05-1999, problem raised when calvoucherdate.maxdate is set to 18-05-1999 from 2014, cannot set value to calvoucherdate when maxdate is less than mindate
                    calVoucherDate.Value = DbTest.convertDateFromSqliteToDisplayFormat(DbTest.getMaxVoucherDate)
                Catch ex As Exception
                    calVoucherDate.Value = calVoucherDate.MaxDate
                End Try
            End If

            ' The GST panel is hidden first and shown again only for the four trading types, so
            ' other voucher types never show it.
            If isGSTIndiaOn Then
                panelGSTTaxLocalInterstate.Visible = False
                If voucherTypeForCreateVoucher = "Sales" OrElse voucherTypeForCreateVoucher = "Purchase" OrElse voucherTypeForCreateVoucher = "Sales Return" OrElse voucherTypeForCreateVoucher = "Purchases Return" Then
                    panelGSTTaxLocalInterstate.Visible = True
                    ' The natures of transaction the voucher type offers; an edited voucher's own is set later.
                    cmbNatureOfTransaction.Items.Clear()
                    cmbNatureOfTransaction.Items.AddRange(getListOfNatureOfTransaction(voucherTypeForCreateVoucher).ToArray())
                    ' The first nature of transaction is preselected; an edited voucher's stored
                    ' nature replaces it later.
                    cmbNatureOfTransaction.SelectedIndex = 0
                End If
            End If

            ' The upper bound MAX_TAX_LIST gives MAX_TAX_LIST + 1 slots. For types other than the
            ' four trading ones, the array keeps its unset elements when it is handed to the tax
            ' combo.
            Dim arrListAccntNames(GlobalDefines.MAX_TAX_LIST) As String

            ' For Default, the first voucher type is picked; the same selection is made again
            ' after this block.
            If voucherTypeForCreateVoucher = "Default" Then
                cmbVoucherType.SelectedIndex = 0
            Else
                If voucherTypeForCreateVoucher = "Sales" OrElse voucherTypeForCreateVoucher = "Sales Return" OrElse voucherTypeForCreateVoucher = "Purchase" OrElse voucherTypeForCreateVoucher = "Purchases Return" Then
                    ' Tax accounts are filtered by the local/interstate radio as it stands at this
                    ' moment, before any edited voucher or order has set it.
                    arrListAccntNames = DbTest.getTaxAccountDetailGivenTaxCategory(optGSTTaxTypeLocal.Checked, False)
                End If
            End If

            ' The first tax account is selected so the combo is not blank. Order and edit loading
            ' may later replace it with the source's scheme.
            fillStrInCombo(cmbSelectTaxAccount, arrListAccntNames)
            selectFirstItemInCombo(cmbSelectTaxAccount)
        Catch ex As Exception
            logTextFile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") + vbCrLf + ex.Message + vbCrLf + convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            DbTest.closeDatabase()
        End Try

        ' A specific type is fixed: the combo takes the type's text and both the combo and its
        ' label are hidden, so the user cannot switch types. Only Default leaves the selector
        ' visible.
        If voucherTypeForCreateVoucher = "Default" Then
            cmbVoucherType.SelectedIndex = 0
        Else
            cmbVoucherType.Text = voucherTypeForCreateVoucher
            lblVoucherType.Visible = False
            cmbVoucherType.Visible = False

        End If

        ' This is the order-conversion path. The first order supplies the header (account, amount,
        ' discount mode, narration, round off) and the tax scheme. Any further orders add only
        ' narration lines, while items from all orders are read together.
        If Not IsNothing(edit_order_no_string) Then
            '**IDENTICAL **
            If edit_order_no_string(0).ToString <> "" Then

                ' Tax starts unchecked and is checked again only if the order's tax table returns
                ' a row.
                chkTax.Checked = False

                Dim cash_amount As Decimal = 0
                Dim rdr As SQLiteDataReader = Nothing
                Dim accountName As String = ""
                Dim dt As String = ""
                Dim narration As String = ""
                Dim manualRoundOff As Decimal = 0

                Try
                    DbTest.openDatabase("")
                    ' The reader is filled through the ByRef argument with the first order's
                    ' header.
                    DbTest.getPoSoDetails(edit_order_no_string(0).ToString, rdr)
                    'DEBIT
                    Dim item_mode As Integer = 1
                    If rdr.Read Then
                        accountName = rdr("aname").ToString
                        dt = rdr("date").ToString
                        cash_amount = Convert.ToDecimal(rdr("amount").ToString)
                        narration = rdr("narration").ToString
                        Decimal.TryParse(rdr("round_off").ToString, manualRoundOff)

                        ' NULL item_mode counts as common discount (1). A stored 0 selects the
                        ' separate per-item discount option and 1 selects the common option. Any
                        ' other value keeps 1 and leaves the radio buttons untouched.
                        If IsDBNull(rdr("item_mode")) Then
                            item_mode = 1
                        Else
                            If rdr("item_mode").ToString = 0 Then
                                item_mode = 0
                                optSeparateDiscount.Checked = True
                            ElseIf rdr("item_mode").ToString = 1 Then
                                item_mode = 1
                                optCommonDiscount.Checked = True
                            ElseIf rdr("item_mode").ToString = "" Then
                                item_mode = 1
                                optCommonDiscount.Checked = True
                            End If
                        End If

                        ' In common mode the header discount is shown. chkDiscount is checked only
                        ' when the amount is non-zero; an unparsable value parses as 0 and leaves
                        ' it unchecked.
                        If item_mode = 1 Then
                            Dim tmpDiscount As Decimal = 0
                            Decimal.TryParse(rdr("discount").ToString, tmpDiscount)
                            If tmpDiscount = 0 Then
                                chkDiscount.Checked = False
                            Else
                                chkDiscount.Checked = True
                            End If
                            txtDiscountAmount.Text = tmpDiscount.ToString(decimalFormat)
                        End If

                        ' A Sundry Creditors account marks a purchase order, so the account goes
                        ' to the credit side with the purchase-conversion narration prefix. Any
                        ' other account goes to the debit side with the estimate prefix. The
                        ' narration reads: prefix, ": ", the order's vch_no, ", ", then the
                        ' order's own narration.
                        If DbTest.getAccountType(accountName) = "Sundry Creditors" Then
                            cmbSearchToCredit1.Text = accountName
                            txtNarration.Text = My.MySettings.Default.Footer_NarrationWhileConvertingPOToPurchase + ": " & rdr("vch_no") & ", " & narration
                        Else
                            cmbSearchByDebit1.Text = accountName
                            txtNarration.Text = My.MySettings.Default.Footer_NarrationWhileConvertingEstimateToInvoice + ": " & rdr("vch_no") & ", " & narration
                        End If

                        ' The voucher date is today when backdating is off or there is no voucher
                        ' yet; otherwise it is the latest voucher date in the database, not the
                        ' order's own date.
                        Dim maxVoucherDate As String = If(allowBackdatedVouchers, DbTest.getMaxVoucherDate, "")
                        If maxVoucherDate = "" Then
                            calVoucherDate.Value = Now.Date
                        Else
                            calVoucherDate.Value = DbTest.convertDateFromSqliteToDisplayFormat(maxVoucherDate)
                        End If
                        ' The due date is given the voucher date's lower bound first and then the
                        ' voucher date itself, so the new value is never below its minimum.
                        calVoucherDueDate.MinDate = calVoucherDate.MinDate
                        calVoucherDueDate.Value = calVoucherDate.Value
                        ' This header amount is provisional; after the item loop, txtAmount is
                        ' recalculated from the grid.
                        txtAmount.Text = Format(cash_amount, decimalFormat)
                        ' The order's round off is shown only for the four trading types, where
                        ' the box is used.
                        If IsRoundOffRequired Then txtRoundOff.Text = Format(manualRoundOff, decimalFormat)
                    End If
                    ' The reader is dropped before it is reused for the extra orders and the item
                    ' rows.
                    rdr = Nothing

                    '************************** GET CURRENT ORDER NUMBER DETAILS *********************************

                    If Not IsNothing(edit_order_no_string) AndAlso edit_order_no_string.Count > 0 Then
                        'GET NARRATION DETAILS FOR OTHER SUBSEQUENT ORDER NUMBERS

                        Try
                            ' For orders beyond the first, each one found adds a new line to the
                            ' narration, made of its vch_no, ", " and its narration. For example,
                            ' orders A, B and C add two lines, one each for B and C. A failure
                            ' here is logged without stopping the item load.
                            If edit_order_no_string.Count > 1 Then
                                For k = 1 To edit_order_no_string.Count - 1

                                    rdr = Nothing
                                    DbTest.getPoSoDetails(edit_order_no_string(k).ToString, rdr)

                                    If rdr.Read Then
                                        txtNarration.Text = txtNarration.Text & vbCrLf & rdr("vch_no") & ", " & rdr("narration").ToString
                                    End If
                                Next
                            End If
                        Catch ex As Exception
                            logTextFile.writeExceptionToLogFile(ex)
                        End Try

                        rdr = Nothing
                        ' With the whole list passed and an empty single number, one reader
                        ' returns the item lines of every selected order.
                        DbTest.getDetailsFromPoSoItemTable("", rdr, edit_order_no_string)
                    Else 'sub sales order with single ordernumber
                        DbTest.getDetailsFromPoSoItemTable(edit_order_no_string(0).ToString, rdr, Nothing)
                    End If

                    ' Each reader row becomes one grid row. Quantity and rate use TryParse, so
                    ' unreadable values become 0 and give a zero line.
                    Dim amount As Decimal = 0
                    Dim index As Integer = 0
                    Dim qty2 As Decimal = 0
                    Dim rate2 As Decimal = 0
                    Dim isIgstScheme As Boolean = False
                    Dim isGstScheme As Boolean = False
                    amount = 0

                    'CHECKING IF COMMON DISCOUNT IS GIVEN OR INDIVIDUAL DISCOUNT FOR EACH ITEM
                    Do While rdr.Read

                        qty2 = 0
                        rate2 = 0
                        Decimal.TryParse(rdr("units"), qty2)
                        Decimal.TryParse(rdr("rate_per_unit"), rate2)

                        ' The item name, rate and display rate are put into the row before
                        ' loadRatePerItems runs, which gets the row index and no secondary-unit
                        ' flag.
                        Dim itemName As String = rdr("item")
                        index = DataGridView1.Rows.Add()
                        DataGridView1.Rows(index).Cells("item").Value = itemName
                        DataGridView1.Rows(index).Cells("rate").Value = Format(rate2, decimalFormat)
                        DataGridView1.Rows(index).Cells("displayRate").Value = Format(rate2, decimalFormat)
                        DataGridView1.Rows(index).Cells("isItem").Value = "True"
                        loadRatePerItems(itemName, index, "", False)

                        Dim subTotal As Decimal = 0
                        Dim discount As Decimal = 0
                        Dim scheme As String = ""
                        ' The product is rounded through Format and converted back to Decimal, so
                        ' later steps work on the rounded figure.
                        subTotal = Format(qty2 * rate2, decimalFormat)

                        'Checking for empty string, since the discount column gets added only when it is not NULL, otherwise there will be an appropriate index error.
                        If item_mode = 0 Then
                            ' Separate mode only: the row's discount percent is applied to the
                            ' rounded subtotal, and the discount amount is rounded too. For
                            ' example, qty 3 at 12.50 gives 37.50; a 10% discount of 3.75 leaves
                            ' 33.75 before any tax.
                            Decimal.TryParse(rdr("discount"), discount)
                            DataGridView1.Rows(index).Cells("discount").Value = discount
                            If DataGridView1.Columns.Contains("multiDiscount") Then
                                DataGridView1.Rows(index).Cells("multiDiscount").Value = discount.ToString + "%"
                            End If
                            scheme = rdr("scheme_name").ToString

                            '*****CALCULATE THE AMOUNT AFTER DISCOUNT USING ROUNDED OFF VARIABLES  TO AVOID DIFFERENCES*************
                            Dim discAMT As Decimal = CDec(Format((subTotal * discount) / 100, decimalFormat))
                            subTotal = subTotal - discAMT

                            ' A row whose scheme starts with "IGST@" sets the interstate flag, and
                            ' one starting with "GST@" sets the local flag; an IGST name does not
                            ' start with "GST@", so a single row sets only one flag. The row value
                            ' is then replaced by its tax-inclusive amount from the scheme.
                            If scheme <> "" Then

                                If scheme.StartsWith("IGST@") Then
                                    isIgstScheme = True
                                End If

                                If scheme.StartsWith("GST@") Then
                                    isGstScheme = True
                                End If

                                subTotal = DbTest.returnTaxIncValueGivenTaxNameAndSubTotal("", subTotal, scheme)
                                DataGridView1.Rows(index).Cells("tax").Value = DbTest.getTaxDetails(scheme)
                            End If
                        End If

                        amount = amount + subTotal
                        DataGridView1.Rows(index).Cells("value").Value = Format(subTotal, decimalFormat)
                        Dim description As String = ""
                        If Not IsDBNull(rdr("desc")) Then
                            description = rdr("desc")
                        End If

                        ' A stored description of "0" means the master description should be used,
                        ' read from the service or the item as the case may be. Services also take
                        ' the service unit symbol and decimalFormat for quantity, while items use
                        ' decimalFormatQty.
                        If DbTest.itemIsService(itemName) Then
                            If description = "0" Then
                                description = DbTest.getServiceDescription(itemName)
                            End If
                            DataGridView1.Rows(index).Cells("unit").Value = DbTest.getSymbolOfService(itemName)
                            DataGridView1.Rows(index).Cells("qty").Value = Format(qty2, decimalFormat)
                        Else
                            If description = "0" Then
                                description = DbTest.getItemDescription(itemName)
                            End If
                            DataGridView1.Rows(index).Cells("unit").Value = DbTest.getSymbol(itemName, False)
                            DataGridView1.Rows(index).Cells("qty").Value = Format(qty2, decimalFormatQty)
                        End If
                        DataGridView1.Rows(index).Cells("desc").Value = Trim(description)
                        DataGridView1.Rows(index).Cells("displayQty").Value = DbTest.convertDecimalUnitsToHyphen(itemName, qty2, False, "", "", False, False)
                        ' MRP is shown only when the setting is on and the item's MRP is non-zero.
                        If My.MySettings.Default.ItemTable_DisplayMRP Then
                            Dim mrp As Decimal
                            mrp = DbTest.getItemMRP(itemName)
                            If mrp <> 0 Then DataGridView1.Rows(index).Cells("mrp").Value = Format(mrp, decimalFormat)
                        End If
                        ' The warehouse cell is filled only for a user limited to one named
                        ' warehouse. An empty value or "ALL" in any case leaves it blank for the
                        ' user to choose.
                        If DataGridView1.Columns.Contains("Warehouse") Then
                            If permittedWarehouse = "" OrElse permittedWarehouse.ToUpper = "ALL" Then
                            Else
                                DataGridView1.Rows(index).Cells("Warehouse").Value = permittedWarehouse
                            End If
                        End If
                    Loop

                    ' txtAmount is rebuilt from the grid now that all rows exist, replacing the
                    ' header amount set earlier.
                    fetchBalanceFromDataGridAndUpdateInTextField(DataGridView1, 0, txtAmount)

                    ' Interstate is tested first, so a single IGST row anywhere makes the whole
                    ' voucher interstate even if other rows used GST.
                    If isIgstScheme Then
                        optGSTTaxTypeInterstate.Checked = True
                    ElseIf isGstScheme Then
                        optGSTTaxTypeLocal.Checked = True
                    End If
                    Dim taxamt As Decimal = 0

                    rdr = Nothing
                    ' Only the first order's tax table is read. "IGST@" also contains "GST@",
                    ' which is why the interstate test comes first in the Contains checks.
                    DbTest.getDetailsFromPoSoTaxTable(edit_order_no_string(0).ToString, rdr)
                    Dim isItemMode As Boolean = False
                    Dim Scheme_name As String = ""

                    If rdr.Read Then
                        Scheme_name = rdr("scheme_name")
                        taxamt = Format(rdr("amount"), decimalFormat)
                        If isGSTIndiaOn Then
                            If Scheme_name.Contains("IGST@") Then
                                optGSTTaxTypeInterstate.Checked = True
                            ElseIf Scheme_name.Contains("GST@") Then
                                optGSTTaxTypeLocal.Checked = True
                            End If
                        End If
                        ' chkTax is checked and its handler is called directly; the tax account
                        ' combo is set only after that call, so it ends on the order's scheme.
                        chkTax.Checked = True

                        chkTax_CheckedChanged(sender, e)
                        cmbSelectTaxAccount.Text = DbTest.getTaxDetails(Scheme_name)
                    End If

                    ' Both account selection handlers are run with Nothing arguments after the
                    ' account combos were filled by setting their Text.
                    cmbsearchbydebit1_SelectedIndexChanged(Nothing, Nothing)
                    cmbSearchToCredit1_SelectedIndexChanged(Nothing, Nothing)

                    'In e-invoice mode both separate discount and cash discount should be available
                    If My.MySettings.Default.isEInvoiceActive Then
                        ' With e-invoicing on, a Sales voucher switches to separate discount
                        ' whatever mode the order used.
                        If cmbVoucherType.Text = "Sales" Then
                            optSeparateDiscount.Checked = True
                        End If
                    End If

                Catch ex As Exception
                    logTextFile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") + vbCrLf + ex.Message + vbCrLf + convertToSecondryLanguage("1144"), "Operation Failed")
                Finally
                    DbTest.closeDatabase()
                End Try
            End If

        End If

        ' The modifyRate permission decides whether the amount can be typed in. For an admin on
        ' Sales or Purchase, the setting replaces that result entirely, in either direction.
        txtAmount.ReadOnly = Not checkPermisions("modifyRate", "", "", "", False)
        If isAdmin AndAlso (voucherTypeForCreateVoucher = "Sales" Or voucherTypeForCreateVoucher = "Purchase") Then
            txtAmount.ReadOnly = Not My.MySettings.Default.TransactionSettings_AllowAdminToModifySubTotal
        End If

        ' The place of supply starts as the company's own state; the edit path may replace it with
        ' the stored value.
        If panelPlaceOfSupply.Visible Then
            Try
                DbTest.openDatabase("")
                cmbPlaceOfSupply.Text = returnOnlyStateGivenStateCode(DbTest.findCompanyState())
            Catch ex As Exception
                logTextFile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") + vbCrLf + ex.Message + vbCrLf + convertToSecondryLanguage("1144"), "Operation Failed")
            Finally
                DbTest.closeDatabase()
            End Try
        End If

        ' The e-invoice fields are cleared for every load, so only the edit path below can put
        ' stored values back into them.
        eInvoiceDetails.e_invoice_ack_no = ""
        eInvoiceDetails.e_invoice_ack_date = ""
        eInvoiceDetails.e_invoice_irn = ""
        eInvoiceDetails.e_invoice_signed_qrcode = ""
        eInvoiceDetails.e_invoice_signed_invoice = ""
        ' Buyer and shipping city and pincode are cleared for the same reason; the edit path
        ' refills them from the voucher row.
        buyer_city = ""
        buyer_pincode = ""
        ship_city = ""
        ship_pincode = ""

        '************************************** WHILE EDITING*********************************
        If edit_voucher_no_string <> "" Then
            ' The edit number doubles as the numeric voucher id for every lookup in this branch,
            ' and it is also used for duplicates, conversions and returns as the source voucher.
            Dim vno As Integer = CInt(edit_voucher_no_string)
            Dim debit As String = ""
            Dim credit As String = ""
            Dim date_ As String = ""
            Dim amount2 As Decimal = 0
            Dim narration As String = ""
            Dim v_type As String = ""
            Dim vch_no As String = ""
            Dim invoice_type As Integer = 0
            ' -1 survives only when no voucher row is read, and it then matches neither the local
            ' (0) nor the interstate (1) case. A failed Integer.TryParse sets 0, which selects
            ' local.
            Dim gstIndiaInvoice_type As Integer = -1
            Dim detail4 As String = ""
            Dim place_of_supply As String = ""
            Dim nature_of_transaction As Integer = 0
            Dim rdr As SQLiteDataReader = Nothing
            Dim tempTimeStamp As Long = 0
            ' A separate helper is opened for the whole edit branch and closed in its Finally. An
            ' exception anywhere in the branch skips everything after it and is logged.
            Dim DbTestEdit As New AppDataHelper

            Try
                DbTestEdit.openDatabase("")

                '*** CASE : EDITING AN EXISTING VOUCHER
                DbTestEdit.getVoucherDetails(vno, rdr, Nothing)

                ' Columns read without ToString (debit, credit, amount, date, narration, v_type,
                ' vch_no, item_mode and the payment fields) are converted straight to their
                ' targets. A NULL in any of them makes the conversion throw into the branch's
                ' Catch.
                If rdr.Read Then

                    debit = rdr("debit")
                    credit = rdr("credit")
                    amount2 = Format(rdr("amount"), decimalFormat)
                    date_ = rdr("date")
                    narration = rdr("narration")
                    v_type = rdr("v_type")
                    vch_no = rdr("vch_no")
                    itemMode = rdr("item_mode")

                    ' The detail1 to detail7 columns hold buyer and shipping name, phone and
                    ' address; detail4 is read separately as the salesperson.
                    txtRefNo.Text = rdr("ref_no").ToString()
                    buyerName = rdr("detail1").ToString()
                    buyerPhno = rdr("detail2").ToString()
                    buyerAddress = rdr("detail3").ToString()
                    buyerTaxRegNo = rdr("taxRegNo").ToString()
                    shippingName = rdr("detail5").ToString()
                    shippingPhno = rdr("detail6").ToString()
                    shippingAddress = rdr("detail7").ToString()

                    Integer.TryParse((rdr("invoice_type").ToString), invoice_type)
                    Integer.TryParse((rdr("gstIndiaInvoice_type").ToString), gstIndiaInvoice_type)

                    detail4 = rdr("detail4").ToString()
                    place_of_supply = rdr("place_of_supply").ToString()

                    ' Two stored place-of-supply strings are rewritten to another spelling before
                    ' they are put into cmbPlaceOfSupply.
                    If place_of_supply = "Telengana" Then
                        place_of_supply = "Telangana"
                    End If

                    If place_of_supply = "Dadra & Nagar Haveli" Then
                        place_of_supply = "Dadra & Nagar Haveli & Daman & Diu"
                    End If

                    ewayBill = rdr("ecom_gstin").ToString()

                    'nature of transaction
                    nature_of_transaction = CInt(rdr("nature_of_transaction").ToString)

                    ' Coordinates and the time stamp are parsed only when not NULL. The time stamp
                    ' is kept in tempTimeStamp and applied only for a true edit.
                    If Not IsDBNull(rdr("latitude")) Then Decimal.TryParse(rdr("latitude"), latitude)
                    If Not IsDBNull(rdr("longitude")) Then Decimal.TryParse(rdr("longitude"), longitude)
                    If Not IsDBNull(rdr("v_time_stamp")) Then Long.TryParse(rdr("v_time_stamp"), tempTimeStamp)

                    ' For a Sales voucher the debit account and amount are kept in the
                    ' credit-limit fields.
                    If v_type = "Sales" Then
                        editAccNameForCreditLimit = debit
                        editVchAmountForCreditLimit = amount2
                    End If

                    paymentMode = rdr("payment_mode")
                    bankName = rdr("bank_name")
                    cardAccNumber = rdr("card_number")
                    BankTransactionRemarks = rdr("transaction_remarks")

                    Decimal.TryParse(rdr("paid_amount"), paid_amount)
                    Decimal.TryParse(rdr("return_amount"), return_amount)

                    ' The stored e-invoice data and the buyer and shipping city and pincode
                    ' replace the empty values set before this branch.
                    eInvoiceDetails.e_invoice_ack_no = rdr("e_invoice_ack_no").ToString()
                    eInvoiceDetails.e_invoice_ack_date = rdr("e_invoice_ack_date").ToString()
                    eInvoiceDetails.e_invoice_irn = rdr("e_invoice_irn").ToString()
                    eInvoiceDetails.e_invoice_signed_qrcode = rdr("e_invoice_signed_qrcode").ToString()
                    eInvoiceDetails.e_invoice_signed_invoice = rdr("e_invoice_signed_invoice").ToString()

                    buyer_city = rdr("buyer_city").ToString()
                    buyer_pincode = rdr("buyer_pincode").ToString()
                    ship_city = rdr("ship_city").ToString()
                    ship_pincode = rdr("ship_pincode").ToString()

                End If
                ' A Sales voucher with invoice_type 2 is a delivery challan. Otherwise the server
                ' id is copied when present; HasRows is tested first, so no column is read when
                ' the voucher had no row.
                If v_type = "Sales" AndAlso invoice_type = 2 Then
                    isDeliveryChallan = True
                Else
                    If rdr.HasRows AndAlso Not IsNothing(rdr("unique_server_id")) AndAlso Not IsDBNull(rdr("unique_server_id")) AndAlso rdr("unique_server_id").ToString() <> "" Then
                        unique_server_id = rdr("unique_server_id").ToString()
                    End If
                End If
                Dim parentVoucherFromSource As String = ""
                ' A duplicate gets the next serial number for its own type and invoice type, and
                ' its coordinates are zeroed so new ones are recorded.
                If createDuplicate Then

                    'PASS DATE & LAT LONG VALUE AS 0.  U SET CORRECT DATE & LAT LONG.
                    latitude = 0
                    longitude = 0
                    ' Purchase-to-sale conversion numbers the voucher in the Sales series using
                    ' the source's invoice type. The two return cases use their own series with
                    ' invoice type 0.
                    txtInvoiceNo.Text = DbTestEdit.getMaxSerialVchNoGivenVchType(v_type, invoice_type, "")
                ElseIf convertPurchaseToSale Then

                    '' CASE CONVERT FROM PURCHASE TO SALES
                    txtInvoiceNo.Text = DbTestEdit.getMaxSerialVchNoGivenVchType("Sales", invoice_type, "") ''GET NEXT INVOICE NO. FOR SALES
                    latitude = 0
                    longitude = 0
                    parentVoucherFromSource = "Sales"

                ElseIf createSaleReturnFromSale Then

                    '' CASE CONVERT FROM SALES TO SALES RETURN
                    latitude = 0
                    longitude = 0
                    txtInvoiceNo.Text = DbTestEdit.getMaxSerialVchNoGivenVchType("Sales Return", 0, "") ''GET NEXT INVOICE NO. FOR SALES RETURN
                    parentVoucherFromSource = "Sales Return"
                ElseIf createPurchaseReturnFromPurchase Then

                    '' CASE CONVERT FROM PURCHASE TO PURCHASES RETURN
                    latitude = 0
                    longitude = 0
                    txtInvoiceNo.Text = DbTestEdit.getMaxSerialVchNoGivenVchType("Purchases Return", 0, "") ''GET NEXT INVOICE NO. FOR PURCHASES RETURN
                    parentVoucherFromSource = "Purchases Return"
                Else
                    ' Only a true edit keeps the stored number and time stamp; clearing
                    ' setCurrentTimeStamp is what marks this path apart from all the others.
                    txtInvoiceNo.Text = vch_no
                    v_time_stamp = tempTimeStamp
                    setCurrentTimeStamp = False
                End If

                ' If the next-number lookup gives nothing for a conversion or return, the number
                ' is built from the target type's prefix followed by "0". Duplicates leave
                ' parentVoucherFromSource empty, so they never use this fallback.
                If txtInvoiceNo.Text = "" AndAlso parentVoucherFromSource <> "" Then
                    txtInvoiceNo.Text = DbTestEdit.getNextSerialVchNo(getVoucherPrefix(parentVoucherFromSource, False) + "0", "")
                End If

                ' Common mode (1) normally selects common discount. When more than one challan is
                ' combined, separate discount is chosen instead, so each challan's discount can
                ' sit on its rows.
                If itemMode = 1 Then
                    If convertDeliveryChallanToSales AndAlso convertDeliveryChallanToSalesVoucherList.Count > 1 Then
                        optSeparateDiscount.Checked = True
                    Else
                        optCommonDiscount.Checked = True
                    End If
                ElseIf itemMode = 0 Then
                    optSeparateDiscount.Checked = True
                End If

                ' The combo is set to the target type, and its change handler is called directly
                ' before the accounts and rows are filled.
                If convertPurchaseToSale Then
                    cmbVoucherType.Text = "Sales"
                ElseIf createSaleReturnFromSale Then
                    cmbVoucherType.Text = "Sales Return"
                ElseIf createPurchaseReturnFromPurchase Then
                    cmbVoucherType.Text = "Purchases Return"
                Else
                    cmbVoucherType.Text = v_type
                End If

                cmbVoucherType_SelectedIndexChanged(sender, e)

                ' Accounts move to match the new type. A sale's debit party becomes the credit
                ' side of the sales return, and a purchase's credit party becomes the debit side
                ' of the purchase return. Purchase-to-sale leaves both account combos as they are.
                If convertPurchaseToSale Then
                ElseIf createSaleReturnFromSale Then
                    cmbSearchToCredit1.Text = debit
                ElseIf createPurchaseReturnFromPurchase Then
                    cmbSearchByDebit1.Text = credit
                Else
                    cmbSearchByDebit1.Text = debit
                    cmbSearchToCredit1.Text = credit
                End If

                ' The stored invoice type is used as the combo index. Under GST, 0 selects local,
                ' 1 selects interstate, and the nature code is turned back into its display text.
                cmbInvoiceType.SelectedIndex = invoice_type
                If DbTestEdit.isGSTIndiaOn Then
                    If gstIndiaInvoice_type = 0 Then
                        optGSTTaxTypeLocal.Checked = True
                    ElseIf gstIndiaInvoice_type = 1 Then
                        optGSTTaxTypeInterstate.Checked = True
                    End If
                    cmbNatureOfTransaction.Text = AppNatureOfTransaction.returnNatureOfTransactionString(nature_of_transaction)
                End If
                ' Salesperson and place of supply are restored only when their panels are visible.
                If panelSalesperson.Visible Then cmbSalesperson.Text = detail4
                If panelPlaceOfSupply.Visible = True Then cmbPlaceOfSupply.Text = place_of_supply
                ' The account handlers run again now that the combos hold the stored or moved
                ' accounts.
                cmbsearchbydebit1_SelectedIndexChanged(Nothing, Nothing)
                cmbSearchToCredit1_SelectedIndexChanged(Nothing, Nothing)

                ' A duplicate is dated today when backdating is off or a challan is being
                ' converted; every other case keeps the stored date. With no stored due date the
                ' due date follows the voucher date, otherwise it takes the stored due date. A
                ' duplicate without backdating sets the voucher date to today instead in both
                ' branches.
                If createDuplicate AndAlso (Not allowBackdatedVouchers OrElse convertDeliveryChallanToSales) Then
                    calVoucherDate.Value = Now.Date
                Else
                    calVoucherDate.Value = DbTestEdit.convertDateFromSqliteToDisplayFormat(date_)
                End If

                Dim dueDate As String = ""
                dueDate = DbTestEdit.getVoucherDueDate(edit_voucher_no_string)
                If dueDate = "" Then
                    calVoucherDueDate.MinDate = calVoucherDate.MinDate
                    If createDuplicate AndAlso Not allowBackdatedVouchers Then
                        calVoucherDate.Value = Now.Date
                    Else
                        calVoucherDueDate.Value = calVoucherDate.Value
                    End If
                Else
                    calVoucherDueDate.MinDate = calVoucherDate.MinDate ' also editdate in this case can be earlier than the already extant edit duedate, the problem goes away once the edit date is changeed thus ovveriding the edit due date. This behaviour has then to be fixed.
                    If createDuplicate AndAlso Not allowBackdatedVouchers Then
                        calVoucherDate.Value = Now.Date
                    Else
                        calVoucherDueDate.Value = DbTestEdit.convertDateFromSqliteToDisplayFormat(dueDate)
                    End If
                End If

                ' The stored narration is turned back into lines split by vbCrLf before it is
                ' shown.
                txtNarration.Text = getMultilineString(narration, vbCrLf)
                'here we need to append reference chalan details for all chalan numbers
                If convertDeliveryChallanToSales Then
                    Dim chalanVchNoList As String = ""
                    If convertDeliveryChallanToSalesVoucherList.Count > 1 Then
                        chalanVchNoList = DbTestEdit.getAllVchNoOfConvertChalanToInvoice(convertDeliveryChallanToSalesVoucherList)
                    Else
                        chalanVchNoList = vch_no
                    End If
                    ' The reference line goes in front of the narration, with a line break only
                    ' when some narration exists. For example, "abc" becomes the reference, a
                    ' break, then "abc"; an empty narration gives the reference alone. With
                    ' several challans their numbers come from the combined list, otherwise from
                    ' this voucher's number.
                    txtNarration.Text = String.Format(convertToSecondryLanguage("reference_delivery_challan_no_{0}"), chalanVchNoList) & IIf(txtNarration.Text = "", "", vbCrLf) & txtNarration.Text
                End If

                ' This total is provisional; when the tax and charge lines are read, txtAmount is
                ' rebuilt from them.
                txtAmount.Text = CStr(amount2)
                rdr = Nothing

                Dim itemName As String = ""
                Dim cp As Decimal = 0
                Dim sp As Decimal = 0
                Dim rate As Decimal = 0
                Dim displayRate As Decimal = 0
                Dim qty1 As Decimal = 0
                Dim vIDBatch As Decimal = 0

                ''**************************** PURCHASE SECTION ******************************************

                If v_type = "Purchase" OrElse v_type = "Sales Return" Then
                    'New detail1 table is now created instead of the unnecessary purchase table
                    DbTestEdit.getDetailsFromPurchasesGivenVoucherID(vno, rdr, False)
                    ' Purchase and Sales Return rows come from the purchase-side detail table, one
                    ' reader row per batch line. Rows with the same non-empty srno and item merge
                    ' into one grid row. For example, two lines with srno "K1" for item X, qty 2
                    ' and 3, give a single row of qty 5 whose batch cell holds both batch names
                    ' joined by "; ".
                    Do While rdr.Read

                        Dim itemIndex As Integer = 0
                        Dim prevSrNoExists As Boolean = False
                        Dim srNo As String = rdr("srno")
                        itemName = rdr("item")

                        ' The earlier row is found by a linear scan. It runs only when the grid
                        ' has the batchHashKey column and the srno is not empty.
                        If DataGridView1.Columns.Contains("batchHashKey") AndAlso srNo <> "" Then
                            For x As Integer = 0 To (DataGridView1.Rows.Count - 1)
                                If DataGridView1.Rows(x).Cells("batchHashKey").Value = srNo AndAlso DataGridView1.Rows(x).Cells("item").Value = itemName Then
                                    itemIndex = x
                                    prevSrNoExists = True
                                    Exit For
                                End If
                            Next
                        End If

                        Decimal.TryParse(rdr("units"), qty1)
                        ' On a merge the new batch details are added to the srno's list. Its
                        ' quantity is added to the row, and the display quantity is recomputed
                        ' from the new total.
                        If prevSrNoExists AndAlso DataGridView1.Columns.Contains("batch") Then
                            DataGridView1.Rows(itemIndex).Cells("batch").Value = DataGridView1.Rows(itemIndex).Cells("batch").Value & "; " & rdr("batch")

                            Dim batchDetails As New batchDetailStruct
                            batchDetails.batch = rdr("batch")
                            If Not IsDBNull(rdr("brand")) Then
                                batchDetails.brand = rdr("brand")
                            End If
                            If Not IsDBNull(rdr("mfg_date")) Then
                                batchDetails.mfgDate = rdr("mfg_date")
                            End If
                            If Not IsDBNull(rdr("exp_date")) Then
                                batchDetails.expDate = rdr("exp_date")
                            End If
                            If Not IsDBNull(rdr("weight")) Then
                                Decimal.TryParse(rdr("weight"), batchDetails.weight)
                            End If
                            If Not IsDBNull(rdr("height")) Then
                                Decimal.TryParse(rdr("height"), batchDetails.height)
                            End If
                            If Not IsDBNull(rdr("count")) Then
                                Integer.TryParse(rdr("count"), batchDetails.count)
                            End If
                            batchDetails.qty = qty1
                            Dim arrListOfBatches As New ArrayList
                            ' Hashtable.Add throws on an existing key, so the old list is taken
                            ' out, removed and then added back with the new batch appended.
                            If hashBatch.ContainsKey(srNo) Then
                                arrListOfBatches = hashBatch(srNo)
                                hashBatch.Remove(srNo)
                            End If
                            arrListOfBatches.Add(batchDetails)
                            hashBatch.Add(srNo, arrListOfBatches)
                            ''Here add the fetched hashKey from the previous item srno as a duplicate i.e reuse old hash key.

                            Dim qty As Decimal = 0
                            Decimal.TryParse(DataGridView1.Rows(itemIndex).Cells("qty").Value, qty)
                            qty = qty + qty1
                            DataGridView1.Rows(itemIndex).Cells("qty").Value = qty
                            DataGridView1.Rows(itemIndex).Cells("displayQty").Value = DbTestEdit.convertDecimalUnitsToHyphen(itemName, qty, False, "", "", False, False)
                        Else

                            ' A new row is started for every line that does not merge.
                            itemIndex = DataGridView1.Rows.Add()
                            DataGridView1.Rows(itemIndex).Cells("isItem").Value = "True"
                            DataGridView1.Rows(itemIndex).Cells("item").Value = itemName

                            DataGridView1.Rows(itemIndex).Cells("qty").Value = qty1

                            If DataGridView1.Columns.Contains("batch") Then
                                If srNo = "" Then
                                    ' Lines without an srno get a generated key that the helper
                                    ' picks from outside hashBatch's keys, so each new batch row
                                    ' still has its own entry.
                                    srNo = genrateRandomNumberStringNotInHashMapKey(5, hashBatch, Nothing)
                                End If
                                DataGridView1.Rows(itemIndex).Cells("batch").Value = rdr("batch")
                                DataGridView1.Rows(itemIndex).Cells("batchHashKey").Value = srNo

                                Dim batchDetails As New batchDetailStruct
                                batchDetails.batch = rdr("batch")
                                If Not IsDBNull(rdr("brand")) Then
                                    batchDetails.brand = rdr("brand")
                                End If
                                If Not IsDBNull(rdr("mfg_date")) Then
                                    batchDetails.mfgDate = rdr("mfg_date")
                                End If
                                If Not IsDBNull(rdr("exp_date")) Then
                                    batchDetails.expDate = rdr("exp_date")
                                End If
                                If Not IsDBNull(rdr("weight")) Then
                                    Decimal.TryParse(rdr("weight"), batchDetails.weight)
                                End If
                                If Not IsDBNull(rdr("height")) Then
                                    Decimal.TryParse(rdr("height"), batchDetails.height)
                                End If
                                If Not IsDBNull(rdr("count")) Then
                                    Integer.TryParse(rdr("count"), batchDetails.count)
                                End If
                                batchDetails.qty = qty1
                                Dim arrListOfBatches As New ArrayList
                                arrListOfBatches.Add(batchDetails)
                                hashBatch.Add(srNo, arrListOfBatches)
                            End If

                            'here it should be called by rdr("item") in both purchase and sales voucher edit
                            Decimal.TryParse(rdr("cost_per_unit"), cp)
                            DataGridView1.Rows(itemIndex).Cells("unit").Value = DbTestEdit.getSymbol(itemName, False)
                            DataGridView1.Rows(itemIndex).Cells("qty").Value = qty1
                            'here it should be called by rdr("item") in both purchase and sales voucher edit
                            DataGridView1.Rows(itemIndex).Cells("displayQty").Value = DbTestEdit.convertDecimalUnitsToHyphen(itemName, qty1, False, "", "", False, False)
                            ' The rate type decides the secondary-unit flag passed to
                            ' loadRatePerItems.
                            loadRatePerItems(itemName, itemIndex, "", IIf(rdr("rate_type") = RATE_TYPE.SECONDARY_UNIT, True, False))
                            ' For purchase-to-sale without the fetch-purchase-rate setting, the
                            ' item's previous sale price replaces the cost, and the display rate
                            ' is converted from it. Otherwise the stored cost and the stored rate1
                            ' are used.
                            If convertPurchaseToSale AndAlso Not My.MySettings.Default.Transactionsettings_FetchPurchaseRateWhileConvertingPurchaseToSale Then
                                rate = DbTestEdit.getPreviousSalePriceGivenItemName(itemName, "", False)
                                DataGridView1.Rows(itemIndex).Cells("rate").Value = rate
                                displayRate = convertRateToDisplayRate(rate, itemName, "", "", False, rdr("rate_type"))
                            Else
                                DataGridView1.Rows(itemIndex).Cells("rate").Value = cp
                                displayRate = Format(rdr("rate1"), decimalFormat)
                            End If
                            DataGridView1.Rows(itemIndex).Cells("displayRate").Value = displayRate

                            If My.MySettings.Default.ItemTable_DisplayMRP Then
                                Dim mrp As Decimal = 0
                                If Not IsDBNull(rdr("mrp")) Then Decimal.TryParse(rdr("mrp"), mrp)
                                If mrp <> 0 Then DataGridView1.Rows(itemIndex).Cells("mrp").Value = Format(mrp, decimalFormat)
                            End If

                            'here it should be called by rdr("item") in both purchase and sales voucher edit
                            Dim description As String = ""
                            If Not IsDBNull(rdr("desc")) Then
                                description = rdr("desc")
                            End If
                            If description = "0" Then description = DbTestEdit.getItemDescription(itemName)

                            ' In separate mode the row gets its discount (the item's previous sale
                            ' discount when converting) and a tax name. That name is used only if
                            ' it appears in cmbSelectTaxAccount; otherwise the tax cell is
                            ' cleared. Common mode sets only the description.
                            If itemMode = 0 Then
                                If convertPurchaseToSale AndAlso Not My.MySettings.Default.Transactionsettings_FetchPurchaseRateWhileConvertingPurchaseToSale Then
                                    Dim multiDiscount As String = ""
                                    DataGridView1.Rows(itemIndex).Cells("discount").Value = DbTestEdit.getPreviousSaleDiscountGivenItemName(itemName, "", multiDiscount)
                                    If My.MySettings.Default.ItemTable_enableMultiDiscount AndAlso DataGridView1.Columns.Contains("multiDiscount") Then
                                        DataGridView1.Rows(itemIndex).Cells("multiDiscount").Value = multiDiscount
                                    End If
                                Else
                                    DataGridView1.Rows(itemIndex).Cells("discount").Value = rdr("discount")
                                    If My.MySettings.Default.ItemTable_enableMultiDiscount AndAlso DataGridView1.Columns.Contains("multiDiscount") Then
                                        DataGridView1.Rows(itemIndex).Cells("multiDiscount").Value = rdr("multiDiscount")
                                    End If
                                End If
                                Dim formattedTaxName As String = DbTestEdit.getTaxDetails(rdr("scheme_name"))
                                If cmbSelectTaxAccount.Items.Contains(formattedTaxName) Then
                                    DataGridView1.Rows(itemIndex).Cells("tax").Value = formattedTaxName
                                Else
                                    DataGridView1.Rows(itemIndex).Cells("tax").Value = Nothing
                                End If
                                DataGridView1.Rows(itemIndex).Cells("desc").Value = description
                            Else
                                DataGridView1.Rows(itemIndex).Cells("desc").Value = description
                            End If

                            If DataGridView1.Columns.Contains("warehouse") Then
                                DataGridView1.Rows(itemIndex).Cells("warehouse").Value = rdr("w_name")
                            End If
                        End If
                        ' The end-edit logic is run with column -1 after every reader line,
                        ' including merged ones, so the row reflects its latest quantity.
                        DataGridView1_CellEndEdit(itemIndex, -1)
                    Loop

                    '******************************************** END *******************************************************

                    ''**************************** SALES SECTION ******************************************

                ElseIf v_type = "Sales" OrElse v_type = "Purchases Return" Then
                    ' Sales and Purchases Return use the same batch-merge logic as the purchase
                    ' branch above. For several combined challans, each challan's discount and tax
                    ' scheme is put into a table keyed by voucher id, and one reader returns the
                    ' lines of all the challans.
                    Dim hashDiscountScheme As New Hashtable(New Dictionary(Of String, discountAndTaxSchemeStructure))
                    If convertDeliveryChallanToSales AndAlso convertDeliveryChallanToSalesVoucherList.Count > 1 Then
                        DbTestEdit.fillHashMapToConvertChalanToInvoice(convertDeliveryChallanToSalesVoucherList, hashDiscountScheme)
                        DbTestEdit.getVoucherDetailsFromSales(vno, rdr, False, convertDeliveryChallanToSalesVoucherList)
                    Else
                        DbTestEdit.getVoucherDetailsFromSales(vno, rdr, False, Nothing)
                    End If
                    Do While rdr.Read
                        Dim itemIndex As Integer = 0
                        Dim prevSrNoExists As Boolean = False
                        Dim srNo As String = rdr("srno")

                        itemName = rdr("item")

                        If DataGridView1.Columns.Contains("batchHashKey") AndAlso srNo <> "" Then
                            For x As Integer = 0 To (DataGridView1.Rows.Count - 1)
                                If DataGridView1.Rows(x).Cells("batchHashKey").Value = srNo AndAlso DataGridView1.Rows(x).Cells("item").Value = itemName Then
                                    itemIndex = x
                                    prevSrNoExists = True
                                    Exit For
                                End If
                            Next
                        End If

                        Decimal.TryParse(rdr("units"), qty1)
                        If prevSrNoExists AndAlso DataGridView1.Columns.Contains("batch") Then
                            DataGridView1.Rows(itemIndex).Cells("batch").Value = DataGridView1.Rows(itemIndex).Cells("batch").Value & "; " & rdr("batch")

                            Dim batchDetails As New batchDetailStruct
                            batchDetails.batch = rdr("batch")
                            If Not IsDBNull(rdr("brand")) Then
                                batchDetails.brand = rdr("brand")
                            End If
                            If Not IsDBNull(rdr("mfg_date")) Then
                                batchDetails.mfgDate = rdr("mfg_date")
                            End If
                            If Not IsDBNull(rdr("exp_date")) Then
                                batchDetails.expDate = rdr("exp_date")
                            End If
                            If Not IsDBNull(rdr("weight")) Then
                                Decimal.TryParse(rdr("weight"), batchDetails.weight)
                            End If
                            If Not IsDBNull(rdr("height")) Then
                                Decimal.TryParse(rdr("height"), batchDetails.height)
                            End If
                            If Not IsDBNull(rdr("count")) Then
                                Integer.TryParse(rdr("count"), batchDetails.count)
                            End If
                            batchDetails.qty = qty1
                            Dim arrListOfBatches As New ArrayList
                            If hashBatch.ContainsKey(srNo) Then
                                arrListOfBatches = hashBatch(srNo)
                                hashBatch.Remove(srNo)
                            End If
                            arrListOfBatches.Add(batchDetails)
                            hashBatch.Add(srNo, arrListOfBatches)
                            ''Here add the fetched hashKey from the previous item srno as a duplicate i.e reuse old hash key.

                            Dim qty As Decimal = 0
                            Decimal.TryParse(DataGridView1.Rows(itemIndex).Cells("qty").Value, qty)
                            qty = qty + qty1
                            DataGridView1.Rows(itemIndex).Cells("qty").Value = qty
                            DataGridView1.Rows(itemIndex).Cells("displayQty").Value = DbTestEdit.convertDecimalUnitsToHyphen(itemName, qty, False, "", "", False, False)
                        Else
                            itemIndex = DataGridView1.Rows.Add()
                            DataGridView1.Rows(itemIndex).Cells("isItem").Value = "True"
                            DataGridView1.Rows(itemIndex).Cells("item").Value = itemName
                            DataGridView1.Rows(itemIndex).Cells("qty").Value = qty1
                            DataGridView1.Rows(itemIndex).Cells("displayQty").Value = DbTestEdit.convertDecimalUnitsToHyphen(itemName, qty1, False, "", "", False, False)
                            If DataGridView1.Columns.Contains("batch") Then
                                If srNo = "" Then
                                    srNo = genrateRandomNumberStringNotInHashMapKey(5, hashBatch, Nothing)
                                End If
                                DataGridView1.Rows(itemIndex).Cells("batch").Value = rdr("batch")
                                DataGridView1.Rows(itemIndex).Cells("batchHashKey").Value = srNo

                                Dim batchDetails As New batchDetailStruct
                                batchDetails.batch = rdr("batch")
                                If Not IsDBNull(rdr("brand")) Then
                                    batchDetails.brand = rdr("brand")
                                End If
                                If Not IsDBNull(rdr("mfg_date")) Then
                                    batchDetails.mfgDate = rdr("mfg_date")
                                End If
                                If Not IsDBNull(rdr("exp_date")) Then
                                    batchDetails.expDate = rdr("exp_date")
                                End If
                                If Not IsDBNull(rdr("weight")) Then
                                    Decimal.TryParse(rdr("weight"), batchDetails.weight)
                                End If
                                If Not IsDBNull(rdr("height")) Then
                                    Decimal.TryParse(rdr("height"), batchDetails.height)
                                End If
                                If Not IsDBNull(rdr("count")) Then
                                    Integer.TryParse(rdr("count"), batchDetails.count)
                                End If
                                batchDetails.qty = qty1
                                Dim arrListOfBatches As New ArrayList
                                arrListOfBatches.Add(batchDetails)
                                hashBatch.Add(srNo, arrListOfBatches)
                            End If

                            'here it should be called by rdr("item") in both purchase and sales voucher edit
                            Decimal.TryParse(rdr("sp_per_unit"), sp)

                            displayRate = Format(rdr("rate1"), decimalFormat)
                            DataGridView1.Rows(itemIndex).Cells("unit").Value = DbTestEdit.getSymbol(itemName, False)
                            loadRatePerItems(itemName, itemIndex, "", IIf(rdr("rate_type") = RATE_TYPE.SECONDARY_UNIT, True, False))
                            DataGridView1.Rows(itemIndex).Cells("rate").Value = sp
                            DataGridView1.Rows(itemIndex).Cells("displayRate").Value = displayRate
                            If My.MySettings.Default.ItemTable_DisplayMRP Then
                                Dim mrp As Decimal = 0
                                If Not IsDBNull(rdr("mrp")) Then Decimal.TryParse(rdr("mrp"), mrp)
                                If mrp <> 0 Then DataGridView1.Rows(itemIndex).Cells("mrp").Value = Format(mrp, decimalFormat)
                            End If

                            Dim description As String = ""
                            If Not IsDBNull(rdr("desc")) Then
                                description = rdr("desc")
                            End If
                            If description = "0" Then description = DbTestEdit.getItemDescription(itemName)

                            '*************** ADDING DISCOUNTS PERCENTAGE ******************

                            Dim taxScheme As String = ""
                            Dim multiDiscount As String = ""
                            Dim discount As Decimal = 0
                            Dim isNotInDiscountHash As Boolean = False
                            Dim isCombinedChallan As Boolean = False
                            ' isCombinedChallan is True only when more than one challan is
                            ' converted. isNotInDiscountHash is True when this line's voucher id
                            ' has no discount entry.
                            If convertDeliveryChallanToSales AndAlso convertDeliveryChallanToSalesVoucherList.Count > 1 Then
                                isCombinedChallan = True
                                If hashDiscountScheme.Contains(rdr("v_id")) Then
                                    isNotInDiscountHash = False
                                Else
                                    isNotInDiscountHash = True
                                End If
                            Else
                                isCombinedChallan = False
                            End If
                            'if deliveryChallanToSales is more than 1, then it moves inside the if condition only once for each voucher i.e. only once each voucher detail would be entered thus avoiding repetition
                            If itemMode = 0 AndAlso Not isCombinedChallan OrElse isNotInDiscountHash Then

                                DataGridView1.Rows(itemIndex).Cells("discount").Value = rdr("discount")
                                If My.MySettings.Default.ItemTable_enableMultiDiscount AndAlso DataGridView1.Columns.Contains("multiDiscount") Then
                                    DataGridView1.Rows(itemIndex).Cells("multiDiscount").Value = rdr("multiDiscount")
                                End If
                                Dim formattedTaxName As String = DbTestEdit.getTaxDetails(rdr("scheme_name"))
                                If cmbSelectTaxAccount.Items.Contains(formattedTaxName) Then
                                    DataGridView1.Rows(itemIndex).Cells("tax").Value = formattedTaxName
                                Else
                                    DataGridView1.Rows(itemIndex).Cells("tax").Value = Nothing
                                End If

                                DataGridView1.Rows(itemIndex).Cells("desc").Value = description

                            Else
                                If isCombinedChallan Then
                                    Dim discountScheme As String = ""
                                    Dim multiDiscountScheme As String = ""
                                    Dim discountAmount As Decimal = 0
                                    Dim discountAndTaxScheme As discountAndTaxSchemeStructure
                                    discountAndTaxScheme = hashDiscountScheme(rdr("v_id"))
                                    DataGridView1.Rows(itemIndex).Cells("discount").Value = discountAndTaxScheme.discountPercentage
                                    Dim formattedTaxName As String = DbTestEdit.getTaxDetails(discountAndTaxScheme.taxScheme)
                                    If cmbSelectTaxAccount.Items.Contains(formattedTaxName) Then
                                        DataGridView1.Rows(itemIndex).Cells("tax").Value = formattedTaxName
                                    Else
                                        DataGridView1.Rows(itemIndex).Cells("tax").Value = Nothing
                                    End If
                                Else
                                    DataGridView1.Rows(itemIndex).Cells("desc").Value = description
                                End If
                            End If

                            ' The warehouse comes from the line's w_name column whenever the grid
                            ' has that column.
                            If DataGridView1.Columns.Contains("warehouse") Then
                                DataGridView1.Rows(itemIndex).Cells("warehouse").Value = rdr("w_name")
                            End If
                        End If
                        DataGridView1_CellEndEdit(itemIndex, -1)
                    Loop

                    '*********************************************** ENDS HERE SALES  ********************************************
                End If

                ''**************************** SERVICESALES SECTION ******************************************
                If v_type = "Purchase" OrElse v_type = "Sales Return" OrElse v_type = "Sales" OrElse v_type = "Purchases Return" Then
                    ' Service lines are added after all item rows for the four trading types. They
                    ' are flagged isItem False and never merge.
                    DbTestEdit.getVoucherDetailsFromServiceSales(vno, rdr)
                    Do While rdr.Read
                        itemName = rdr("service")
                        rate = Format(rdr("rate_per_unit"), decimalFormat)
                        qty1 = Format(rdr("units"), decimalFormatQty)
                        Dim itemIndex As Integer = DataGridView1.Rows.Add()
                        DataGridView1.Rows(itemIndex).Cells("item").Value = itemName
                        DataGridView1.Rows(itemIndex).Cells("isItem").Value = "False"
                        ' Batch-related cells are blanked so service rows carry no batch details.
                        If DataGridView1.Columns.Contains("batch") Then
                            DataGridView1.Rows(itemIndex).Cells("batch").Value = ""
                            DataGridView1.Rows(itemIndex).Cells("brand").Value = ""
                            DataGridView1.Rows(itemIndex).Cells("mfgDate").Value = ""
                            DataGridView1.Rows(itemIndex).Cells("expDate").Value = ""
                            DataGridView1.Rows(itemIndex).Cells("weight").Value = ""
                            DataGridView1.Rows(itemIndex).Cells("height").Value = ""
                            DataGridView1.Rows(itemIndex).Cells("count").Value = ""
                        End If
                        DataGridView1.Rows(itemIndex).Cells("unit").Value = DbTestEdit.getSymbolOfService(itemName)
                        loadRatePerItems(itemName, itemIndex, "", False)
                        DataGridView1.Rows(itemIndex).Cells("qty").Value = qty1
                        DataGridView1.Rows(itemIndex).Cells("displayQty").Value = DbTestEdit.convertDecimalUnitsToHyphen(itemName, qty1, False, "", "", False, False)
                        DataGridView1.Rows(itemIndex).Cells("displayQty").ReadOnly = False 'TO ENABLE READ ONLY MANUALLY AS SERVICE CAN BE ADDED ONLY FOR ITEM-X. SO CODE PLACED INSIDE THE IF END LOOP ABOVE DID NOT WORK
                        ' Service rates follow the same purchase-to-sale rule as items; the
                        ' display rate then copies whatever ended up in the rate cell.
                        If convertPurchaseToSale AndAlso Not My.MySettings.Default.Transactionsettings_FetchPurchaseRateWhileConvertingPurchaseToSale Then
                            DataGridView1.Rows(itemIndex).Cells("rate").Value = Format(DbTestEdit.getPreviousSalePriceGivenServiceName(itemName, ""), decimalFormat)
                        Else
                            DataGridView1.Rows(itemIndex).Cells("rate").Value = rate
                        End If
                        DataGridView1.Rows(itemIndex).Cells("displayRate").Value = DataGridView1.Rows(itemIndex).Cells("rate").Value
                        If My.MySettings.Default.ItemTable_DisplayMRP Then
                            Dim mrp As Decimal = 0
                            If Not IsDBNull(rdr("mrp")) Then Decimal.TryParse(rdr("mrp"), mrp)
                            If mrp <> 0 Then DataGridView1.Rows(itemIndex).Cells("mrp").Value = Format(mrp, decimalFormat)
                        End If

                        Dim description As String = ""
                        If Not IsDBNull(rdr("desc")) Then
                            description = rdr("desc")
                        End If
                        If description = "0" Then description = DbTestEdit.getServiceDescription(itemName)

                        ' In separate mode the multi-discount cell is the formatted discount
                        ' followed by "%".
                        If itemMode = 0 Then
                            DataGridView1.Rows(itemIndex).Cells("discount").Value = Format(rdr("discount"), decimalFormat)
                            If My.MySettings.Default.ItemTable_enableMultiDiscount AndAlso DataGridView1.Columns.Contains("multiDiscount") Then
                                DataGridView1.Rows(itemIndex).Cells("multiDiscount").Value = Format(rdr("discount"), decimalFormat) & "%"
                            End If
                            Dim formattedTaxName As String = DbTestEdit.getTaxDetails(rdr("scheme_name"))
                            If cmbSelectTaxAccount.Items.Contains(formattedTaxName) Then
                                DataGridView1.Rows(itemIndex).Cells("tax").Value = formattedTaxName
                            Else
                                DataGridView1.Rows(itemIndex).Cells("tax").Value = Nothing
                            End If
                            DataGridView1.Rows(itemIndex).Cells("desc").Value = description
                        Else
                            DataGridView1.Rows(itemIndex).Cells("desc").Value = description
                        End If
                        DataGridView1_CellEndEdit(itemIndex, -1)
                    Loop
                End If
                ''***************************************** ENDS HERE FOR SERVICESALES ************************************

                'If only inventory item then only panelInventory should be visible.
                If cmbVoucherType.Text = "Sales" OrElse cmbVoucherType.Text = "Purchase" OrElse cmbVoucherType.Text = "Sales Return" OrElse cmbVoucherType.Text = "Purchases Return" Then

                    ' The first column's header says services and items for Sales and Purchase,
                    ' and items only for the return types.
                    panelInventory.Visible = True

                    If voucherTypeForCreateVoucher = "Sales" OrElse voucherTypeForCreateVoucher = "Purchase" Then
                        DataGridView1.Columns(0).HeaderText = "Service/Item Name"
                    Else
                        DataGridView1.Columns(0).HeaderText = "Item Name"
                    End If
                End If

                If convertPurchaseToSale Then

                    'If here we are converting purchase to sales(conversion) and then are able to set setDiscount property to true then qty would become 2 as this auto triggers cell click which increments the qty.

                Else


                    ' Returns, like purchase-to-sale, skip tax, charges, dispatch and set-off
                    ' loading, so they keep only the grid rows and the provisional total.
                    If createSaleReturnFromSale OrElse createPurchaseReturnFromPurchase Then

                    Else
                        ' The tax header sets the inclusive/exclusive radio. In common mode it
                        ' also gives the tax amount and scheme: chkTax is checked and its handler
                        ' run, except when several challans are combined. The scheme is applied to
                        ' the tax combo last.
                        Dim rdr2 As SQLiteDataReader = Nothing
                        DbTestEdit.getDetailsFromVoucherTaxGivenVchID(vno, rdr2)

                        Dim incExTax As String = ""
                        Dim taxamt As Decimal = 0
                        Dim schemeName As String = ""

                        If rdr2.Read Then
                            incExTax = rdr2("inc_ex")
                            If incExTax = "ex" Then
                                optExTax.Checked = True
                            ElseIf incExTax = "inc" Then
                                optIncTax.Checked = True
                            End If

                            If itemMode = 1 Then
                                'here no need to multiply by e.g. multiply by 100 because plus mode is deducted here e.g. tax was 15% the plus mode tax 15 in database, but tax was made 115 and percentage caculcation was performed which is removed now.
                                'DO CALCULATION IN TEMP OTHERWISE IT WILL CAUSE ERROR so no calculation performed
                                Decimal.TryParse(rdr2("amount"), taxamt)
                                schemeName = rdr2("scheme_name")
                                If convertDeliveryChallanToSales AndAlso convertDeliveryChallanToSalesVoucherList.Count > 1 Then
                                    chkTax.Checked = False
                                Else
                                    chkTax.Checked = True
                                    chkTax_CheckedChanged(sender, e)
                                End If
                                cmbSelectTaxAccount.Text = DbTestEdit.getTaxDetails(schemeName)

                            End If
                        End If

                        Dim tdsamt As Decimal = 0
                        Dim discamt As Decimal = 0
                        Dim othercharges As Decimal = 0
                        Dim otheramt As Decimal = 0
                        Dim roundOffAmount As Decimal = 0

                        ' Other charges are grouped by account name with amounts in a parallel
                        ' list. For example, Freight 50, Freight 20 and Packing 10 give Freight 70
                        ' and Packing 10, a total of 80, and the button reads "Freight,...".
                        arrListAccountNames = New ArrayList
                        arrListOtherAmount = New ArrayList

                        '''' *** CALCULATION NOT DONE IN CASE OF PURCHASE CONVERSION TO SALES. 0 WILL AUTOMATICALLY BE SHOWN IF ABSENT

                        rdr = Nothing
                        ' The combined voucher table is read with a flag that is True when the
                        ' invoice type is 2, and with the challan list when several challans are
                        ' combined.
                        If convertDeliveryChallanToSales AndAlso convertDeliveryChallanToSalesVoucherList.Count > 1 Then
                            rdr = DbTestEdit.getDetailsFromCombinedVoucherTableGivenVoucherId(vno, IIf(invoice_type = 2, True, False), convertDeliveryChallanToSalesVoucherList)
                        Else
                            rdr = DbTestEdit.getDetailsFromCombinedVoucherTableGivenVoucherId(vno, IIf(invoice_type = 2, True, False), Nothing)
                        End If
                        Do While rdr.Read
                            Dim debtorDebit As String = ""
                            Dim creditorCredit As String = ""
                            debtorDebit = rdr("debit")
                            creditorCredit = rdr("credit")

                            ' Sales side: a debit to Discount On Sale is the common discount, a
                            ' credit to Round Off is round off, and any other credit is an other
                            ' charge. With several challans the discount amount is shown but
                            ' chkDiscount stays unchecked.
                            If v_type = "Sales" OrElse v_type = "Purchases Return" Then
                                If debtorDebit = "Discount On Sale" Then
                                    If itemMode = 1 Then
                                        discamt = rdr("amount")
                                        If convertDeliveryChallanToSales AndAlso convertDeliveryChallanToSalesVoucherList.Count > 1 Then
                                            chkDiscount.Checked = False
                                        Else
                                            chkDiscount.Checked = True
                                        End If
                                        txtDiscountAmount.Text = Format(discamt, decimalFormat)
                                    End If
                                Else
                                    If creditorCredit = "Round Off" Then
                                        Decimal.TryParse(rdr("amount"), roundOffAmount)
                                        roundOffFound = True
                                    Else
                                        otheramt = rdr("amount")
                                        chkOtherCharge.Checked = True
                                        othercharges = othercharges + otheramt
                                        If arrListAccountNames.Count > 0 AndAlso arrListAccountNames.Contains(creditorCredit) Then
                                            Dim i = 0
                                            i = arrListAccountNames.IndexOf(creditorCredit)
                                            Dim tempOtherAmount As Decimal = 0
                                            Decimal.TryParse(arrListOtherAmount(i), tempOtherAmount)
                                            arrListOtherAmount(i) = tempOtherAmount + otheramt
                                        Else
                                            arrListAccountNames.Add(creditorCredit)
                                            arrListOtherAmount.Add(otheramt)
                                        End If
                                    End If
                                End If
                            ElseIf v_type = "Purchase" OrElse v_type = "Sales Return" Then
                                ' Purchase side mirrors this with credit and debit swapped: a
                                ' credit to Discount On Purchase is the discount and a debit to
                                ' Round Off is round off.
                                If creditorCredit = "Discount On Purchase" Then
                                    If itemMode = 1 Then
                                        discamt = rdr("amount")
                                        chkDiscount.Checked = True
                                        txtDiscountAmount.Text = Format(discamt, decimalFormat)
                                    End If
                                Else
                                    If debtorDebit = "Round Off" Then
                                        Decimal.TryParse(rdr("amount"), roundOffAmount)
                                        roundOffFound = True
                                    Else
                                        otheramt = rdr("amount")
                                        chkOtherCharge.Checked = True
                                        othercharges = othercharges + otheramt
                                        If arrListAccountNames.Count > 0 AndAlso arrListAccountNames.Contains(debtorDebit) Then
                                            Dim i = 0
                                            i = arrListAccountNames.IndexOf(debtorDebit)
                                            Dim tempOtherAmount As Decimal = 0
                                            Decimal.TryParse(arrListOtherAmount(i), tempOtherAmount)
                                            arrListOtherAmount(i) = tempOtherAmount + otheramt
                                        Else
                                            arrListAccountNames.Add(debtorDebit)
                                            arrListOtherAmount.Add(otheramt)
                                        End If
                                    End If
                                End If
                            ElseIf v_type = "Receipt" Then
                                ' Receipts look only at lines crediting a Sundry Debtors account:
                                ' a Direct Expenses debit is a discount and a Current Assets debit
                                ' is TDS. Payments mirror this with Direct Income and Current
                                ' Liabilities. A later match overwrites an earlier one.
                                If DbTestEdit.getAccountType(creditorCredit) = "Sundry Debtors" Then
                                    If DbTestEdit.getAccountType(debtorDebit) = "Direct Expenses" Then
                                        discamt = rdr("amount")
                                        cmbDiscountAccounts.Text = debtorDebit
                                        txtDiscountAmount.Text = discamt
                                        chkDiscount.Checked = True
                                    ElseIf DbTestEdit.getAccountType(debtorDebit) = "Current Assets" Then
                                        tdsamt = rdr("amount")
                                        cmbTDSAccounts.Text = debtorDebit
                                        txtTDSAmount.Text = tdsamt
                                        chkTDS.Checked = True
                                    End If
                                End If
                            ElseIf v_type = "Payment" Then
                                If DbTestEdit.getAccountType(debtorDebit) = "Sundry Creditors" Then
                                    If DbTestEdit.getAccountType(creditorCredit) = "Direct Income" Then
                                        discamt = rdr("amount")
                                        cmbDiscountAccounts.Text = creditorCredit
                                        txtDiscountAmount.Text = discamt
                                        chkDiscount.Checked = True
                                    ElseIf DbTestEdit.getAccountType(creditorCredit) = "Current Liabilities" Then
                                        tdsamt = rdr("amount")
                                        cmbTDSAccounts.Text = creditorCredit
                                        txtTDSAmount.Text = tdsamt
                                        chkTDS.Checked = True
                                    End If
                                End If
                            End If
                        Loop

                        ' taxamt stays 0 unless the voucher is in common mode, so separate-mode
                        ' tax is never subtracted below.
                        txtTaxAmount.Text = Format(taxamt, decimalFormat)
                        If roundOffFound Then txtRoundOff.Text = Format(roundOffAmount, decimalFormat)
                        ' Other charges are shown only when non-zero; any non-zero total means at
                        ' least one account was added, so index 0 exists.
                        If othercharges <> 0 Then
                            txtOtherCharges.Text = Format(othercharges, decimalFormat)
                            cmdOtherCharges.Text = arrListAccountNames(0) & ",..."
                        End If
                        txtTotalAmount.Text = Format(amount2, decimalFormat)
                        ' txtAmount is worked back from the stored total. Exclusive: total - tax -
                        ' other charges + discount + TDS - round off, so 1000 - 150 - 20 + 30 + 0
                        ' - 0.40 gives 859.60. Inclusive does not subtract the tax.
                        If incExTax <> "" AndAlso incExTax = "inc" Then
                            txtAmount.Text = Format(amount2 - othercharges + discamt + tdsamt - roundOffAmount, decimalFormat)
                        Else
                            txtAmount.Text = Format(amount2 - taxamt - othercharges + discamt + tdsamt - roundOffAmount, decimalFormat)
                        End If


                        ' With several challans, the amount is taken from the grid instead of the
                        ' single voucher's total.
                        If convertDeliveryChallanToSales AndAlso convertDeliveryChallanToSalesVoucherList.Count > 1 Then
                            fetchBalanceFromDataGridAndUpdateInTextField(DataGridView1, 3, txtAmount)
                        End If
                        ' The reference document is not fetched in web mode.
                        If isBKWebModeEnabled Then
                        Else
                            txtReferenceDoc.Text = DbTestEdit.fetchReferenceDoc(edit_voucher_no_string, False)
                        End If


                        Dim chalanNo As String = ""
                        Dim vehicleNo As String = ""
                        Dim dispatchDestination As String = ""
                        ' Dispatch fields are filled through ByRef arguments, and the checkbox
                        ' turns on if any of the three is non-empty.
                        DbTestEdit.fetchDispatchDetails(edit_voucher_no_string, chalanNo, vehicleNo, dispatchDestination)
                        txtDispatchDestination.Text = dispatchDestination
                        txtDispatchDocumentNo.Text = chalanNo
                        txtDispatchThrough.Text = vehicleNo
                        If dispatchDestination <> "" OrElse chalanNo <> "" OrElse vehicleNo <> "" Then
                            chkDispatchDetails.Checked = True
                        End If

                        ' Showing setoff button after everything is done in edit
                        If edit_voucher_no_string <> "" AndAlso Not createDuplicate AndAlso Not makeRecurringVoucher Then
                            ' Set-off is loaded only for a true edit that is not being duplicated
                            ' or made recurring.
                            showSetOffButton("")
                            '***** LOADING SETOFF INFO IN CASE OF EDITING *****


                            If DbTestEdit.isVoucherAgainstBill(edit_voucher_no_string) Then

                                ' Working and copy lists are rebuilt side by side from the same
                                ' rows, in the same order.
                                arrListVchID = New ArrayList
                                arrListVchOutstandingAmount = New ArrayList

                                copyOfarrListVchID = New ArrayList
                                copyOfArrListVchOutstandingAmount = New ArrayList

                                rdr = Nothing

                                DbTestEdit.getInvoiceDetailsGivenReceiptNo(vno, rdr)

                                Do While rdr.Read
                                    'reading all serial number and their corresponding amount
                                    copyOfarrListVchID.Add(CInt(rdr(1)))
                                    arrListVchID.Add(CInt(rdr(1)))

                                    ' Column 1 is the linked voucher id: -2 is opening balance, -1
                                    ' is advance payment, and any other id is shown by its serial
                                    ' number. Each entry adds to the label with a trailing ", ".
                                    If rdr(1) = -2 Then 'OPENING BALANCE
                                        lblSelectedVouchers.Text = lblSelectedVouchers.Text + "Against Opening Balance, "
                                    ElseIf rdr(1) = -1 Then 'string means ADVANCE PAYMENT,PAYMENT ON ACCOUNT, ON ACCOUNT PAYMENT
                                        lblSelectedVouchers.Text = lblSelectedVouchers.Text + "Advance Payment, "
                                    ElseIf rdr(1) <> -1 AndAlso rdr(1) <> -2 Then 'SERIAL NUMBER
                                        lblSelectedVouchers.Text = lblSelectedVouchers.Text + DbTestEdit.getSerialVoucherNo(rdr(1)) + ", "
                                    End If

                                    'reading outstanding amount
                                    arrListVchOutstandingAmount.Add(rdr(2))
                                    ' Column 2 is the outstanding amount, stored at the same index
                                    ' as its id.
                                    copyOfArrListVchOutstandingAmount.Add(rdr(2))
                                Loop

                                ' Any linked entry locks txtAmount so the amount stays tied to the
                                ' selected bills.
                                If arrListVchID.Count > 0 Then
                                    txtAmount.ReadOnly = True
                                End If
                            End If
                        End If
                    End If

                End If

            Catch ex As Exception
                logTextFile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") + vbCrLf + ex.Message + vbCrLf + convertToSecondryLanguage("1144"), "Operation Failed")
            Finally
                DbTestEdit.closeDatabase()
            End Try
        End If

        If edit_voucher_no_string <> "" Then
            ' The id is saved before the number is cleared below, because the recurring step needs
            ' it afterwards.
            tmpVoucherNo = Convert.ToInt32(edit_voucher_no_string)
        End If

        '******************************** END WHILE EDITING*****************************************


        If createDuplicate = True OrElse convertPurchaseToSale = True OrElse createSaleReturnFromSale = True OrElse createPurchaseReturnFromPurchase = True Then
            ' Clearing the edit number makes the rest of this handler, which tests
            ' edit_voucher_no_string, treat the copied voucher as new; the e-way bill and server
            ' id do not carry over.
            edit_voucher_no_string = ""
            createDuplicate = False
            convertPurchaseToSale = False
            ewayBill = ""
            unique_server_id = ""
        End If
        'IN CASE IF IT IS RECURRING VOUCHER LOAD WITH NEXT DATE DETAILS
        'AFTER EDIT OR CONVERT FROM DELIVERY CHALAN TO INVOICE
        'WHEN VOUCHER TYPE IS RECURRING
        If makeRecurringVoucher Then
            ' A recurring voucher moves to the next date computed from the saved id, with the due
            ' date matching it.
            Dim nextDate As String = ""

            Try
                DbTest.openDatabase("")

                nextDate = DbTest.getNextDateForRecurringTransaction(tmpVoucherNo)
                calVoucherDate.Value = DbTest.convertDateFromSqliteToDisplayFormat(nextDate)
                calVoucherDueDate.MinDate = calVoucherDate.MinDate
                calVoucherDueDate.Value = calVoucherDate.Value

            Catch ex As Exception
                logTextFile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") + vbCrLf + ex.Message + vbCrLf + convertToSecondryLanguage("1144"), "Operation Failed")
            Finally
                DbTest.closeDatabase()
            End Try


            ' The save handler is called directly during Load, so a recurring voucher is saved as
            ' soon as it is loaded.
            cmdSaveCreateVoucher_Click(sender, e)

        End If

        ''*************************** DEL ALL INVOICEVID's *****************************************
        If edit_voucher_no_string = "" AndAlso (voucherTypeForCreateVoucher = "Sales" OrElse voucherTypeForCreateVoucher = "Purchase") Then
            ' A new Sales or Purchase voucher drops any linked invoice and set-off lists, so the
            ' linked-invoice block below is skipped for it.
            invoiceVid = ""
            arrListVchID = Nothing
            arrListVchOutstandingAmount = Nothing
        End If


        'For the linked invoice load the account name and then load grid and set arrlistvchid also
        If invoiceVid <> "" Then
            ' A linked invoice sets the party (a sale's debit party goes to the credit side, a
            ' purchase's credit party to the debit side), sets one set-off entry with its
            ' outstanding amount and locks the amount. The date is today when the owner is
            ' frmDGAllAccountsNew, otherwise the invoice date.
            Try
                DbTest.openDatabase("")
                Dim rdr As SQLiteDataReader = Nothing
                DbTest.getVoucherDetails(invoiceVid, rdr, Nothing)
                Do While rdr.Read
                    If rdr("v_type") = "Sales" Then
                        cmbSearchToCredit1.Text = rdr("debit")
                    ElseIf rdr("v_type") = "Purchase" Then
                        cmbSearchByDebit1.Text = rdr("credit")
                    End If

                    If Owner.Name.ToString = My.Forms.frmDGAllAccountsNew.Name Then
                        calVoucherDate.Value = Now.Date
                    Else
                        calVoucherDate.Value = DbTest.convertDateFromSqliteToDisplayFormat(rdr("date"))
                    End If

                    arrListVchID = New ArrayList
                    arrListVchOutstandingAmount = New ArrayList
                    Dim outstandingAmount As Decimal

                    outstandingAmount = DbTest.getOutstandingAmountGivenVchNo(invoiceVid)
                    arrListVchID.Add(CInt(invoiceVid))
                    arrListVchOutstandingAmount.Add(outstandingAmount)
                    lblSelectedVouchers.Text = DbTest.getSerialVoucherNo(invoiceVid)
                    txtAmount.Text = Format(outstandingAmount, decimalFormat)
                    txtAmount.ReadOnly = True
                Loop
            Catch ex As Exception
                logTextFile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") + vbCrLf + ex.Message + vbCrLf + convertToSecondryLanguage("1144"), "Operation Failed")
            Finally
                DbTest.closeDatabase()
            End Try
            ' The id is kept in localTempInvoiceVid and cleared from invoiceVid, so the next load
            ' does not link it again.
            localTempInvoiceVid = invoiceVid
            invoiceVid = ""
        End If


        ' A challan being converted becomes an ordinary invoice: index 0 is selected and the
        ' challan flag is cleared before the combo is trimmed below.
        If isDeliveryChallan AndAlso convertDeliveryChallanToSales Then
            cmbInvoiceType.SelectedIndex = 0
            isDeliveryChallan = False
        End If

        ' With three invoice types, the third entry (index 2) is removed for anything but a
        ' challan. A challan keeps it selected and the invoice-type panel is hidden.
        If cmbInvoiceType.Items.Count = 3 Then
            If Not isDeliveryChallan Then
                cmbInvoiceType.Items.RemoveAt(2)
            Else
                cmbInvoiceType.SelectedIndex = 2
                panelInvoiceType.Visible = False
            End If
        End If

        logTextFile.writetolog("exiting - frmCreateVoucher_Load()", False, False)

        txtInvoiceNo.Focus()
        txtAmount.BackColor = Color.White
        txtOtherCharges.BackColor = Color.White
        txtDiscountAmount.BackColor = Color.White


        ' tempDrAccount keeps the debit account as loaded, after all the sources above have had
        ' their turn.
        tempDrAccount = cmbSearchByDebit1.Text

        updateShortcutStrings(Me)

        Try
            DbTest.openDatabase("")
            DbTest.getStartDateAndEndDateForSelectedFinancialYear(bgnDateString, endDateString)

            ' Beginner mode, on a new sales voucher when no transactions exist yet, shows the
            ' sample dialog. Its returned first account and item are applied and the item is added
            ' through the add button's handler. Both shared fields are then cleared so they are
            ' used once.
            If isBeginnerMode AndAlso voucherValueToBeSendToCheckPermission = "" Then
                If voucherTypeForCreateVoucher = "Sales" Then
                    If DbTest.countNumberOfTransactionsFromVouchers() = 0 Then
                        frmSampleSalesInvoice.ShowDialog(Me)
                        If firstAccount <> "" Then
                            cmbSearchByDebit1.Text = firstAccount
                        End If

                        If firstItem <> "" Then
                            cmbInventoryItem1.Text = firstItem
                            cmdAddInventoryItem_Click(sender, e)
                            Me.Show()
                            DataGridView1.Focus()
                        End If

                        firstAccount = ""
                        firstItem = ""
                    End If
                End If
            End If
        Catch ex As Exception
            logTextFile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") + vbCrLf + ex.Message + vbCrLf + convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            DbTest.closeDatabase()

        End Try

        ' Language loading runs after all control text has been set by the steps above.
        loadControlsLanguage(Me)

        If IsRoundOffRequired Then
            txtRoundOff.Visible = True
            lblRoundOff.Visible = True
        Else
            txtRoundOff.Visible = False
            lblRoundOff.Visible = False
        End If

        If My.MySettings.Default.Enable_SingleSeries_For_Invoicing Then
            ' AndAlso binds first, so the number is locked for a non-challan Sales voucher or for
            ' any type in web mode, whenever the single-series setting is on. Only new vouchers
            ' show "Auto Generated".
            If cmbVoucherType.Text = "Sales" AndAlso Not isDeliveryChallan OrElse isBKWebModeEnabled Then
                txtInvoiceNo.ReadOnly = True
                If edit_voucher_no_string = "" Then
                    txtInvoiceNo.Text = "Auto Generated"
                End If
            End If
        End If

        'create invoice with default date today not as the backdate of last entered invoice
        If is_VAT_GCC_Company AndAlso My.MySettings.Default.Country.ToUpper = "SAUDI ARABIA" AndAlso (voucherTypeForCreateVoucher = "Sales" OrElse voucherTypeForCreateVoucher = "Sales Return") AndAlso Not isDeliveryChallan Then
            ' This runs last, so it overrides any earlier date, including an edited voucher's
            ' stored date. Now includes the current time, and the picker is disabled.
            calVoucherDate.Value = Now
            calVoucherDate.Enabled = False
        End If
    End Sub

End Class
