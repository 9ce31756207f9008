Imports System.Data.SQLite

Partial Public Class frmDGAllAccountsNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Text searched for with the Search button; empty lists every transaction of the period.
    ''' </summary>
    Private transactionSearchText As String = ""

    ''' <summary>
    ''' Both loadTransactions and updateSingleDGRow use this SELECT, so a listed row and a refreshed
    ''' row are filled from the same columns. Outstanding is the sum of the voucher's bill amounts
    ''' minus the receipts and payments made against it, with each sum defaulting to 0. For example,
    ''' bills of 1000 and 500 with a receipt of 600 give 900.
    ''' </summary>
    Private Const transactionColumnsSql As String = "SELECT v.date, v.vch_no, v.v_type, v.debit, v.credit, v.amount, v.v_id, ifnull(v.invoice_type,0) AS invoice_type, (SELECT COUNT(*) FROM bill b WHERE b.v_id = v.v_id) AS bills, ifnull((SELECT SUM(b.amount) FROM bill b WHERE b.v_id = v.v_id),0) - ifnull((SELECT SUM(r.amount) FROM bill_receipt_payment r WHERE r.b_v_id = v.v_id),0) AS outstanding FROM vouchers v"

#Region "Loading"
    Private Sub frmDGAllAccountsNew_Load(sender As Object, e As EventArgs) Handles Me.Load
        adjustForm(Me, True, True)
        loadControlsLanguage(Me)
        varDialogResult = False
        transactionsIndex = 0
        ' A limit setting of zero or below falls back to pages of 100 rows.
        transactionsLimit = If(My.Settings.TransactionsLimit > 0, My.Settings.TransactionsLimit, 100)
        ' The mark paid and mark unpaid menu items follow the option ticked in the main menu.
        MarkPaidToolStripMenuItem.Visible = frmNewMainMenu.DisplayMarkPaidUnpaidOptionsInTransactionsToolStripMenuItem.Checked
        MarkUnpaidToolStripMenuItem.Visible = MarkPaidToolStripMenuItem.Visible
        cmbFinancialYear.Items.Clear()
        fillFinancialYearDopdown()
        ' When no year is selected, the last financial year in the list is chosen. This raises
        ' SelectedIndexChanged, which refills the months and loads the accounts.
        If cmbFinancialYear.SelectedIndex < 0 AndAlso cmbFinancialYear.Items.Count > 0 Then cmbFinancialYear.SelectedIndex = cmbFinancialYear.Items.Count - 1
        loadAccounts()
    End Sub

    ''' <summary>
    ''' Changing the year refills the month list and the balances of the accounts.
    ''' </summary>
    Private Sub cmbFinancialYear_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbFinancialYear.SelectedIndexChanged
        fillMonthsAndYerListBoxNew()
        loadAccounts()
    End Sub

    Private Sub lstMonths_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstMonths.SelectedIndexChanged
        ' Choosing another month starts again at the first page.
        transactionsIndex = 0
        loadTransactions()
    End Sub

    ''' <summary>
    ''' Lists the accounts (of the group chosen in the main window, if any) with their balance at the
    ''' end of the financial year; zero balances only when that option is on.
    ''' </summary>
    Private Sub loadAccounts()
        ' The balances are computed at this end date, so nothing is listed until it is set.
        If endDateStringForAllAccounts = "" Then Exit Sub
        DataGridView1.Rows.Clear()
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            ' An empty group parameter matches every account; otherwise only accounts of that
            ' group are listed.
            Dim cmd As New SQLiteCommand("SELECT aname, ifnull(a_type,'') FROM account_detail WHERE @group = '' OR a_type = @group ORDER BY aname;")
            cmd.Parameters.AddWithValue("@group", If(mainMenuSelectedGroupName, ""))
            Dim reader As SQLiteDataReader = Nothing
            db.selectFromDatabase("", reader, cmd)
            While reader.Read()
                ' One balance query is run per account, so loading takes longer as the number of
                ' accounts grows.
                Dim balance As Decimal = db.getOpeningOrClosingBalanceGivenDate(reader(0).ToString, "", endDateStringForAllAccounts, False, True)
                If balance <> 0 OrElse frmNewMainMenu.DisplayZeroBalanceAccountsToolStripMenuItem.Checked Then DataGridView1.Rows.Add(reader(0).ToString, reader(1).ToString, Format(balance, decimalFormat))
            End While
        Catch ex As Exception
            Dim logError As New LogFile
            logError.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
        ' The account filter is applied again, so that newly added rows respect the text already
        ' in the search box.
        txtSearch_TextChanged(txtSearch, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' One page of the transactions of the chosen month (or the whole year for "All"), narrowed to
    ''' the chosen account, voucher type, recurring vouchers, delivery challans, a single voucher or
    ''' the searched text.
    ''' </summary>
    Private Sub loadTransactions()
        dgTransactions.Rows.Clear()
        ' The dates start as the whole period, and a chosen month narrows them.
        Dim fromDate As String = begDateStringForViewAllTransactions, toDate As String = endDateStringForViewAllTransactions
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            ' Index 0 is the entry for all months. Other entries are parsed as MMM-yyyy in the
            ' current culture and give the first and last day of that month;
            ' AddMonths(1).AddDays(-1) lands on the last day whatever the month's length.
            If lstMonths.SelectedIndex > 0 Then
                Dim monthStart As Date = Date.ParseExact(lstMonths.Text, "MMM-yyyy", Globalization.CultureInfo.CurrentCulture)
                fromDate = db.convertDateFromDisplayToSqliteFormat(monthStart)
                toDate = db.convertDateFromDisplayToSqliteFormat(monthStart.AddMonths(1).AddDays(-1))
            End If
            ' AND binds tighter than OR, so a given voucher id is loaded on its own whatever the
            ' dates, and otherwise the date range applies. Each filter after that is switched off
            ' by an empty text or by 0. Rows are ordered by date and then id, so the pages do not
            ' overlap.
            Dim cmd As New SQLiteCommand(transactionColumnsSql & " WHERE (@vid <> -1 AND v.v_id = @vid OR @vid = -1 AND v.date BETWEEN @from AND @to)" &
                " AND (@acc = '' OR v.debit = @acc OR v.credit = @acc) AND (@vtype = '' OR v.v_type = @vtype)" &
                " AND (@recurring = 0 OR v.v_id IN (SELECT v_id FROM recurring_vouchers)) AND (@challan = 0 OR v.invoice_type = 2)" &
                " AND (@search = '' OR v.vch_no LIKE @like OR v.narration LIKE @like OR v.debit LIKE @like OR v.credit LIKE @like OR CAST(v.amount AS TEXT) LIKE @like)" &
                " ORDER BY v.date, v.v_id LIMIT @limit OFFSET @offset;")
            With cmd.Parameters
                ' A value of -1 means no single voucher is asked for.
                .AddWithValue("@vid", givenSingleVIdToLoad)
                .AddWithValue("@from", fromDate)
                .AddWithValue("@to", toDate)
                .AddWithValue("@acc", If(accountName, ""))
                .AddWithValue("@vtype", If(voucherType, ""))
                .AddWithValue("@recurring", If(recurringTransactions, 1, 0))
                .AddWithValue("@challan", If(isDeliveryChallan, 1, 0))
                .AddWithValue("@search", transactionSearchText)
                ' The search text is wrapped in %, so it matches anywhere in the field. A % or _
                ' typed by the user also acts as a LIKE wildcard.
                .AddWithValue("@like", "%" & transactionSearchText & "%")
                .AddWithValue("@limit", transactionsLimit)
                ' The offset is the page index times the limit. For example, index 2 with a limit
                ' of 100 skips 200 rows.
                .AddWithValue("@offset", transactionsIndex * transactionsLimit)
            End With
            Dim reader As SQLiteDataReader = Nothing
            db.selectFromDatabase("", reader, cmd)
            While reader.Read()
                fillTransactionRow(dgTransactions.Rows(dgTransactions.Rows.Add()), reader, db)
            End While
        Catch ex As Exception
            Dim logError As New LogFile
            logError.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
        ' The page label counts from 1, while the page index counts from 0.
        lblTransactionsPageIndex.Text = (transactionsIndex + 1).ToString
        cmdPreviousTransactions.Enabled = transactionsIndex > 0
        ' Next is enabled only when the page is full. With 200 rows and a limit of 100, Next stays
        ' enabled on the second page and the third page comes up empty.
        cmdNextTransactions.Enabled = dgTransactions.Rows.Count = transactionsLimit
    End Sub

    Private Sub fillTransactionRow(row As DataGridViewRow, reader As SQLiteDataReader, db As AppDataHelper)
        Dim vType As String = reader("v_type").ToString
        ' The stored date is converted to display form and then formatted with the date format
        ' chosen in the main menu.
        row.Cells(0).Value = CDate(db.convertDateFromSqliteToDisplayFormat(reader("date").ToString)).ToString(frmNewMainMenu.cmbDateFormat.Text)
        row.Cells(1).Value = reader("vch_no").ToString
        row.Cells(2).Value = vType
        row.Cells(3).Value = reader("debit").ToString & " / " & reader("credit").ToString
        row.Cells(4).Value = Format(CDec(reader("amount")), decimalFormat)
        ' Column 5 holds the voucher id. currentVoucher, the duplicate check and the cancel code
        ' all read it from this column.
        row.Cells(5).Value = reader("v_id").ToString
        ' Column 6 holds the caption of the view menu item for this row, with invoice_type 2
        ' counting as a delivery challan. The context menu and the view handlers read this caption
        ' back.
        row.Cells(6).Value = viewCaption(vType, reader("invoice_type").ToString = "2").Text
        ' The cell stays blank when the voucher has no bills. A negative outstanding, where more
        ' was paid than billed, is shown as zero.
        row.Cells(7).Value = If(CInt(reader("bills")) = 0, "", Format(Math.Max(CDec(reader("outstanding")), 0), decimalFormat))
    End Sub

    ''' <summary>
    ''' The view menu item whose caption opens the printable form of a voucher of this type.
    ''' </summary>
    Private Function viewCaption(vType As String, deliveryChallan As Boolean) As ToolStripMenuItem
        ' A delivery challan is checked before the voucher type, so a challan always gets the
        ' delivery note view.
        If deliveryChallan Then Return ViewDeliveryNoteToolStripMenuItem
        Select Case vType
            Case _v_type_sales, _v_type_purchase : Return ViewInvoiceToolStripMenuItem
            Case _v_type_receipt : Return ViewReceiptToolStripMenuItem
            Case _v_type_payment : Return ViewRemittenceAdviceToolStripMenuItem
            Case _v_type_sr : Return ViewCreditNoteToolStripMenuItem
            Case _v_type_pr : Return ViewDebitNoteToolStripMenuItem
            Case _manufacturing : Return ViewManufacturingJournalToolStripMenuItem
            Case _stock_journal, _stock_adjustment : Return ViewStockJournalToolStripMenuItem
            Case _v_type_contra : Return ViewBankingTransactionToolStripMenuItem
            ' Any type not listed above, journals included, opens the journal view.
            Case Else : Return ViewJournalToolStripMenuItem
        End Select
    End Function

    ''' <summary>
    ''' Reads one voucher again into its grid row, after it was edited, cancelled or marked.
    ''' </summary>
    Private Sub updateSingleDGRow(row As DataGridViewRow, vId As Object)
        ' The method opens its own connection, so callers do not need one. If no voucher matches,
        ' the row keeps its old values; a newly added row stays empty.
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            Dim cmd As New SQLiteCommand(transactionColumnsSql & " WHERE v.v_id = @vid;")
            cmd.Parameters.AddWithValue("@vid", vId)
            Dim reader As SQLiteDataReader = Nothing
            db.selectFromDatabase("", reader, cmd)
            If reader.Read() Then fillTransactionRow(row, reader, db)
        Catch ex As Exception
            Dim logError As New LogFile
            logError.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
    End Sub

    ''' <summary>
    ''' Adds a voucher just created to the end of the list; -1 means the newest voucher. A voucher
    ''' already listed (nothing was saved) is not added again.
    ''' </summary>
    Private Sub updateLastTransactionInDG(vId As Integer)
        ' An id of -1 is replaced by the highest voucher id.
        If vId = -1 Then
            Dim db As New AppDataHelper
            Try
                db.openDatabase("")
                vId = CInt(db.getMaxVoucherID())
            Catch ex As Exception
                Dim logError As New LogFile
                logError.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
            Finally
                db.closeDatabase()
            End Try
        End If
        ' Ids are compared as text against column 5, so a voucher already listed, or an id of zero
        ' or less, adds no row.
        If vId <= 0 OrElse dgTransactions.Rows.Cast(Of DataGridViewRow).Any(Function(r) CStr(r.Cells(5).Value) = CStr(vId)) Then Exit Sub
        Dim row As DataGridViewRow = dgTransactions.Rows(dgTransactions.Rows.Add())
        updateSingleDGRow(row, vId)
        ' Making the new row current scrolls it into view and selects it.
        dgTransactions.CurrentCell = row.Cells(0)
    End Sub
#End Region

#Region "Transactions"
    Private Function currentVoucher() As String
        ' An empty string means no row is current, and every caller checks for it before acting.
        If dgTransactions.CurrentRow Is Nothing Then Return ""
        Return CStr(dgTransactions.CurrentRow.Cells(5).Value)
    End Function

    ''' <summary>
    ''' The indexes follow the order of SelectedRows. When nothing is selected, the current row
    ''' alone is used.
    ''' </summary>
    Private Function selectedRowIndexes() As ArrayList
        Dim rows As New ArrayList
        For Each row As DataGridViewRow In dgTransactions.SelectedRows
            rows.Add(row.Index)
        Next
        ' A grid with a current row but no selection still gives one index, so a cancel or delete
        ' always has a row to work on.
        If rows.Count = 0 AndAlso dgTransactions.CurrentRow IsNot Nothing Then rows.Add(dgTransactions.CurrentRow.Index)
        Return rows
    End Function

    Private Sub EditToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditToolStripMenuItem.Click, ToolStripButton9.Click, dgTransactions.CellDoubleClick
        If currentVoucher() <> "" Then processDGTransactionClickEvent(currentVoucher(), 0, "1", dgTransactions.CurrentRow.Index)
    End Sub

    Private Sub cmdDeleteVoucher_Click(sender As Object, e As EventArgs) Handles DeleteToolStripMenuItem.Click, ToolStripButton10.Click
        If currentVoucher() <> "" Then processDGTransactionDeleteEventForMultiple(selectedRowIndexes())
    End Sub

    Private Sub cmdCancelVoucher_Click(sender As Object, e As EventArgs) Handles CancelToolStripMenuItem.Click, ToolStripButton3.Click
        If currentVoucher() <> "" Then processDGCancelTransactionEventForMultiple(selectedRowIndexes())
    End Sub

    Private Sub CreateDuplicateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CreateDuplicateToolStripMenuItem.Click, CreateSalesReturnToolStripMenuItem.Click, CreatePurchaseReturnToolStripMenuItem.Click, ConvertPurchaseToSaleToolStripMenuItem.Click
        If currentVoucher() = "" Then Exit Sub
        ' Each flag is True only for its own menu item, so a plain duplicate clears all three
        ' before the voucher is opened.
        frmCreateVoucher.createSaleReturnFromSale = sender Is CreateSalesReturnToolStripMenuItem
        frmCreateVoucher.createPurchaseReturnFromPurchase = sender Is CreatePurchaseReturnToolStripMenuItem
        frmCreateVoucher.convertPurchaseToSale = sender Is ConvertPurchaseToSaleToolStripMenuItem
        processDGTransactionCreateDuplicateEvent(currentVoucher(), 0)
    End Sub

    Private Sub ConvertDeliveryChallanToInvoiceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConvertDeliveryChallanToInvoiceToolStripMenuItem.Click
        ' The converted challan is passed as a list entry of the form "voucher id,row index".
        If currentVoucher() <> "" Then processDGTransactionClickEvent(currentVoucher(), 0, "1", dgTransactions.CurrentRow.Index, True, New ArrayList From {currentVoucher() & "," & dgTransactions.CurrentRow.Index})
    End Sub

    Private Sub recurringToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NoneToolStripMenuItem.Click, EveryDayToolStripMenuItem.Click, EveryWeekToolStripMenuItem.Click, EveryMonthToolStripMenuItem.Click,
            EveryThreeMonthsToolStripMenuItem.Click, EverySixMonthsToolStripMenuItem.Click, EveryYearToolStripMenuItem.Click, EveryTwoWeeksToolStripMenuItem.Click, EveryFourWeeksToolStripMenuItem.Click, EverySixWeeksToolStripMenuItem.Click, EveryTwoMonthsToolStripMenuItem.Click
        If currentVoucher() = "" Then Exit Sub
        ' The recurring type is the position of the clicked item in this array, from None at 0 and
        ' EveryDay at 1 up to EveryTwoMonths at 10. EveryTwoWeeks is 7, after EveryYear at 6, so
        ' the numbers do not follow the length of the interval.
        Dim recurringType As Integer = Array.IndexOf(New Object() {NoneToolStripMenuItem, EveryDayToolStripMenuItem, EveryWeekToolStripMenuItem, EveryMonthToolStripMenuItem, EveryThreeMonthsToolStripMenuItem, EverySixMonthsToolStripMenuItem,
            EveryYearToolStripMenuItem, EveryTwoWeeksToolStripMenuItem, EveryFourWeeksToolStripMenuItem, EverySixWeeksToolStripMenuItem, EveryTwoMonthsToolStripMenuItem}, sender)
        processDGTransactionMarkRecurringEvent(currentVoucher(), 0, recurringType)
    End Sub

    Private Sub MarkPaidToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MarkPaidToolStripMenuItem.Click
        If currentVoucher() <> "" Then processDGTransactionMarkPaidEvent(currentVoucher(), dgTransactions.CurrentRow.Index)
    End Sub

    Private Sub MarkUnpaidToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MarkUnpaidToolStripMenuItem.Click
        If currentVoucher() <> "" Then processDGTransactionMarkUnpaidEvent(currentVoucher(), dgTransactions.CurrentRow.Index)
    End Sub

    ''' <summary>
    ''' View Voucher shows the row's own document; the items of the View menu show theirs.
    ''' </summary>
    Private Sub ViewVoucherToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewVoucherToolStripMenuItem.Click, ToolStripMenuItem7.Click, ViewDeliveryNoteToolStripMenuItem.Click,
            ViewInvoiceToolStripMenuItem.Click, ViewReceiptToolStripMenuItem.Click, ViewRemittenceAdviceToolStripMenuItem.Click, ViewCreditNoteToolStripMenuItem.Click, ViewDebitNoteToolStripMenuItem.Click,
            ViewExpenseToolStripMenuItem.Click, ViewIncomeToolStripMenuItem.Click, ViewJournalToolStripMenuItem.Click, ViewManufacturingJournalToolStripMenuItem.Click, ViewStockJournalToolStripMenuItem.Click,
            ViewBankingTransactionToolStripMenuItem.Click
        If currentVoucher() = "" Then Exit Sub
        ' View Voucher and ToolStripMenuItem7 use the caption stored in column 6 for the row's own
        ' document; any other item passes its own text.
        Dim caption As String = If(sender Is ViewVoucherToolStripMenuItem OrElse sender Is ToolStripMenuItem7, CStr(dgTransactions.CurrentRow.Cells(6).Value), CType(sender, ToolStripMenuItem).Text)
        processDGTransactionClickEvent(currentVoucher(), 6, caption, dgTransactions.CurrentRow.Index)
    End Sub

    Private Sub EWayBillToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EWayBillToolStripMenuItem.Click
        If currentVoucher() = "" Then Exit Sub
        frmEWayBill.v_id = currentVoucher()
        frmEWayBill.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Registers the sales voucher with the e-invoice service and stores its acknowledgement, IRN and
    ''' signed invoice and QR code on the voucher.
    ''' </summary>
    Private Sub EInvoiceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EInvoiceToolStripMenuItem.Click
        If currentVoucher() = "" Then Exit Sub
        ' Only Sales rows can be sent, and only while e-invoicing is switched on.
        If Not My.Settings.isEInvoiceActive OrElse CStr(dgTransactions.CurrentRow.Cells(2).Value) <> _v_type_sales Then
            MsgBox(convertToSecondryLanguage("1081") & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1081", DGAllAccountsNew_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            Exit Sub
        End If
        Dim invoice As New clsEWayBillGenerationRequest
        Dim details As New eInvoiceStruct
        Dim response As New structEWayResponse
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            invoice.readVoucher(db, currentVoucher())
            ' The service is called with the seller GSTIN read from the voucher, and the call
            ' fills details. The voucher is updated only when the response reports success.
            response = New clsEwayBillGeneration With {.gstin = invoice.fromGstin}.GenerateEInvoice(invoice, details)
            If response.success Then db.updateEInvoiceDetailsInVoucher(currentVoucher(), details)
        Catch ex As Exception
            Dim logError As New LogFile
            logError.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
        ' The messages are shown after the database is closed. A failure with an empty message
        ' shows nothing.
        If response.success Then
            MsgBox(convertToSecondryLanguage("1020") & vbCrLf & details.e_invoice_irn, MsgBoxStyle.Information, _msgBoxOperationSuccess)
        ElseIf response.message <> "" Then
            MsgBox(response.message, MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
        End If
    End Sub

    ''' <summary>
    ''' A purchase's lines open in the manufacturing journal as a new landing cost entry.
    ''' </summary>
    Private Sub AddLandingCostToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddLandingCostToolStripMenuItem.Click
        ' Only purchase rows can take a landing cost.
        If currentVoucher() = "" OrElse CStr(dgTransactions.CurrentRow.Cells(2).Value) <> _v_type_purchase Then Exit Sub
        frmManufacturingJournal.edit_voucher_no = currentVoucher()
        frmManufacturingJournal.createDuplicate = False
        frmManufacturingJournal.isLandingCost = True
        If frmManufacturingJournal.ShowDialog(Me) = DialogResult.OK Then
            varDialogResult = True
            ' The saved landing cost entry is the newest voucher, so -1 adds it to the list.
            updateLastTransactionInDG(-1)
        End If
    End Sub

    ''' <summary>
    ''' Reminds the chosen account (account list) or the voucher's customer or supplier of the
    ''' outstanding balance by SMS, e-mail or WhatsApp.
    ''' </summary>
    Private Sub sendReminder_Click(sender As Object, e As EventArgs) Handles SendOutstandingBalanceReminderToolStripMenuItem.Click, SendReminderEmailToolStripMenuItem.Click, SendReminderOnWhatsAppToolStripMenuItem.Click
        Dim contact As Object() = Nothing
        Dim compEmail As String = ""
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            ' The party is found either by the account chosen in the account list or by either
            ' side of the current voucher, limited to the debtor and creditor groups; the
            ' parameter not used is left empty. LIMIT 1 with no ORDER BY keeps just one party when
            ' both sides of the voucher qualify.
            Dim cmd As New SQLiteCommand("SELECT aname, ifnull(phone,''), ifnull(email_id,''), ifnull(nullif(display_name,''),aname) FROM account_detail WHERE (aname = @acc OR aname IN (SELECT debit FROM vouchers WHERE v_id = @vid UNION SELECT credit FROM vouchers WHERE v_id = @vid)) AND a_type IN (@debtors, @creditors) LIMIT 1;")
            cmd.Parameters.AddWithValue("@acc", If(sender Is SendOutstandingBalanceReminderToolStripMenuItem, currentAccount(), ""))
            cmd.Parameters.AddWithValue("@vid", If(sender Is SendOutstandingBalanceReminderToolStripMenuItem, "", currentVoucher()))
            cmd.Parameters.AddWithValue("@debtors", _group_debtors)
            cmd.Parameters.AddWithValue("@creditors", _group_creaditors)
            Dim reader As SQLiteDataReader = Nothing
            db.selectFromDatabase("", reader, cmd)
            ' The row has seven cells: account name, phone, e-mail, a blank, display name, the
            ' absolute balance as of today, and an attachment slot. Using the absolute value shows
            ' a credit balance as a positive amount.
            If reader.Read() Then contact = {reader(0).ToString, reader(1).ToString, reader(2).ToString, "", reader(3).ToString,
                Format(Math.Abs(db.getOpeningOrClosingBalanceGivenDate(reader(0).ToString, "", db.convertDateFromDisplayToSqliteFormat(Now.Date), False, True)), decimalFormat), ""}
            ' The same reader variable is reused for the company's e-mail address, which is the
            ' sender for e-mail reminders.
            db.selectFromDatabase("SELECT email_id FROM company;", reader, Nothing)
            If reader.Read() Then compEmail = reader(0).ToString
        Catch ex As Exception
            Dim logError As New LogFile
            logError.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
        ' No party found means no reminder is sent.
        If contact Is Nothing Then Exit Sub
        If sender Is SendReminderOnWhatsAppToolStripMenuItem Then
            frmWebBrowser.phno = CStr(contact(1))
            ' The template's %%company%%, %%name%% and %%amount%% placeholders are filled from the
            ' business name, the display name and the balance.
            frmWebBrowser.messageToSend = My.Settings.MessageOutstandingBalanceTemplate.Replace("%%company%%", frmNewMainMenu.BusinessToolStripMenuItem.Text).Replace("%%name%%", CStr(contact(4))).Replace("%%amount%%", CStr(contact(5)))
            frmWebBrowser.isSendWhatsApp = True
            frmWebBrowser.ShowDialog(Me)
        Else
            ' Every sender except the e-mail item sends by SMS. The WhatsApp item never reaches
            ' this point.
            frmSendMultipleSMS.isSendViaSMS = sender IsNot SendReminderEmailToolStripMenuItem
            frmSendMultipleSMS.compName = frmNewMainMenu.BusinessToolStripMenuItem.Text
            frmSendMultipleSMS.defaultMessageTemplate = If(frmSendMultipleSMS.isSendViaSMS, My.Settings.MessageOutstandingBalanceTemplate, My.Settings.Email_LedgerTemplate)
            If Not frmSendMultipleSMS.isSendViaSMS Then
                frmSendMultipleSMS.compEmail = compEmail
                frmSendMultipleSMS.defaultSubjectTemplate = My.Settings.MessageOutstandingBalanceTemplate
                ' Only e-mail reminders carry the account's ledger PDF, which goes in the seventh
                ' cell.
                contact(6) = New frmLedgerReport().ledgerPdf(CStr(contact(0)))
            End If
            frmSendMultipleSMS.dgContactDetails.Rows.Add(contact)
            frmSendMultipleSMS.ShowDialog(Me)
        End If
    End Sub

    Private Sub ViewReferenceDocumentToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewReferenceDocumentToolStripMenuItem.Click
        If currentVoucher() = "" Then Exit Sub
        Dim docPath As String = ""
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            docPath = db.fetchReferenceDoc(currentVoucher(), False)
        Catch ex As Exception
            Dim logError As New LogFile
            logError.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
        ' Nothing opens when no document is stored or the file is no longer on disk.
        If docPath = "" OrElse Not IO.File.Exists(docPath) Then Exit Sub
        Dim rep As New AppReports
        rep.selectFileNameInExplorer(docPath)
    End Sub

    Private Sub dgTransactions_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgTransactions.CellClick
        ' A click on the view column opens that row's document without changing the current row
        ' first.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex = 6 Then processDGTransactionClickEvent(CStr(dgTransactions.Rows(e.RowIndex).Cells(5).Value), 6, CStr(dgTransactions.Rows(e.RowIndex).Cells(6).Value), e.RowIndex)
    End Sub

    Private Sub dgTransactions_KeyDown(sender As Object, e As KeyEventArgs) Handles dgTransactions.KeyDown
        If e.KeyCode = Keys.Enter Then
            EditToolStripMenuItem_Click(sender, e)
        ElseIf e.KeyCode = Keys.Delete Then
            cmdDeleteVoucher_Click(sender, e)
        Else
            Exit Sub
        End If
        ' Only Enter and Delete are suppressed; other keys reach the grid as usual.
        e.SuppressKeyPress = True
    End Sub

    ''' <summary>
    ''' A right click selects the row under the pointer, so the menu acts on that voucher.
    ''' </summary>
    Private Sub dgTransactions_MouseDown(sender As Object, e As MouseEventArgs) Handles dgTransactions.MouseDown
        ' The hit-test result and click point are kept in form fields for later use.
        hti = dgTransactions.HitTest(e.X, e.Y)
        clickLoc = e.Location
        ' A right click on a row that is already selected keeps a multi-row selection, so the menu
        ' acts on all of those rows.
        If e.Button = MouseButtons.Right AndAlso hti.RowIndex >= 0 AndAlso Not dgTransactions.Rows(hti.RowIndex).Selected Then
            dgTransactions.ClearSelection()
            dgTransactions.CurrentCell = dgTransactions.Rows(hti.RowIndex).Cells(0)
        End If
    End Sub

    Private Sub transactionsContextMenu_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles transactionsContextMenu.Opening
        If dgTransactions.CurrentRow Is Nothing Then
            ' Cancelling the event keeps the menu closed when there is no row to act on.
            e.Cancel = True
            Exit Sub
        End If
        Dim vType As String = CStr(dgTransactions.CurrentRow.Cells(2).Value)
        ' A challan is recognised by column 6 holding the delivery note caption that viewCaption
        ' stored.
        Dim isChallan As Boolean = CStr(dgTransactions.CurrentRow.Cells(6).Value) = ViewDeliveryNoteToolStripMenuItem.Text
        ' A sales return is offered only for sales that are not challans, while the delivery note
        ' view is offered for every sale.
        CreateSalesReturnToolStripMenuItem.Visible = vType = _v_type_sales AndAlso Not isChallan
        CreatePurchaseReturnToolStripMenuItem.Visible = vType = _v_type_purchase
        ConvertPurchaseToSaleToolStripMenuItem.Visible = vType = _v_type_purchase
        ConvertDeliveryChallanToInvoiceToolStripMenuItem.Visible = isChallan
        ViewDeliveryNoteToolStripMenuItem.Visible = vType = _v_type_sales
    End Sub

    ''' <summary>
    ''' Amount, balance and date columns sort by value rather than by text.
    ''' </summary>
    Private Sub grid_SortCompare(sender As Object, e As DataGridViewSortCompareEventArgs) Handles dgTransactions.SortCompare, DataGridView1.SortCompare
        ' Commas are stripped before Val, so "1,250.00" sorts as 1250 and not as text.
        If e.Column Is col5 OrElse e.Column Is DataGridViewTextBoxColumn3 OrElse e.Column Is col6 Then
            e.SortResult = Decimal.Compare(CDec(Val(CStr(e.CellValue1).Replace(",", ""))), CDec(Val(CStr(e.CellValue2).Replace(",", ""))))
        ElseIf e.Column Is col1 Then
            ' The date column is compared with CDate, so it relies on the displayed format being
            ' parsed in the current culture.
            e.SortResult = Date.Compare(CDate(e.CellValue1), CDate(e.CellValue2))
        Else
            Exit Sub
        End If
        ' Handled is set only for the columns compared above; the others keep the grid's default
        ' text sort.
        e.Handled = True
    End Sub

    Private Sub cmdNextTransactions_Click(sender As Object, e As EventArgs) Handles cmdNextTransactions.Click, NextPageToolStripMenuItem.Click
        ' This is the same full-page rule that enables the Next button, so a partial page cannot
        ' be passed.
        If dgTransactions.Rows.Count < transactionsLimit Then Exit Sub
        transactionsIndex += 1
        loadTransactions()
    End Sub

    Private Sub cmdPreviousTransactions_Click(sender As Object, e As EventArgs) Handles cmdPreviousTransactions.Click, PreviousPageToolStripMenuItem.Click
        If transactionsIndex = 0 Then Exit Sub
        transactionsIndex -= 1
        loadTransactions()
    End Sub

    Private Sub cmdSearchInDB_Click(sender As Object, e As EventArgs) Handles cmdSearchInDB.Click
        ' The trimmed text is kept in a field so that Next and Previous keep the same search.
        transactionSearchText = Trim(txtSearch.Text)
        transactionsIndex = 0
        loadTransactions()
    End Sub
#End Region

#Region "Accounts"
    Private Function currentAccount() As String
        If DataGridView1.CurrentRow Is Nothing Then Return ""
        Return CStr(DataGridView1.CurrentRow.Cells(0).Value)
    End Function

    ''' <summary>
    ''' Choosing an account lists its transactions.
    ''' </summary>
    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        ' Header clicks are ignored. The chosen account becomes the filter, and any single voucher
        ' id is cleared so that its date range applies again.
        If e.RowIndex < 0 Then Exit Sub
        accountName = currentAccount()
        givenSingleVIdToLoad = -1
        transactionsIndex = 0
        loadTransactions()
    End Sub

    Private Sub DataGridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyDown
        If e.KeyCode = Keys.Enter AndAlso DataGridView1.CurrentRow IsNot Nothing Then
            ' Enter on an account acts like a click on its first cell.
            DataGridView1_CellClick(sender, New DataGridViewCellEventArgs(0, DataGridView1.CurrentRow.Index))
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = Keys.Delete Then
            DeleteToolStripMenuItem1_Click(sender, e)
        End If
    End Sub

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If e.RowIndex >= 0 Then EditToolStripMenuItem1_Click(sender, e)
    End Sub

    Private Sub DataGridView1_MouseDown(sender As Object, e As MouseEventArgs) Handles DataGridView1.MouseDown
        Dim hit As DataGridView.HitTestInfo = DataGridView1.HitTest(e.X, e.Y)
        clickLocAccounts = e.Location
        If hit.RowIndex >= 0 Then
            ' Any mouse button selects the row under the pointer, so the account menu acts on that
            ' account.
            accountsRowIndex = hit.RowIndex
            DataGridView1.CurrentCell = DataGridView1.Rows(hit.RowIndex).Cells(0)
        End If
    End Sub

    Private Sub EditToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles EditToolStripMenuItem1.Click
        If currentAccount() = "" Then Exit Sub
        frmCreateAccount.alterAccount = True
        frmCreateAccount.txtAccountName.Text = currentAccount()
        If frmCreateAccount.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then loadAccounts()
        ' The alter flag is reset after the dialog closes, so the next use opens the form for a
        ' new account.
        frmCreateAccount.alterAccount = False
    End Sub

    ''' <summary>
    ''' An account is deleted only while no voucher uses it.
    ''' </summary>
    Private Sub DeleteToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles DeleteToolStripMenuItem1.Click
        Dim accName As String = currentAccount()
        If accName = "" OrElse MsgBox(String.Format(convertToSecondryLanguage("1183"), accName), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, convertToSecondryLanguage("continue")) <> MsgBoxResult.Yes Then Exit Sub
        Dim deleted As Boolean = False
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            ' The row is deleted only when neither vouchers nor vouchers_all use the account. A
            ' used account is left in place, and the check below reports it.
            Dim cmd As New SQLiteCommand("DELETE FROM account_detail WHERE aname = @aname AND NOT EXISTS (SELECT 1 FROM vouchers WHERE debit = @aname OR credit = @aname) AND NOT EXISTS (SELECT 1 FROM vouchers_all WHERE debit = @aname OR credit = @aname);")
            cmd.Parameters.AddWithValue("@aname", accName)
            db.nativeInsertUpdateDelete("", False, cmd)
            ' Whether the delete worked is decided by whether the account still exists, not by the
            ' number of rows the command affected.
            deleted = Not db.accountExists(accName)
        Catch ex As Exception
            Dim logError As New LogFile
            logError.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
        If deleted Then
            ' The row is removed from the grid directly, without reloading the list.
            DataGridView1.Rows.Remove(DataGridView1.CurrentRow)
        Else
            MsgBox(String.Format(convertToSecondryLanguage("1176"), 1, accName) & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1176", DGAllAccountsNew_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
        End If
    End Sub

    Private Sub ViewLedgerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewLedgerToolStripMenuItem.Click
        If currentAccount() <> "" Then navigateToForms(3, Me)
    End Sub

    Private Sub txtSearch_TextChanged(sender As Object, e As EventArgs) Handles txtSearch.TextChanged
        For Each row As DataGridViewRow In DataGridView1.Rows
            ' The match ignores case and checks both the name and the group columns, so an empty
            ' box shows every row.
            row.Visible = CStr(row.Cells(0).Value).ToLower.Contains(txtSearch.Text.ToLower) OrElse CStr(row.Cells(1).Value).ToLower.Contains(txtSearch.Text.ToLower)
        Next
    End Sub

    Private Sub cmdRefreshAccounts_Click(sender As Object, e As EventArgs) Handles cmdRefreshAccounts.Click, RefreshAccountsToolStripMenuItem.Click
        loadAccounts()
        ' The accounts and the transactions are both reloaded, keeping the current page and
        ' filters.
        loadTransactions()
    End Sub
#End Region

#Region "Creating"
    ''' <summary>
    ''' Opens voucher entry for a new voucher and lists it once saved.
    ''' </summary>
    Private Sub createVoucherOfType(vType As String, vSubType As String)
        setValuesForCreateVoucher(vType, vSubType)
        ' An empty voucher number opens the entry form for a new voucher rather than an
        ' alteration.
        frmCreateVoucher.edit_voucher_no_string = ""
        frmCreateVoucher.createDuplicate = False
        If frmCreateVoucher.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            varDialogResult = True
            updateLastTransactionInDG(-1)
        End If
    End Sub

    Private Sub createVoucher_Click(sender As Object, e As EventArgs) Handles SalesToolStripMenuItem.Click, ToolStripButton4.Click, PurchaseToolStripMenuItem.Click, ToolStripButton5.Click,
            ReceiptToolStripMenuItem.Click, ToolStripButton6.Click, PaymentToolStripMenuItem.Click, ToolStripButton7.Click, JournalToolStripMenuItem.Click, ToolStripButton8.Click,
            ContraToolStripMenuItem.Click, ToolStripContra.Click, ExpenseToolStripMenuItem.Click, ToolStripExpense.Click, IncomeToolStripMenuItem.Click, ToolStripIncome.Click,
            PaymentToSupplierToolStripMenuItem.Click, ReceiptFromCustomerToolStripMenuItem.Click
        If sender Is SalesToolStripMenuItem OrElse sender Is ToolStripButton4 Then
            createVoucherOfType(_v_type_sales, "-1")
        ElseIf sender Is PurchaseToolStripMenuItem OrElse sender Is ToolStripButton5 Then
            createVoucherOfType(_v_type_purchase, "-1")
        ElseIf sender Is ReceiptToolStripMenuItem OrElse sender Is ToolStripButton6 Then
            createVoucherOfType(_v_type_receipt, "-1")
        ElseIf sender Is PaymentToolStripMenuItem OrElse sender Is ToolStripButton7 Then
            createVoucherOfType(_v_type_payment, "-1")
        ElseIf sender Is JournalToolStripMenuItem OrElse sender Is ToolStripButton8 Then
            createVoucherOfType(_v_type_journal, "-1")
        ElseIf sender Is ContraToolStripMenuItem OrElse sender Is ToolStripContra Then
            createVoucherOfType(_v_type_contra, "-1")
        ElseIf sender Is ExpenseToolStripMenuItem OrElse sender Is ToolStripExpense Then
            ' Expenses, incomes, payments to suppliers and receipts from customers open as
            ' payments or receipts carrying a sub-type.
            createVoucherOfType(_v_type_payment, CStr(PAYMENT_EXPENSES))
        ElseIf sender Is IncomeToolStripMenuItem OrElse sender Is ToolStripIncome Then
            createVoucherOfType(_v_type_receipt, CStr(RECEIPT_INCOMES))
        ElseIf sender Is PaymentToSupplierToolStripMenuItem Then
            createVoucherOfType(_v_type_payment, CStr(PAYMENT_TO_SUPPLIER))
        Else
            ' The only sender left here is the receipt-from-customer item.
            createVoucherOfType(_v_type_receipt, CStr(RECEIPT_FROM_CUSTOMER))
        End If
    End Sub

    Private Sub ManufacturingJournalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ManufacturingJournalToolStripMenuItem.Click, ToolStripManufactuting.Click
        frmNewMainMenu.callCreateManufacturingJournal()
        ' The newest voucher is added unless it is already listed.
        updateLastTransactionInDG(-1)
    End Sub

    Private Sub CreateNewAccountToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CreateNewAccountToolStripMenuItem.Click, ToolStripButton2.Click, CreateCustomerToolStripMenuItem.Click, CreateSupplierToolStripMenuItem.Click
        frmCreateAccount.alterAccount = False
        ' The customer and supplier items preset the account group, and the group is cleared again
        ' after the dialog closes.
        frmCreateAccount.selectAccountType = If(sender Is CreateCustomerToolStripMenuItem, _group_debtors, If(sender Is CreateSupplierToolStripMenuItem, _group_creaditors, ""))
        If frmCreateAccount.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then loadAccounts()
        frmCreateAccount.selectAccountType = ""
    End Sub

    Private Sub CreateNewTaxAccountToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CreateNewTaxAccountToolStripMenuItem.Click
        If frmCreateTaxAccount.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then loadAccounts()
    End Sub

    Private Sub TaxGroupToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TaxGroupToolStripMenuItem.Click, toolbarTaxGroup.Click
        frmTaxGroup.ShowDialog(Me)
    End Sub

    Private Sub CreateInventoryItemToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CreateInventoryItemToolStripMenuItem.Click
        frmCreateInventoryItem.oldItemName = ""
        frmCreateInventoryItem.ShowDialog(Me)
    End Sub
#End Region

#Region "Form, focus and keys"
    Private Sub QuitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles QuitToolStripMenuItem.Click, quitToolbarButton.Click, ExitMessageToolStripMenuItem.Click
        ' OK is returned when anything was created in this session, so the caller can reload.
        Me.DialogResult = If(varDialogResult, Windows.Forms.DialogResult.OK, Windows.Forms.DialogResult.Cancel)
        Me.Close()
    End Sub

    Private Sub frmDGAllAccountsNew_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            QuitToolStripMenuItem_Click(sender, e)
        ElseIf e.Control AndAlso e.KeyCode = Keys.F OrElse e.KeyCode = Keys.F3 Then
            SearchToolStripMenuItem_Click(sender, e)
        ElseIf e.KeyCode = Keys.F5 Then
            cmdRefreshAccounts_Click(sender, e)
        End If
    End Sub

    Private Sub SearchToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SearchToolStripMenuItem.Click
        txtSearch.Focus()
    End Sub

    Private Sub frmDGAllAccountsNew_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' The notes wrap at the width of the panel; a height of 0 leaves their height unlimited.
        lblNote1.MaximumSize = New Size(SplitContainer6.Panel2.Width, 0)
        lblNote2.MaximumSize = lblNote1.MaximumSize
    End Sub

    Private Sub grid_GotFocus(sender As Object, e As EventArgs) Handles dgTransactions.GotFocus, DataGridView1.GotFocus
        dgGotFocus(CType(sender, DataGridView))
    End Sub

    Private Sub grid_LostFocus(sender As Object, e As EventArgs) Handles dgTransactions.LostFocus, DataGridView1.LostFocus
        dgLostFocus(CType(sender, DataGridView))
    End Sub

    Private Sub list_GotFocus(sender As Object, e As EventArgs) Handles lstMonths.GotFocus, lstYear.GotFocus, txtSearch.GotFocus
        ' The sender is cast to its own control type, so lists and the search box share one
        ' handler.
        If TypeOf sender Is ListBox Then controlGotFocus(CType(sender, ListBox)) Else controlGotFocus(CType(sender, TextBox))
    End Sub

    Private Sub list_LostFocus(sender As Object, e As EventArgs) Handles lstMonths.LostFocus, lstYear.LostFocus, txtSearch.LostFocus
        If TypeOf sender Is ListBox Then controlLostFocus(CType(sender, ListBox)) Else controlLostFocus(CType(sender, TextBox))
    End Sub

    ''' <summary>
    ''' Enter in the search box searches the transactions; in the lists it moves to the grid.
    ''' </summary>
    Private Sub list_KeyDown(sender As Object, e As KeyEventArgs) Handles lstMonths.KeyDown, lstYear.KeyDown, txtSearch.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ' Enter in the search box searches the database; in either list, Enter moves focus to the
        ' transactions grid.
        If sender Is txtSearch Then cmdSearchInDB_Click(sender, e) Else dgTransactions.Focus()
        e.SuppressKeyPress = True
    End Sub
#End Region

End Class
