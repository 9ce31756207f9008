' Lets the user tick bank payments and deposits as cleared against a statement, then saves that
' reconciliation. On load it checks permission, styles the two grids and fills them from the
' database, using the statement ending date and account name held by frmReconcile's controls; it
' also copies the beginning and ending balances from there. Ticking a row commits at once, so
' CellValueChanged re-sums the ticked amounts into the payments or deposits box, and
' calculate_balance then derives the cleared balance and the difference. Finishing needs a zero
' difference and at least one ticked row; it then sends the ticked and unticked transaction IDs to
' the database as comma-joined strings. The voucher menu items, toolbar buttons and the Enter and
' Delete keys change vouchers and then rebuild both grids through loadTransactions.
Option Explicit On



Public Class frmBankReconciliation

    ''' <summary>
    ''' Passed to getErrorCode so that the error codes shown in this form's message boxes identify
    ''' it.
    ''' </summary>
    Public Const BankReconciliation_FormCode As Integer = 1037

    ''' <summary>
    ''' Rebuilds both grids from the database and then recomputes the summary boxes. If
    ''' getReconTrans throws, the exception is logged and the grids keep whatever rows were added
    ''' before the failure. The database is closed in either case, because closeDatabase sits after
    ''' the Try block.
    ''' </summary>
    Private Sub loadTransactions()
        Me.dgPayments.Rows.Clear()
        Me.dgDeposits.Rows.Clear()
        Dim cls As New AppDataHelper
        cls.openDatabase("")
        Try
            ' The date and account are read live from frmReconcile, so that form must still hold
            ' the user's selections whenever this runs, including on reloads after voucher edits.
            cls.getReconTrans(frmReconcile.calStatementEndingDate.Value, frmReconcile.cmbAccountName1.Text, dgPayments, dgDeposits)
        Catch ex As Exception
            Dim l As New LogFile
            l.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")

        End Try
        cls.closeDatabase()

        txtBeginningBalance.Text = frmReconcile.txtBeginningBalance.Text
        ' Only the ending balance is reformatted with decimalFormat. Convert.ToDecimal throws if
        ' frmReconcile's text is not numeric, whereas the beginning balance is copied as plain
        ' text.
        txtEndingBalance.Text = Format(Convert.ToDecimal(frmReconcile.txtEndingBalance.Text), decimalFormat)

        ' Run last so that the cleared balance and the difference reflect the balances copied just
        ' above.
        calculate_balance()

    End Sub

    Private Sub frmBankReconciliation_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        ' Opens the bundled help file at this form's topic when the user asks for help, for
        ' example with F1.
        Help.ShowHelp(Me, "BookKeeperHelp.chm", HelpNavigator.Topic, "BookKeeperUserManual.htm#_Toc414195825")
    End Sub

    Private Sub frmBankReconciliation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Without permission the form hides and closes itself during Load, and no
        ' transactions are loaded.
        If checkPermisions(Me.Name, "", "", "", True) = False Then
            Hide()
            Me.Close()
            ' Dispose is queued with BeginInvoke so it runs after the Load handler has returned,
            ' rather than while the Load event is still being raised.
            Me.BeginInvoke(New MethodInvoker(AddressOf Dispose))
        Else
            loadControlsLanguage(Me)
            dgPayments.DefaultCellStyle.WrapMode = DataGridViewTriState.True
            ' Column 4 holds each row's amount. The totalling loops and the Amount sort read it,
            ' so the column order must stay in line with what getReconTrans fills.
            dgPayments.Columns.Item(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' Taller rows together with wrap mode let long descriptions show on several lines.
            dgPayments.RowTemplate.Height = 50
            dgDeposits.DefaultCellStyle.WrapMode = DataGridViewTriState.True
            dgDeposits.Columns.Item(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgDeposits.RowTemplate.Height = 50

            ' Grids are filled only after the columns are styled, so the new rows use the row
            ' template set above.
            loadTransactions()
        End If

    End Sub

    ''' <summary>
    ''' Shared close path, also called after a successful save and by the toolbar quit button.
    ''' </summary>
    Private Sub QuitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuitToolStripMenuItem.Click
        Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Recomputes the payments total from scratch on every change. The boxes are reset, then each
    ''' ticked row's column 4 amount is added to the value parsed back from the box. For example,
    ''' ticked rows of 100.50 and 20 give 120.50. An amount that fails to parse adds 0.
    ''' </summary>
    Private Sub dgPayments_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgPayments.CellValueChanged
        ' A RowIndex of -1 means a header cell changed, which is not a ticked amount.
        If e.RowIndex = -1 Then
            Return
        End If
        txtChequesAndPayments.Text = decimalFormat
        txtClearedBalance.Text = decimalFormat
        txtDifference.Text = decimalFormat

        calculate_balance()

        For x As Integer = 0 To dgPayments.Rows.Count - 1
            ' Cells(0) is the tick box.
            If dgPayments.Rows(x).Cells(0).Value = True Then
                Dim total_balance As Decimal = 0.0
                total_balance = 0
                Decimal.TryParse(txtChequesAndPayments.Text, total_balance)

                Dim line_total As Decimal = 0
                Decimal.TryParse(dgPayments.Rows(x).Cells(4).Value, line_total)

                ' The sum is written back as plain Decimal text, without decimalFormat. The next
                ' iteration parses it again, and calculate_balance keeps the cleared balance and
                ' difference in step after each addition.
                txtChequesAndPayments.Text = Decimal.Add(total_balance, line_total)
                calculate_balance()
            End If
        Next

    End Sub

    ''' <summary>
    ''' Commits a tick-box edit as soon as it is clicked. Without this, CellValueChanged and the
    ''' totals would only update when the user leaves the cell.
    ''' </summary>
    Private Sub dgPayments_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgPayments.CurrentCellDirtyStateChanged
        If dgPayments.IsCurrentCellDirty Then
            dgPayments.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub

    ''' <summary>
    ''' Same running total as for payments, but it sums ticked deposit amounts into the deposits and
    ''' other credits box.
    ''' </summary>
    Private Sub dgDeposits_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgDeposits.CellValueChanged
        If e.RowIndex = -1 Then
            Return
        End If

        txtDepositsAndOtherCredits.Text = decimalFormat
        txtClearedBalance.Text = decimalFormat
        txtDifference.Text = decimalFormat

        calculate_balance()

        For x As Integer = 0 To dgDeposits.Rows.Count - 1
            If dgDeposits.Rows(x).Cells(0).Value = True Then
                Dim total_balance As Decimal = 0.0
                total_balance = 0
                Decimal.TryParse(txtDepositsAndOtherCredits.Text, total_balance)

                Dim line_total As Decimal = 0
                Decimal.TryParse(dgDeposits.Rows(x).Cells(4).Value, line_total)

                txtDepositsAndOtherCredits.Text = Decimal.Add(total_balance, line_total)
                calculate_balance()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Commits deposit tick-box edits immediately, for the same reason as the payments grid.
    ''' </summary>
    Private Sub dgDeposits_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgDeposits.CurrentCellDirtyStateChanged
        If dgDeposits.IsCurrentCellDirty Then
            dgDeposits.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub

    ''' <summary>
    ''' Shared by both grids. Only the column whose header text is exactly "Amount" gets a custom
    ''' comparison. For other columns Handled stays False and the grid's default sort applies.
    ''' </summary>
    Private Sub sort_compare(sender As Object, e As DataGridViewSortCompareEventArgs) Handles dgPayments.SortCompare, dgDeposits.SortCompare
        If e.Column.HeaderText <> "Amount" Then Return

        ' Thousands separators are stripped before the implicit conversion to Decimal. For
        ' example, "1,200.00" against "950.00" compares 1200 with 950 and returns 1, so ascending
        ' order puts it after. An empty cell throws NullReferenceException, which is ignored
        ' without logging. Any other conversion failure is logged. In both cases Handled stays
        ' False.
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim v1 As Decimal = e.CellValue1.ToString.Replace(",", "")
            Dim v2 As Decimal = e.CellValue2.ToString.Replace(",", "")

            If v1 = v2 Then
                e.SortResult = 0
            ElseIf v2 > v1 Then
                e.SortResult = -1
            Else
                e.SortResult = 1
            End If

            e.Handled = True

        Catch ex As NullReferenceException

        Catch ex As Exception
            Dim l As New LogFile
            l.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            ' The cursor is restored on every path, including after a caught exception.
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Cleared balance = beginning + deposits − payments, and difference = ending − cleared. For
    ''' example, 1000 + 250 − 400 gives 850; with an ending balance of 850 the difference is 0,
    ''' which Finish requires. Any box that fails to parse counts as 0.
    ''' </summary>
    Private Sub calculate_balance()
        Dim beginning_balance As Decimal = 0.0
        beginning_balance = 0

        Dim deposits_and_other_credits As Decimal = 0.0
        deposits_and_other_credits = 0


        Dim cheques_and_payments As Decimal = 0.0
        cheques_and_payments = 0

        Dim ending_balance As Decimal = 0.0
        ending_balance = 0

        Dim cleared_balance As Decimal = 0.0
        cleared_balance = 0

        Decimal.TryParse(txtBeginningBalance.Text, beginning_balance)
        Decimal.TryParse(txtDepositsAndOtherCredits.Text, deposits_and_other_credits)
        Decimal.TryParse(txtChequesAndPayments.Text, cheques_and_payments)
        Decimal.TryParse(txtEndingBalance.Text, ending_balance)

        txtClearedBalance.Text = Decimal.Subtract(Decimal.Add(beginning_balance, deposits_and_other_credits), cheques_and_payments)
        ' The cleared balance is parsed back from the text just written rather than kept as a
        ' Decimal.
        Decimal.TryParse(txtClearedBalance.Text, cleared_balance)

        txtDifference.Text = Decimal.Subtract(ending_balance, cleared_balance)
    End Sub


    ''' <summary>
    ''' Saves the reconciliation only when the statement balances and something is ticked, then
    ''' closes the form.
    ''' </summary>
    Private Sub cmdFinishReconcilation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFinishReconcilation.Click
        sendAnalytics("Tools", "BankReconcilation", "Save")

        ' Convert.ToDecimal throws if the difference box holds non-numeric text. Any non-zero
        ' difference, however small, blocks the save.
        If Convert.ToDecimal(txtDifference.Text) <> 0 Then
            MsgBox(convertToSecondryLanguage("1321") & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1321", BankReconciliation_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            Return
        End If

        ' Every row of both grids lands in one of the two lists, deposits first and then payments.
        ' Column 5 holds the transaction ID, which is also used by the Enter and Delete key
        ' handlers.
        Dim chk_list As New ArrayList
        Dim unchk_list As New ArrayList
        For i As Integer = 0 To dgDeposits.Rows.Count - 1
            If dgDeposits.Rows(i).Cells(0).Value = True Then
                chk_list.Add(dgDeposits.Rows(i).Cells(5).Value)
            Else
                unchk_list.Add(dgDeposits.Rows(i).Cells(5).Value)
            End If
        Next

        For i As Integer = 0 To dgPayments.Rows.Count - 1
            If dgPayments.Rows(i).Cells(0).Value = True Then
                chk_list.Add(dgPayments.Rows(i).Cells(5).Value)
            Else
                unchk_list.Add(dgPayments.Rows(i).Cells(5).Value)
            End If
        Next

        ' A reconciliation with no ticked rows is rejected, even when the difference is zero.
        If chk_list.Count = 0 Then
            MsgBox(convertToSecondryLanguage("1322") & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1322", BankReconciliation_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            Return
        End If

        ' IDs 12 and 15 become "12,15". If every row is ticked, the unticked string is empty.
        Dim chkd_list As String = String.Join(",", chk_list.ToArray())
        Dim unchkd_list As String = String.Join(",", unchk_list.ToArray())


        Me.Cursor = Cursors.WaitCursor
        Dim cls As New AppDataHelper
        cls.openDatabase("")
        Dim saved As Boolean = False
        Try
            ' The ending balance is passed as its displayed text, and the statement date is
            ' converted to SQLite format first. If this throws, saved stays False and the failure
            ' message below is shown.
            saved = cls.insertReconTransactions(cls.convertDateFromDisplayToSqliteFormat(frmReconcile.calStatementEndingDate.Value), txtEndingBalance.Text, chkd_list, unchkd_list, frmReconcile.cmbAccountName1.Text)
        Catch ex As Exception
            Dim l As New LogFile
            l.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        End Try
        cls.closeDatabase()

        Me.Cursor = Cursors.Default
        ' A failed save keeps the form open and shows no success message.
        If Not saved Then
            MsgBox(convertToSecondryLanguage("1143") & vbCrLf & convertToSecondryLanguage("1144"), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            Return
        End If
        MsgBox(convertToSecondryLanguage("1323"), MsgBoxStyle.Information, _msgBoxOperationSuccess)
        ' On success the form closes through the quit handler.
        QuitToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Each voucher handler stores the voucher type and subtype in shared variables before opening
    ''' the creation dialog modally. The grids are rebuilt only when the dialog returns OK.
    ''' </summary>
    Private Sub ReceiptToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles receiptMenuOption.Click, ToolStripButton5.Click
        voucherTypeForCreateVoucher = "Receipt"
        voucherSubTypeForCreateVoucher = 2
        Dim result As DialogResult = frmCreateVoucher.ShowDialog(Me)
        If result = Windows.Forms.DialogResult.OK Then
            loadTransactions()
        End If
    End Sub

    Private Sub PurchaseToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles purchaseMenuOption.Click, ToolStripButton8.Click
        voucherTypeForCreateVoucher = "Purchase"
        voucherSubTypeForCreateVoucher = "-1"
        Dim result As DialogResult = frmCreateVoucher.ShowDialog(Me)
        If result = Windows.Forms.DialogResult.OK Then
            loadTransactions()
        End If
    End Sub

    Private Sub SalesToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles salesMenuOption.Click, ToolStripButton7.Click
        voucherTypeForCreateVoucher = "Sales"
        voucherSubTypeForCreateVoucher = "-1"
        Dim result As DialogResult = frmCreateVoucher.ShowDialog(Me)
        If result = Windows.Forms.DialogResult.OK Then
            loadTransactions()
        End If
    End Sub

    Private Sub JournalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles journalMenuOption.Click, ToolStripButton6.Click
        voucherTypeForCreateVoucher = "Journal"
        voucherSubTypeForCreateVoucher = VoucherSubTypes.journalVoucher_NO_TAX
        ' Journal vouchers use the multiple-expense dialog rather than frmCreateVoucher.
        Dim result As DialogResult = frmCreateVoucherMultipleExpense.ShowDialog(Me)
        If result = Windows.Forms.DialogResult.OK Then
            loadTransactions()
        End If
    End Sub

    Private Sub ContraToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ContraToolStripMenuItem1.Click, contraMenuOption.Click
        voucherTypeForCreateVoucher = "Contra"
        voucherSubTypeForCreateVoucher = "-1"
        Dim result As DialogResult = frmCreateVoucher.ShowDialog(Me)
        If result = Windows.Forms.DialogResult.OK Then
            loadTransactions()
        End If
    End Sub

    ''' <summary>
    ''' Enter opens the selected payment through frmDGAllAccountsNew, using its column 5 ID, and
    ''' then reloads. Delete asks for confirmation, deletes the voucher and reloads only when the
    ''' delete reports success.
    ''' </summary>
    Private Sub dgPayments_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgPayments.KeyDown

        If dgPayments.RowCount > 0 Then
            Dim selectedRowIndex As Integer = 0
            selectedRowIndex = dgPayments.SelectedRows(0).Index
            If selectedRowIndex = -1 Then
                Exit Sub
            End If

            If e.KeyCode = Keys.Enter Then
                If dgPayments.RowCount > 0 Then
                    ' Suppressing the key stops Enter from also moving the selection to the next
                    ' row.
                    e.SuppressKeyPress = True
                    frmDGAllAccountsNew.processDGTransactionClickEvent(dgPayments.Rows(selectedRowIndex).Cells(5).Value, 0, "", selectedRowIndex, False, Nothing)
                    loadTransactions()
                End If

            ElseIf e.KeyCode = Keys.Delete Then

                Dim bDeleted As Boolean = False
                If confirmDeleteVoucher() = True Then
                    Dim cls As New AppDataHelper
                    cls.openDatabase("")
                    Try
                        bDeleted = cls.callDeleteVoucher(dgPayments.Rows(selectedRowIndex).Cells(5).Value, True)
                    Catch ex As Exception
                        Dim l As New LogFile
                        l.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
                    End Try
                    ' The database is closed whether or not the delete threw. A thrown exception
                    ' leaves bDeleted False, so the grids are not reloaded.
                    cls.closeDatabase()
                    If bDeleted = True Then
                        loadTransactions()
                    End If
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Same Enter and Delete behaviour as the payments grid, applied to the selected deposit's
    ''' column 5 ID.
    ''' </summary>
    Private Sub dgDeposits_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgDeposits.KeyDown

        If dgDeposits.RowCount > 0 Then
            Dim selectedRowIndex As Integer = 0
            selectedRowIndex = dgDeposits.SelectedRows(0).Index
            If selectedRowIndex = -1 Then
                Exit Sub
            End If

            If e.KeyCode = Keys.Enter Then
                If dgDeposits.RowCount > 0 Then
                    e.SuppressKeyPress = True
                    frmDGAllAccountsNew.processDGTransactionClickEvent(dgDeposits.Rows(selectedRowIndex).Cells(5).Value, 0, "0", selectedRowIndex, False, Nothing)
                    loadTransactions()
                End If
            ElseIf e.KeyCode = Keys.Delete Then

                Dim bDeleted As Boolean = False
                If confirmDeleteVoucher() = True Then
                    Dim cls As New AppDataHelper
                    cls.openDatabase("")
                    Try
                        bDeleted = cls.callDeleteVoucher(dgDeposits.Rows(selectedRowIndex).Cells(5).Value, True)
                    Catch ex As Exception
                        Dim l As New LogFile
                        l.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
                    End Try
                    cls.closeDatabase()
                    If bDeleted = True Then
                        loadTransactions()
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub frmBankReconciliation_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Lets the shared adjustForm helper relayout the controls whenever the window is resized.
        adjustForm(Me, True, True)
    End Sub

    Private Sub quitToolbarButton_Click(sender As System.Object, e As System.EventArgs) Handles quitToolbarButton.Click
        ' Delegates to the menu quit handler so both close the form the same way.
        QuitToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub paymentMenuOption_Click(sender As System.Object, e As System.EventArgs) Handles paymentMenuOption.Click, ToolStripButton4.Click
        voucherTypeForCreateVoucher = "Payment"
        voucherSubTypeForCreateVoucher = VoucherSubTypes.Payment_NO_TAX
        Dim result As DialogResult = frmCreateVoucher.ShowDialog(Me)
        If result = Windows.Forms.DialogResult.OK Then
            loadTransactions()
        End If
    End Sub

    ''' <summary>
    ''' Expenses are created as type "Payment" with the expense subtype, in the multiple-expense
    ''' dialog.
    ''' </summary>
    Private Sub expenseMenuOption_Click(sender As System.Object, e As System.EventArgs) Handles expenseMenuOption.Click, ToolStripButton1.Click
        voucherTypeForCreateVoucher = "Payment"
        voucherSubTypeForCreateVoucher = VoucherSubTypes.Expense_NO_TAX
        Dim result As DialogResult = frmCreateVoucherMultipleExpense.ShowDialog(Me)
        If result = Windows.Forms.DialogResult.OK Then
            loadTransactions()
        End If
    End Sub

    Private Sub incomeMenuOption_Click(sender As System.Object, e As System.EventArgs) Handles incomeMenuOption.Click, ToolStripButton2.Click
        ' Income is created as type "Receipt" with the income subtype, also in the
        ' multiple-expense dialog.
        voucherTypeForCreateVoucher = "Receipt"
        voucherSubTypeForCreateVoucher = VoucherSubTypes.Income_NO_TAX
        Dim result As DialogResult = frmCreateVoucherMultipleExpense.ShowDialog(Me)
        If result = Windows.Forms.DialogResult.OK Then
            loadTransactions()
        End If
    End Sub

    Private Sub dgDeposits_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgDeposits.CellContentClick

    End Sub

    Private Sub dgDeposits_GotFocus(sender As Object, e As System.EventArgs) Handles dgDeposits.GotFocus
        ' Focus changes on either grid are passed to the shared dgGotFocus and dgLostFocus
        ' helpers.
        dgGotFocus(dgDeposits)
    End Sub

    Private Sub dgDeposits_LostFocus(sender As Object, e As System.EventArgs) Handles dgDeposits.LostFocus
        dgLostFocus(dgDeposits)
    End Sub

    Private Sub dgPayments_GotFocus(sender As Object, e As System.EventArgs) Handles dgPayments.GotFocus
        dgGotFocus(dgPayments)
    End Sub

    Private Sub dgPayments_LostFocus(sender As Object, e As System.EventArgs) Handles dgPayments.LostFocus
        dgLostFocus(dgPayments)
    End Sub

    Private Sub SplitContainer1_Panel2_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles SplitContainer1.Panel2.Paint

    End Sub
End Class
