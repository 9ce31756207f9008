' Handles a click on a transaction grid row and builds the month list and date ranges for the
' form's financial year. For any column other than 6, processDGTransactionClickEvent checks that
' the voucher is not settled and reads its type and flags from the database. It then opens the
' matching editing dialog through that form's shared edit fields. After OK with "save and new", it
' refreshes the affected grid rows, in web mode through the ids held in
' updatedVidFromBkWebForDgView. Column 6 instead builds a report string chosen by the clicked menu
' item's caption and shows it in frmSalesInvoice. fillMonthsAndYerListBoxNew reads
' cmbFinancialYear, so fillFinancialYearDopdown must fill and select it first; it writes two pairs
' of shared begin and end date strings.
Imports System.Data.SQLite

Partial Public Class frmDGAllAccountsNew
    Inherits System.Windows.Forms.Form

    ''' <param name="voucherNo">
    ''' If only one transaction is selected then pass the v_id.
    ''' If multiple transactions are selected then pass "multiple,index,length" which could be used to
    ''' obtain the array list of voucher which are selected by the user.
    ''' </param>
    Public Sub processDGTransactionClickEvent(ByVal voucherNo As String,
                                              ByVal column As Integer,
                                              ByVal buttonText As String,
                                              ByVal rowIndex As Integer,
                                              Optional ByVal isDeliveryChallanToInvoice As Boolean = False,
                                              Optional voucherNoAndRowIDList As ArrayList = Nothing)
        ' Without a verified license the click does nothing, and no message is shown.
        If (LicenseVerified <> True) Then
            Exit Sub
        End If

        ' Column 6 is the view-report path handled in the Else branch; every other column opens a
        ' voucher for editing.
        If column <> 6 Then
            ' This one helper is opened and closed twice below, once for the settlement check and
            ' once for the voucher lookups.
            Dim appDat As AppDataHelper = New AppDataHelper
            Try
                appDat.openDatabase("")
                ' A settled voucher is refused with a message before any dialog opens. If the
                ' check itself throws, the error is only logged and the method goes on to the
                ' editing path.
                If (appDat.isVoucherAlreadySettled(voucherNo) = True) Then
                    MsgBox(convertToSecondryLanguage("1180") & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1180", DGAllAccountsNew_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                    Exit Sub
                End If
            Catch ex As Exception
                Dim logError As LogFile = New LogFile
                logError.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
            Finally
                appDat.closeDatabase()
            End Try

            ' The edit fields of every editor form are cleared, so only the one form chosen below
            ' carries this voucher number.
            frmCreateVoucherMultipleExpense.edit_voucher_no_string = ""
            frmCreateVoucherMultipleExpense.edit_order_no_string = ""
            frmCreateVoucherMultipleExpense.createDuplicate = False

            frmCreateVoucher.edit_voucher_no_string = ""
            frmCreateVoucher.edit_order_no_string = Nothing
            frmCreateVoucher.createDuplicate = False

            frmManufacturingJournal.edit_voucher_no = ""
            frmManufacturingJournal.createDuplicate = False

            ' These defaults stand if the lookups below throw. An empty voucherType then matches
            ' no named type and falls through to the final Else branch, which opens
            ' frmCreateVoucher.
            Dim isPayRollVoucher As Boolean = False
            Dim isSalesVoucherAlreadyApprvd As Boolean = False
            Dim isMultipleExpenseVoucher As Boolean = False
            Dim voucherType As String = ""
            Dim voucherAssociation As String = ""

            Try
                appDat.openDatabase("")
                ' The returned Boolean decides later between frmCreateVoucherMultipleExpense and
                ' frmCreateVoucher.
                isMultipleExpenseVoucher = appDat.setValuesForCreateVoucherGivenVoucherNo(voucherNo)
                voucherType = appDat.getVoucherType(voucherNo)
                isSalesVoucherAlreadyApprvd = appDat.isEInvoiceForVoucherAlreadyGenerated(voucherNo)

                ' Payroll is tested only for Journal vouchers, so isPayRollVoucher stays False for
                ' every other type.
                If voucherType = "Journal" Then
                    isPayRollVoucher = appDat.isVoucherPayRoll(voucherNo)

                    If isPayRollVoucher = True Then
                        ' Only the first detail row is read. Its "debit" value is later compared
                        ' with "Advance Salary" to flag the salary dialog.
                        Dim datRd As SQLiteDataReader = Nothing
                        appDat.getVoucherDetails(voucherNo, datRd, Nothing)
                        If datRd.Read() = True Then
                            voucherAssociation = datRd.Item("debit").ToString
                        End If
                    End If
                End If

            Catch ex As Exception
                Dim logError As LogFile = New LogFile
                logError.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
            Finally
                appDat.closeDatabase()
            End Try

            ' The map is recreated empty before any dialog opens, so the key lookups after the
            ' dialog only see entries added during this edit.
            If isBKWebModeEnabled = True Then
                updatedVidFromBkWebForDgView = New Hashtable(New Dictionary(Of String, String)())
            End If

            ' Voucher type is tested before the payroll flag; a payroll Journal reaches
            ' frmCreditSalary only because "Journal" matches neither of the first two branches.
            If voucherType = "Manufacturing" Then
                'modify transaction dialog
                frmManufacturingJournal.edit_voucher_no = voucherNo
                frmManufacturingJournal.createDuplicate = False
                ' Any OK result sets varDialogResult; the grid row is refreshed only on the "save
                ' and new" branch, i.e. when buttonText is not "0".
                If (frmManufacturingJournal.ShowDialog(Me)) = System.Windows.Forms.DialogResult.OK Then
                    varDialogResult = True
                    If buttonText = "0" Then
                        'save pressed
                    Else
                        'save and new pressed
                        If isBKWebModeEnabled = True Then
                            ' In web mode the row is refreshed with the value the map holds for
                            ' the old number. For example, an entry "15" → "22" refreshes row
                            ' rowIndex with "22". With no entry for the voucher, the row is left
                            ' as it is.
                            If Not IsNothing(updatedVidFromBkWebForDgView) AndAlso updatedVidFromBkWebForDgView.ContainsKey(voucherNo) = True Then
                                Dim bkWebRow As DataGridViewRow = dgTransactions.Rows(rowIndex)
                                Call updateSingleDGRow(bkWebRow, updatedVidFromBkWebForDgView(voucherNo))
                            End If
                        Else
                            ' Outside web mode the voucher keeps its number, so the row is
                            ' reloaded with voucherNo itself.
                            Dim bkWebRow As DataGridViewRow = dgTransactions.Rows(rowIndex)
                            Call updateSingleDGRow(bkWebRow, voucherNo)
                        End If
                    End If
                End If
            ElseIf voucherType = "Stock Journal" Or voucherType = "Stock Adjustment" Then
                'modify transaction dialog
                frmStockJournal.v_type = voucherType
                ' Both "Stock Journal" and "Stock Adjustment" share frmStockJournal; v_type, set
                ' just above, tells the dialog which of the two it holds.
                frmStockJournal.edit_voucher_no = voucherNo
                frmStockJournal.createDuplicate = False
                If (frmStockJournal.ShowDialog(Me)) = System.Windows.Forms.DialogResult.OK Then
                    varDialogResult = True
                    If buttonText = "0" Then
                        'save pressed
                    Else
                        'save and new pressed
                        If isBKWebModeEnabled = True Then
                            If Not IsNothing(updatedVidFromBkWebForDgView) AndAlso updatedVidFromBkWebForDgView.ContainsKey(voucherNo) = True Then
                                Dim bkWebRow As DataGridViewRow = dgTransactions.Rows(rowIndex)
                                Call updateSingleDGRow(bkWebRow, updatedVidFromBkWebForDgView(voucherNo))
                            End If
                        Else
                            Dim bkWebRow As DataGridViewRow = dgTransactions.Rows(rowIndex)
                            Call updateSingleDGRow(bkWebRow, voucherNo)
                        End If
                    End If

                End If
            ElseIf isPayRollVoucher = True Then
                ' frmCreditSalary receives the payroll voucher id; IsAdvanceSalaryGiven is
                ' assigned only when the first detail row's debit is "Advance Salary".
                frmCreditSalary.edit_s_v_id = voucherNo
                If voucherAssociation = "Advance Salary" Then
                    frmCreditSalary.IsAdvanceSalaryGiven = True
                End If
                If (frmCreditSalary.ShowDialog(Me)) = System.Windows.Forms.DialogResult.OK Then
                    varDialogResult = True
                    If buttonText = "0" Then
                        'save pressed
                    Else 'save and new pressed
                        If isBKWebModeEnabled = True Then
                            If Not IsNothing(updatedVidFromBkWebForDgView) AndAlso updatedVidFromBkWebForDgView.ContainsKey(voucherNo) = True Then
                                Dim bkWebRow As DataGridViewRow = dgTransactions.Rows(rowIndex)
                                Call updateSingleDGRow(bkWebRow, updatedVidFromBkWebForDgView(voucherNo))
                            End If
                        Else
                            Dim bkWebRow As DataGridViewRow = dgTransactions.Rows(rowIndex)
                            Call updateSingleDGRow(bkWebRow, voucherNo)
                        End If
                    End If
                End If
            Else
                ' A Sales voucher whose e-invoice already exists needs explicit confirmation.
                ' Answering No leaves without opening any editor.
                If voucherType = "Sales" AndAlso isSalesVoucherAlreadyApprvd = True Then
                    If (MsgBox(convertToSecondryLanguage("e-invoice_has_already_generated_for_this_invoice") & vbCrLf &
                               convertToSecondryLanguage("editing_this_invoice_will_make_irn_invalid") & vbCrLf & vbCrLf &
                               convertToSecondryLanguage("do_you_still_want_to_edit_it?"),
                               MsgBoxStyle.YesNo Or MsgBoxStyle.Question,
                               convertToSecondryLanguage("continue")) = MsgBoxResult.No) Then
                        Exit Sub
                    End If
                End If
                ' The flag from setValuesForCreateVoucherGivenVoucherNo selects the
                ' multiple-expense editor; every other voucher uses frmCreateVoucher.
                If isMultipleExpenseVoucher = True Then
                    'modify transaction dialog
                    frmCreateVoucherMultipleExpense.edit_voucher_no_string = voucherNo
                    frmCreateVoucherMultipleExpense.edit_order_no_string = ""
                    frmCreateVoucherMultipleExpense.createDuplicate = False

                    If (frmCreateVoucherMultipleExpense.ShowDialog(Me)) = System.Windows.Forms.DialogResult.OK Then
                        varDialogResult = True
                        If buttonText = "0" Then
                            'save pressed
                        Else
                            'save and new pressed
                            If isBKWebModeEnabled = True Then
                                If Not IsNothing(updatedVidFromBkWebForDgView) AndAlso updatedVidFromBkWebForDgView.ContainsKey(voucherNo) = True Then
                                    Dim bkWebRow As DataGridViewRow = dgTransactions.Rows(rowIndex)
                                    Call updateSingleDGRow(bkWebRow, updatedVidFromBkWebForDgView(voucherNo))
                                End If
                            Else
                                Dim bkWebRow As DataGridViewRow = dgTransactions.Rows(rowIndex)
                                Call updateSingleDGRow(bkWebRow, voucherNo)
                            End If
                        End If
                    End If
                Else
                    'modify transaction dialog
                    frmCreateVoucher.edit_voucher_no_string = voucherNo
                    frmCreateVoucher.edit_order_no_string = Nothing
                    frmCreateVoucher.createDuplicate = False

                    ' Converting delivery challans sets createDuplicate to True. Every entry in
                    ' voucherNoAndRowIDList has the form "voucherNo,rowIndex", and only the
                    ' voucher part is passed on; for example, "12,3" contributes "12". The list
                    ' must be supplied in this mode, since For Each over Nothing throws and
                    ' nothing here catches it.
                    If (isDeliveryChallanToInvoice = True) Then
                        frmCreateVoucher.convertDeliveryChallanToSales = True
                        frmCreateVoucher.deliveryChallanNumber = voucherNo
                        frmCreateVoucher.createDuplicate = True

                        Dim list As ArrayList = New ArrayList
                        Dim voucherNoRowId As String()
                        For Each item In voucherNoAndRowIDList
                            voucherNoRowId = item.ToString().Split(","c)
                            list.Add(voucherNoRowId(0))
                        Next

                        frmCreateVoucher.convertDeliveryChallanToSalesVoucherList = list
                    Else
                        frmCreateVoucher.convertDeliveryChallanToSales = False
                        ' A normal edit turns conversion off and sets deliveryChallanNumber to -1,
                        ' so values from an earlier conversion do not carry over.
                        frmCreateVoucher.deliveryChallanNumber = -1
                    End If

                    If (frmCreateVoucher.ShowDialog(Me)) = System.Windows.Forms.DialogResult.OK Then
                        varDialogResult = True
                        If buttonText = "0" Then
                            'save pressed
                        Else
                            'save and new pressed
                            If Not voucherNoAndRowIDList Is Nothing AndAlso voucherNoAndRowIDList.Count > 1 Then
                                For Each item In voucherNoAndRowIDList
                                    Dim itemPart As String() = item.ToString().Split(","c)
                                    If isBKWebModeEnabled = True Then
                                        If Not IsNothing(updatedVidFromBkWebForDgView) AndAlso updatedVidFromBkWebForDgView.ContainsKey(itemPart(0)) = True Then
                                            ' Integer.Parse throws if the part after the comma is
                                            ' not a number or is missing, and dgTransactions.Rows
                                            ' throws if the index is out of range.
                                            Dim bkWebRow As DataGridViewRow = dgTransactions.Rows(Integer.Parse(itemPart(1).ToString()))
                                            Call updateSingleDGRow(bkWebRow, updatedVidFromBkWebForDgView(itemPart(0)))
                                        End If
                                    Else
                                        Dim bkWebRow As DataGridViewRow = dgTransactions.Rows(Integer.Parse(itemPart(1).ToString()))
                                        Call updateSingleDGRow(bkWebRow, itemPart(0))
                                    End If
                                Next
                            Else
                                If isBKWebModeEnabled = True Then
                                    If Not IsNothing(updatedVidFromBkWebForDgView) AndAlso updatedVidFromBkWebForDgView.ContainsKey(voucherNo) = True Then
                                        Dim bkWebRow As DataGridViewRow = dgTransactions.Rows(rowIndex)
                                        Call updateSingleDGRow(bkWebRow, updatedVidFromBkWebForDgView(voucherNo))
                                        ' On this single-row web path only, a "New v_id" key in
                                        ' the map also triggers updateLastTransactionInDG(-1).
                                        If updatedVidFromBkWebForDgView.ContainsKey("New v_id") Then
                                            Call updateLastTransactionInDG(-1)
                                        End If
                                    End If
                                Else
                                    Dim bkWebRow As DataGridViewRow = dgTransactions.Rows(rowIndex)
                                    Call updateSingleDGRow(bkWebRow, voucherNo)
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Else
            ' The report path opens no editor. It builds a report string, titles frmSalesInvoice
            ' and shows it.
            Dim invoiceString As String = ""
            Dim appdat As AppDataHelper = New AppDataHelper
            Dim voucherType As String = ""
            Try
                appdat.openDatabase("")
                voucherType = appdat.getVoucherType(voucherNo)
                ' buttonText is compared with the captions of the view menu items, so it must
                ' equal one of them exactly. With no match, invoiceString stays empty, the title
                ' is not changed, and the form is still shown.
                Select Case (buttonText)
                    Case ViewDeliveryNoteToolStripMenuItem.Text
                        invoiceString = appdat.generateDeliveryNote(voucherNo, True)
                        frmSalesInvoice.Text = convertToSecondryLanguage("delivery_note")
                    Case ViewInvoiceToolStripMenuItem.Text
                        ' The invoice item yields output only for Sales and Purchase vouchers; any
                        ' other type leaves invoiceString empty.
                        If voucherType = "Sales" Then
                            ' The same generator serves several reports. The second argument is
                            ' True only here, and the third is -1 for sales and purchase, 0 for
                            ' the debit note and 1 for the credit note.
                            invoiceString = appdat.generateSalesInvoice(voucherNo, True, -1, "")
                            ' Email details are filled with "debit" for sales invoices and debit
                            ' notes and with "credit" for receipts and credit notes. The other
                            ' reports fill none.
                            appdat.fetchAndFillEmailDetails("debit", voucherNo, False)
                            frmSalesInvoice.Text = convertToSecondryLanguage("sales_invoice")
                        ElseIf voucherType = "Purchase" Then
                            invoiceString = appdat.generateSalesInvoice(voucherNo, False, -1, "")
                            frmSalesInvoice.Text = convertToSecondryLanguage("purchase")
                        End If
                    Case ViewReceiptToolStripMenuItem.Text
                        ' Receipt and remittance advice share generateReceiptReport, differing
                        ' only in the Boolean passed: True here, False for remittance.
                        invoiceString = appdat.generateReceiptReport(voucherNo, True)
                        appdat.fetchAndFillEmailDetails("credit", voucherNo, False)
                        frmSalesInvoice.Text = convertToSecondryLanguage("receipt")

                    Case ViewRemittenceAdviceToolStripMenuItem.Text
                        invoiceString = appdat.generateReceiptReport(voucherNo, False)
                        frmSalesInvoice.Text = convertToSecondryLanguage("remittance_advice")

                    Case ViewDebitNoteToolStripMenuItem.Text
                        invoiceString = appdat.generateSalesInvoice(voucherNo, False, 0, "")
                        appdat.fetchAndFillEmailDetails("debit", voucherNo, False)
                        frmSalesInvoice.Text = convertToSecondryLanguage("debit_note_purchases_return")

                    Case ViewCreditNoteToolStripMenuItem.Text
                        invoiceString = appdat.generateSalesInvoice(voucherNo, False, 1, "")
                        appdat.fetchAndFillEmailDetails("credit", voucherNo, False)
                        frmSalesInvoice.Text = convertToSecondryLanguage("credit_note_sales_return")

                    Case ViewManufacturingJournalToolStripMenuItem.Text
                        invoiceString = appdat.generateManufacturingInvoice(voucherNo)
                        frmSalesInvoice.Text = convertToSecondryLanguage("manufacturing_journal")

                    Case ViewStockJournalToolStripMenuItem.Text
                        invoiceString = appdat.generateStockJournalInvoice(voucherNo)
                        frmSalesInvoice.Text = convertToSecondryLanguage("stock_journal")

                    Case ViewExpenseToolStripMenuItem.Text
                        ' Expense, income, journal and banking all use
                        ' generateExpenseIncomeJournalReport with the same argument; only the form
                        ' title differs.
                        invoiceString = appdat.generateExpenseIncomeJournalReport(voucherNo)
                        frmSalesInvoice.Text = convertToSecondryLanguage("expense")
                    Case ViewIncomeToolStripMenuItem.Text
                        invoiceString = appdat.generateExpenseIncomeJournalReport(voucherNo)
                        frmSalesInvoice.Text = convertToSecondryLanguage("income")
                    Case ViewJournalToolStripMenuItem.Text
                        invoiceString = appdat.generateExpenseIncomeJournalReport(voucherNo)
                        frmSalesInvoice.Text = convertToSecondryLanguage("journal")
                    Case ViewBankingTransactionToolStripMenuItem.Text
                        invoiceString = appdat.generateExpenseIncomeJournalReport(voucherNo)
                        frmSalesInvoice.Text = convertToSecondryLanguage("banking")
                End Select
            Catch ex As Exception
                Dim logError As LogFile = New LogFile

                logError.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
            Finally
                appdat.closeDatabase()
            End Try

            ' If report building threw, invoiceString is empty or partly chosen, yet the report is
            ' still displayed and the dialog opened.
            Dim rep As AppReports = New AppReports()
            rep.displayReport(invoiceString, frmSalesInvoice.webSalesInvoice)
            ' printDirectly is set to False before every showing of this shared form.
            frmSalesInvoice.printDirectly = False
            frmSalesInvoice.ShowDialog(Me)
        End If
    End Sub

    ''' <summary>
    ''' Items are appended to whatever the list already holds; the selected text then mirrors the
    ''' main menu's current financial year.
    ''' </summary>
    Private Sub fillFinancialYearDopdown()
        For Each i As String In frmNewMainMenu.cmbFinancialYear.Items
            cmbFinancialYear.Items.Add(i)
        Next
        cmbFinancialYear.Text = frmNewMainMenu.cmbFinancialYear.Text
    End Sub

    Public Sub fillMonthsAndYerListBoxNew()
        ' The year text is split by position. A value "AAAA-BBBB" gives FromYear "AAAA"
        ' (characters 1 to 4) and ToYear "BBBB" (everything from character 6).
        Dim tempString As String = cmbFinancialYear.Text.ToString
        Dim FromYear As String = Mid(tempString, 1, 4)
        Dim ToYear As String = Mid(tempString, 6)
        Dim begDateString As String = ""
        Dim endDateString As String = ""
        Dim begDate As DateTime
        Dim endDate As DateTime

        Dim appDat As AppDataHelper = New AppDataHelper
        Try
            appDat.openDatabase("")

            Dim finYr As String = appDat.getFinYr()

            ' The first four characters of getFinYr's value are replaced by each year and the rest
            ' is kept. For example, a value "YYYY-MM-DD" with FromYear "AAAA" becomes
            ' "AAAA-MM-DD".
            begDateString = FromYear + Mid(finYr, 5)
            endDateString = ToYear + Mid(finYr, 5)

            begDate = appDat.convertDateFromSqliteToDisplayFormat(begDateString)
            ' The start of the following year minus one day gives the last day of the selected
            ' financial year.
            endDate = appDat.convertDateFromSqliteToDisplayFormat(endDateString).AddDays(-1)

            ' A negative day difference means today falls before that last day, so the range is
            ' cut off at today.
            If DateDiff(DateInterval.Day, endDate, Now) < 0 Then
                endDate = Now
            End If

            ' The begin string keeps the SQLite form built above, while the end string is
            ' converted back from the possibly clamped endDate.
            begDateStringForAllAccounts = begDateString
            endDateStringForAllAccounts = appDat.convertDateFromDisplayToSqliteFormat(endDate)
        Catch ex As Exception
            Dim logError As LogFile = New LogFile
            logError.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            appDat.closeDatabase()
        End Try


        ' Any failure while building the list is silently ignored, leaving whatever items were
        ' added before the error.
        Try
            lstMonths.Items.Clear()
            lstMonths.Items.Add("All")
            Dim tempDateTime As DateTime = begDate

            '24-06-2015 : modifications for items not loading for years > 2015 for viewtransactions screen
            'Begin
            Do While DateDiff(DateInterval.Day, endDate, tempDateTime) <= 0
                ' Each month from begDate is listed as "MMM-year" while it is not after endDate by
                ' day. AddMonths keeps the day of month, so the loop stops after the month that
                ' contains endDate.
                lstMonths.Items.Add(tempDateTime.ToString("MMM") & "-" & tempDateTime.Year)
                tempDateTime = tempDateTime.AddMonths(1)
            Loop
            'End

            If lstMonths.Items.Contains(Now.ToString("MMM") & "-" & Now.Year) Then
                ' The current month is preselected when listed; otherwise endDate's month is
                ' paired with the current year.
                lstMonths.Text = Now.ToString("MMM") & "-" & Now.Year
            Else
                lstMonths.Text = endDate.ToString("MMM") & "-" & Now.Year
            End If

        Catch ex As Exception

        End Try

        Try
            appDat.openDatabase("")


            ' The second pair of shared strings uses the clamped dates.
            begDateStringForViewAllTransactions = appDat.convertDateFromDisplayToSqliteFormat(begDate)
            endDateStringForViewAllTransactions = appDat.convertDateFromDisplayToSqliteFormat(endDate)
            ' For the last financial year in the dropdown, the end instead becomes the latest
            ' voucher date found in the transactions.
            If tempString = cmbFinancialYear.Items.Item(cmbFinancialYear.Items.Count - 1) Then
                endDateStringForViewAllTransactions = appDat.getMaxVoucherDateFromTransactions()
            End If
        Catch ex As Exception
            Dim logError As LogFile = New LogFile
            logError.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            appDat.closeDatabase()
        End Try

        ' This runs after the text selection above and overrides it, so the last month listed ends
        ' up selected; if no month was added, "All" is selected.
        lstMonths.SelectedIndex = lstMonths.Items.Count - 1

    End Sub

End Class
