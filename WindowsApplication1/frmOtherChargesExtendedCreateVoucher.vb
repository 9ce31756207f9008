''' <summary>
''' Dialog for choosing the other-charge accounts and amounts of a voucher being built in
''' frmCreateVoucher, shown as a grid with an account, a percentage and an amount on each row. On
''' load it copies totalForRoundOff into subTotal. It then loads the income and expense accounts
''' that can be picked for the voucher type, and refills the grid from frmCreateVoucher's parallel
''' name and amount lists. Accounts are added by typing into the autocomplete box and pressing
''' Enter; editing either the percentage or the amount recomputes the other against subTotal and
''' refreshes the total. On OK the grid rows are written back into those lists and into the voucher
''' form's other-charge controls, and the dialog closes.
''' </summary>
Public Class frmOtherChargesExtendedCreateVoucher

    ''' <summary>
    ''' Form code passed to getErrorCode so that error codes shown by this form identify it.
    ''' </summary>
    Public Const OtherChargesExtendedCreateVoucher_FormCode As Integer = 1032

    ''' <summary>
    ''' Account names offered for selection, rebuilt by loadAccounts; both the autocomplete filter
    ''' and the Enter handler check typed names against it.
    ''' </summary>
    Private accNameList As New System.Collections.Generic.List(Of String)
    Private totalAmount As Decimal = 0
    ''' <summary>
    ''' Set by the caller before the form loads and copied into subTotal on Load; later reused as a
    ''' running total when an account is added with Enter.
    ''' </summary>
    Public totalForRoundOff As Decimal

    ''' <summary>
    ''' Base for every percentage conversion; when it is zero, percentages are shown as 0 instead of
    ''' dividing.
    ''' </summary>
    Private subTotal As Decimal = 0

    ''' <summary>
    ''' Fills accNameList from the account groups that match the voucher type and attaches it to the
    ''' autocomplete box; it is called on Load and again after a new account is created, so the new
    ''' account can be picked.
    ''' </summary>
    Public Sub loadAccounts()

        Dim AccountNames(GlobalDefines.MAX_ACCOUNT_NAMES) As String

        Dim islibDB As New AppDataHelper

        Try


            islibDB.openDatabase("")

            Dim groupNames(GlobalDefines.MAX_ACCOUNT_NAMES) As String

            ' Sales and Purchases Return list income groups first, while Purchase and Sales Return
            ' list expense groups first; all four groups are requested either way. For any other
            ' voucher type the first four entries stay unset.
            If frmCreateVoucher.cmbVoucherType.Text = "Sales" Or frmCreateVoucher.cmbVoucherType.Text = "Purchases Return" Then
                ToolStripButton2.Text = GlobalDefines.convertToSecondryLanguage("alt_o_create_other_charge_account")
                groupNames(0) = "Indirect Income"
                groupNames(1) = "Direct Income"
                groupNames(2) = "Indirect Expenses"
                groupNames(3) = "Direct Expenses"

            ElseIf frmCreateVoucher.cmbVoucherType.Text = "Purchase" Or frmCreateVoucher.cmbVoucherType.Text = "Sales Return" Then
                ToolStripButton2.Text = GlobalDefines.convertToSecondryLanguage("alt_o_create_other_charge_account")
                groupNames(0) = "Indirect Expenses"
                groupNames(1) = "Direct Expenses"
                groupNames(2) = "Indirect Income"
                groupNames(3) = "Direct Income"
            End If

            groupNames(4) = ""

            AccountNames = islibDB.getGroupList(groupNames)

            ' Cleared first so that a reload after creating an account does not duplicate names.
            accNameList.Clear()

            ' "Round off" in lower case is always left out, and "Round Off" is left out for the
            ' four voucher types handled above, so it is kept only for other types.
            For Each acc As String In AccountNames
                If acc = "Round off" Then
                    Continue For
                ElseIf acc = "Round Off" Then

                    If frmCreateVoucher.cmbVoucherType.Text = "Purchase" Or frmCreateVoucher.cmbVoucherType.Text = "Sales" Or frmCreateVoucher.cmbVoucherType.Text = "Purchases Return" Then
                        Continue For
                    ElseIf frmCreateVoucher.cmbVoucherType.Text = "Sales Return" Then
                        Continue For
                    End If
                End If

                ' Stops at the first empty name, so any names after it in the array are not added.
                If acc = "" Then Exit For
                accNameList.Add(acc)
            Next


            cmbAccountName1.AutoCompleteList = accNameList

            ' Wrapping lets long account names show over several lines; the two number columns are
            ' right-aligned.
            dgAccounts.DefaultCellStyle.WrapMode = DataGridViewTriState.True

            dgAccounts.Columns("Amount").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgAccounts.Columns("Percentage").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Catch ex As Exception
            ' Failures are logged rather than raised, so Load carries on and the form still opens.
            Dim lg As New LogFile
            lg.writeExceptionToLogFile(ex, GlobalDefines.convertToSecondryLanguage("1143") + vbNewLine + ex.Message + vbNewLine + GlobalDefines.convertToSecondryLanguage("1144"), "Operation Failed")

        Finally
            ' The database is closed whether loading succeeded or not.
            islibDB.closeDatabase()
        End Try

        cmbAccountName1.Focus()
    End Sub

    ''' <summary>
    ''' Narrows the dropdown to names that contain the typed text, ignoring case; typing "ren" keeps
    ''' both "Rent" and "Parent Fees". Index 0 is preselected even when nothing matches.
    ''' </summary>
    Private Sub cmbAccountName1_BeforeDisplayingAutoComplete(ByVal sender As Object, ByVal e As WindowsApplication1.clsCustomAutoCompleteTextbox.clsAutoCompleteEventArgs) Handles cmbAccountName1.BeforeDisplayingAutoComplete
        Dim searchText As String = cmbAccountName1.Text.ToLower

        Dim nlist As New List(Of String)

        For i As Integer = 0 To accNameList.Count - 1
            If (accNameList(i).ToLower.Contains(searchText)) Then
                nlist.Add(accNameList(i))
            End If
        Next

        e.AutoCompleteList = nlist
        e.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Tells the autocomplete box whether the typed text counts as matching the selected name: true
    ''' when the selected name contains it, ignoring case, so "rent" matches "Office Rent".
    ''' </summary>
    Private Sub accExistsOrNot(ByVal searchItemName As String, ByVal selectedItemName As String, ByRef response As Boolean) Handles cmbAccountName1.itemExists
        response = False
        If selectedItemName.ToLower.Contains(searchItemName.ToLower) Then
            response = True
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds grid rows from frmCreateVoucher's two parallel ArrayLists, taking the name and the
    ''' amount at the same index, so both lists must be the same length. Percentage is amount over
    ''' subTotal times 100: 50 against a subTotal of 1000 shows 5.
    ''' </summary>
    Public Sub fillAlreadySelectedAccounts()

        ' There is nothing to restore when the voucher has no other charges yet.
        If IsNothing(frmCreateVoucher.arrListAccountNames) Then Return

        Dim accName As String
        Dim index As Integer = 0
        Dim newRow As Integer = 0

        For index = 0 To frmCreateVoucher.arrListAccountNames.Count - 1
            accName = CType(frmCreateVoucher.arrListAccountNames(index), String)
            newRow = dgAccounts.Rows.Add
            dgAccounts.Rows(newRow).Cells("Account").Value = accName

            Dim accountAmount As Decimal = CType(frmCreateVoucher.arrListOtherAmount(index), Decimal)
            dgAccounts.Rows(newRow).Cells("Amount").Value = Format(accountAmount, decimalFormat)

            If subTotal <> 0 Then
                dgAccounts.Rows(newRow).Cells("Percentage").Value = Format((accountAmount / subTotal) * 100, decimalFormat)
            Else
                dgAccounts.Rows(newRow).Cells("Percentage").Value = 0
            End If
        Next

        ' newRow holds the index of the last added row, so the grid takes focus only when three or
        ' more rows were restored.
        If newRow > 1 Then
            dgAccounts.Focus()
        End If

    End Sub

    Private Sub frmOtherChargesExtendedCreateVoucher_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        cmbAccountName1.DoHideAuto()
    End Sub

    Private Sub frmOtherChargesExtendedCreateVoucher_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        System.Windows.Forms.Help.ShowHelp(Me, "BookKeeperHelp.chm", HelpNavigator.Topic, "BookKeeperUserManual.htm#_Toc414195782")
    End Sub

    Private Sub frmOtherChargesExtendedCreateVoucher_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' A permission denial hides and closes the form and queues Dispose through BeginInvoke, so
        ' disposal runs after the Load event has returned.
        If Not AppUserPermissions.checkPermisions(Me.Name, "", "", "", True) Then
            Me.Hide()
            Me.Close()
            Me.BeginInvoke(New MethodInvoker(AddressOf Dispose))
            Exit Sub
        End If

        ' subTotal must be set before rows are filled because fillAlreadySelectedAccounts computes
        ' percentages from it; the grid is cleared so that rows from an earlier showing are not
        ' kept.
        subTotal = totalForRoundOff

        dgAccounts.Rows.Clear()

        loadAccounts()

        fillAlreadySelectedAccounts()

        updateShortcutStrings(Me)

        cmbAccountName1.Focus()

        loadControlsLanguage(Me)
    End Sub

    ''' <summary>
    ''' Cancel leaves frmCreateVoucher's lists and fields untouched.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Any amount that does not parse as a decimal, an empty cell included, is replaced with 0 once
    ''' editing ends.
    ''' </summary>
    Private Sub dgAccounts_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgAccounts.CellEndEdit

        Dim CurrentRow As Integer = dgAccounts.CurrentCellAddress.Y

        Dim newAmount As Decimal = 0

        If Decimal.TryParse(dgAccounts.Rows(CurrentRow).Cells("Amount").Value, newAmount) = False Then
            dgAccounts.Rows(CurrentRow).Cells("Amount").Value = 0
        End If

    End Sub

    ''' <summary>
    ''' Keeps percentage and amount in step for the current row and refreshes the total. The
    ''' selected cell decides the direction: editing the amount recomputes the percentage, and
    ''' editing the percentage recomputes the amount. Writing these cells raises this event again,
    ''' which re-formats the same values. The handler is also called directly with Nothing after a
    ''' row is deleted.
    ''' </summary>
    Private Sub dgAccounts_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgAccounts.CellValueChanged
        Dim rowsCount As Integer = 0
        Dim totalSum As Decimal = 0

        Try
            Dim CurrentAmount, CurrentPercentage As Decimal

            If dgAccounts.Rows.Count > 0 Then

                If dgAccounts.CurrentRow.Cells("Amount").Selected Then
                    CurrentAmount = 0
                    Decimal.TryParse(dgAccounts.CurrentRow.Cells("Amount").Value, CurrentAmount)

                    dgAccounts.CurrentRow.Cells("Amount").Value = Format(CurrentAmount, decimalFormat)
                    If subTotal <> 0 Then
                        dgAccounts.CurrentRow.Cells("Percentage").Value = Format(CurrentAmount / subTotal * 100, decimalFormat)
                    Else
                        dgAccounts.CurrentRow.Cells("Percentage").Value = 0
                    End If

                ElseIf dgAccounts.CurrentRow.Cells("Percentage").Selected Then
                    CurrentPercentage = 0
                    Decimal.TryParse(dgAccounts.CurrentRow.Cells("Percentage").Value, CurrentPercentage)

                    dgAccounts.CurrentRow.Cells("Percentage").Value = Format(CurrentPercentage, decimalFormat)
                    ' The percentage is taken of subTotal: 5 with a subTotal of 1000 gives an
                    ' amount of 50.
                    dgAccounts.CurrentRow.Cells("Amount").Value = Format(subTotal * (CurrentPercentage / 100), decimalFormat)
                End If

            End If

            ' Only rows with both a nonzero amount and an account name count toward the total, the
            ' same rule cmdOK_Click uses when saving. A cell that cannot convert to Decimal
            ' throws; the exception is caught below and disables OK.
            For rowsCount = 0 To dgAccounts.RowCount - 1
                If CType(dgAccounts.Rows(rowsCount).Cells("Amount").Value, Decimal) <> 0 Then
                    If dgAccounts.Rows(rowsCount).Cells("Account").Value <> "" Then
                        totalSum = totalSum + CType(dgAccounts.Rows(rowsCount).Cells("Amount").Value, Decimal)
                    End If
                End If
            Next

            ' OK is enabled whenever the grid has any rows, even when the total is zero.
            Me.cmdOK.Enabled = False
            If IsNumeric(totalSum) = True Then
                If (dgAccounts.RowCount > 0) Then
                    cmdOK.Enabled = True
                    txtTotalAmount.Text = Format(totalSum, decimalFormat)
                End If
            End If
        Catch ex As Exception
            Dim newErr As New LogFile
            newErr.writeExceptionToLogFile(ex, GlobalDefines.convertToSecondryLanguage("1306"), "Operation Failed")
            cmdOK.Enabled = False
        End Try

    End Sub

    ''' <summary>
    ''' Writes the grid back to frmCreateVoucher. Both lists are replaced with new ones and filled
    ''' row by row. The old lists are kept so that a duplicate account can roll them back and leave
    ''' the dialog open.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        ' The Submit menu item calls this handler directly, so the Enabled check stops it when OK
        ' is disabled.
        If Not cmdOK.Enabled Then Exit Sub

        Dim totalOtherCharges As Decimal = 0
        totalAmount = 0
        Dim accountNames As String = ""

        Dim previousAccountNames As System.Collections.ArrayList = frmCreateVoucher.arrListAccountNames
        Dim previousOtherAmount As System.Collections.ArrayList = frmCreateVoucher.arrListOtherAmount
        frmCreateVoucher.arrListAccountNames = Nothing
        frmCreateVoucher.arrListOtherAmount = Nothing

        frmCreateVoucher.arrListAccountNames = New System.Collections.ArrayList
        frmCreateVoucher.arrListOtherAmount = New System.Collections.ArrayList

        For iRow As Integer = 0 To dgAccounts.RowCount - 1
            Dim OtherCharges As Decimal = 0

            ' An amount that does not parse stays 0, so that row is skipped like a zero row.
            Decimal.TryParse(dgAccounts.Rows(iRow).Cells("Amount").Value, OtherCharges)
            If OtherCharges <> 0 Then
                If dgAccounts.Rows(iRow).Cells("Account").Value <> "" Then       'insert only if account name and amount are not blank

                    'check if account is already selected at some line
                    If frmCreateVoucher.arrListAccountNames.Contains(Trim(dgAccounts.Rows(iRow).Cells("Account").Value)) Then
                        ' Names are compared after trimming, so "Freight" and "Freight " count as
                        ' the same account.
                        MsgBox(GlobalDefines.convertToSecondryLanguage("1136") + vbNewLine + vbNewLine + _
                               "ERRCODE: " + GlobalDefines.getErrorCode("1136", OtherChargesExtendedCreateVoucher_FormCode), MsgBoxStyle.Exclamation, GlobalDefines._msgBoxOperationFailed)
                        ' Both lists are put back to what they held before this submit.
                        frmCreateVoucher.arrListAccountNames = previousAccountNames
                        frmCreateVoucher.arrListOtherAmount = previousOtherAmount
                        Exit Sub
                    End If

                    frmCreateVoucher.arrListAccountNames.Add(Trim(dgAccounts.Rows(iRow).Cells("Account").Value))
                    frmCreateVoucher.arrListOtherAmount.Add(OtherCharges)

                    ' The button caption lists the untrimmed names, each followed by a comma, for
                    ' example "Freight,Packing,".
                    accountNames = accountNames & dgAccounts.Rows(iRow).Cells("Account").Value & ","

                    totalOtherCharges = totalOtherCharges + OtherCharges
                End If
            End If
        Next
        totalAmount = totalOtherCharges
        ' Marks the voucher as having other charges and shows the total, even when the total is
        ' zero.
        frmCreateVoucher.chkOtherCharge.Checked = True
        frmCreateVoucher.txtOtherCharges.Text = Format(totalOtherCharges, decimalFormat)
        frmCreateVoucher.cmdOtherCharges.Text = accountNames
        Me.DialogResult = DialogResult.OK


        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub cmdAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        dgAccounts.Rows.Add()

    End Sub

    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        ' Setting DialogResult closes the form when it is shown modally, without the explicit Hide
        ' and Dispose that cmdCancel does.
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub SubmitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubmitToolStripMenuItem.Click
        ' Submit goes through the same checks and write-back as the OK button.
        cmdOK_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Enter moves forward through Account, Percentage and Amount; after Amount it asks whether to
    ''' add another account, focusing the account box on Yes and OK otherwise. Shift+Enter moves
    ''' back, and from Account it goes to the previous row's Amount on every row but the first.
    ''' </summary>
    Private Sub dgAccounts_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgAccounts.KeyDown
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            If dgAccounts.CurrentRow.Cells("Account").Selected Then
                Dim currentRowIndex As Integer = dgAccounts.CurrentCell.RowIndex
                If currentRowIndex > 0 Then
                    dgAccounts.CurrentCell = dgAccounts.Rows(currentRowIndex - 1).Cells("Amount")
                End If
            ElseIf dgAccounts.CurrentRow.Cells("Percentage").Selected Then
                dgAccounts.CurrentCell = dgAccounts.CurrentRow.Cells("Account")
            ElseIf dgAccounts.CurrentRow.Cells("Amount").Selected Then
                dgAccounts.CurrentCell = dgAccounts.CurrentRow.Cells("Percentage")
            End If
            e.Handled = True
        ElseIf e.KeyCode = Keys.Enter Then

            If dgAccounts.CurrentRow.Cells("Account").Selected Then
                dgAccounts.CurrentCell = dgAccounts.CurrentRow.Cells("Percentage")

            ElseIf dgAccounts.CurrentRow.Cells("Percentage").Selected Then
                dgAccounts.CurrentCell = dgAccounts.CurrentRow.Cells("Amount")

            ElseIf dgAccounts.CurrentRow.Cells("Amount").Selected Then
                If MsgBox(GlobalDefines.convertToSecondryLanguage("1138"), MsgBoxStyle.Question + MsgBoxStyle.YesNo, GlobalDefines.convertToSecondryLanguage("continue")) = MsgBoxResult.Yes Then
                    cmbAccountName1.Focus()
                Else
                    cmdOK.Focus()
                End If
            End If
            e.Handled = True
        End If

        ' Delete removes the current row unless it is the grid's new-row placeholder, then
        ' recomputes the total through the value-changed handler.
        If e.KeyCode = Keys.Delete Then
            If dgAccounts.CurrentRow.Index = -1 Then Exit Sub
            If Not dgAccounts.CurrentRow.IsNewRow Then
                dgAccounts.Rows.RemoveAt(dgAccounts.CurrentRow.Index)
                dgAccounts_CellValueChanged(Nothing, Nothing)
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub dgAccounts_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgAccounts.CellContentClick

    End Sub

    Private Sub cmbAccountName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAccountName1.GotFocus
        ' A yellow background marks the active input box; LostFocus restores white.
        cmbAccountName1.BackColor = Color.Yellow
    End Sub

    Private Sub cmbAccountName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbAccountName1.KeyDown

        If (e.KeyCode = Keys.Enter) Then

            cmbAccountName1.Text = Trim(cmbAccountName1.Text)

            ' totalForRoundOff becomes subTotal plus every grid amount, with unparseable amounts
            ' adding 0. A name already in the grid is rejected and the total is reset to subTotal
            ' through tempTotal.
            totalForRoundOff = subTotal
            Dim tempTotal As Decimal = totalForRoundOff

            For index As Integer = 0 To dgAccounts.RowCount - 1

                Dim CurrentAmount As Decimal = 0
                Decimal.TryParse(dgAccounts.Rows(index).Cells("Amount").Value, CurrentAmount)

                totalForRoundOff = totalForRoundOff + CurrentAmount

                ' This match is exact and case-sensitive, unlike the trimmed check in cmdOK_Click.
                If cmbAccountName1.Text = dgAccounts.Rows(index).Cells("Account").Value Then
                    MsgBox(GlobalDefines.convertToSecondryLanguage("1136") + vbNewLine + vbNewLine + _
                           "ERRCODE: " + GlobalDefines.getErrorCode("1136", OtherChargesExtendedCreateVoucher_FormCode), MsgBoxStyle.Exclamation, GlobalDefines._msgBoxOperationFailed)
                    totalForRoundOff = tempTotal
                    Exit Sub
                End If
            Next

            ' Only names in accNameList are accepted; the new row starts with 0 for both
            ' percentage and amount.
            If accNameList.Contains(cmbAccountName1.Text) Then
                Dim newRow As Integer = 0

                newRow = dgAccounts.Rows.Add
                dgAccounts.Rows(newRow).Cells("Percentage").Value = 0
                dgAccounts.Rows(newRow).Cells("Amount").Value = 0
                dgAccounts.Rows(newRow).Cells("Account").Value = cmbAccountName1.Text

                dgAccounts.Focus()

                ' With auto round-off on, the Round Off row gets the gap to the nearest whole
                ' number, halves rounded away from zero: a total of 1234.56 gives 1235 - 1234.56 =
                ' 0.44, and 1234.40 gives -0.40.
                If cmbAccountName1.Text = "Round Off" AndAlso frmNewMainMenu.EnableAutoRoundoffWhileCreatingInvoiceToolStripMenuItem.Checked Then

                    Dim allTotalNumber As Decimal = Math.Round(totalForRoundOff, MidpointRounding.AwayFromZero)
                    Dim roundOffNumber As Decimal = allTotalNumber - totalForRoundOff

                    dgAccounts.Rows(newRow).Cells("Amount").Value = roundOffNumber
                    If subTotal <> 0 Then
                        dgAccounts.Rows(newRow).Cells("Percentage").Value = Format((roundOffNumber / subTotal) * 100, decimalFormat)
                    Else
                        dgAccounts.Rows(newRow).Cells("Percentage").Value = 0
                    End If
                End If

                Try
                    ' Moves editing to the new row's Percentage cell; a failure here is only
                    ' logged.
                    dgAccounts.CurrentCell = dgAccounts.Rows(dgAccounts.Rows.Count - 1).Cells("Percentage")
                Catch ex As Exception
                    Dim err As New LogFile
                    err.writeExceptionToLogFile(ex)
                End Try


            Else
                ' Names that are not in accNameList go to promptForCreateAccount.
                promptForCreateAccount(cmbAccountName1)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Asks whether to create the typed account. On Yes it prefills the name on frmCreateAccount
    ''' and opens it through the other-charge handler, so the account type is preselected.
    ''' Afterwards it clears that name field so the next opening starts empty.
    ''' </summary>
    Private Sub promptForCreateAccount(ByVal cmb As clsCustomAutoCompleteTextbox)

        Dim typedAccountName As String = Trim(cmb.Text)

        ' An empty name just returns focus to the box without asking.
        If typedAccountName = "" Then
            cmb.Focus()
            Exit Sub
        End If

        Dim msgResponse = MsgBox(String.Format(GlobalDefines.convertToSecondryLanguage("1307"), typedAccountName), MsgBoxStyle.Question + MsgBoxStyle.YesNo, GlobalDefines.convertToSecondryLanguage("query"))
        If msgResponse = MsgBoxResult.No Then
            cmb.Focus()
        Else
            frmCreateAccount.txtAccountName.Text = typedAccountName
            CreateOtherChargeAccountToolStripMenuItem_Click(Nothing, Nothing)
            frmCreateAccount.txtAccountName.Text = ""
        End If

    End Sub

    Private Sub cmbAccountName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAccountName1.LostFocus
        cmbAccountName1.BackColor = Color.White
    End Sub

    Private Sub SelectAccountToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAccountToolStripMenuItem.Click
        cmbAccountName1.Focus()
    End Sub

    Private Sub dgAccounts_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgAccounts.GotFocus
        dgGotFocus(dgAccounts)
    End Sub

    Private Sub dgAccounts_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgAccounts.LostFocus
        dgLostFocus(dgAccounts)
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CreateAccountToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Opens account creation with no preselected type and reloads accounts after OK so the new
    ''' account can be picked.
    ''' </summary>
    Private Sub CreateAccountToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateAccountToolStripMenuItem.Click

        frmCreateAccount.alterAccount = False
        Dim res As DialogResult = frmCreateAccount.ShowDialog(Me)
        If res = Windows.Forms.DialogResult.OK Then
            loadAccounts()
        End If
    End Sub

    Private Sub CreateOtherChargeAccountToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateOtherChargeAccountToolStripMenuItem.Click

        ' Preselects the account type from voucherTypeForCreateVoucher: Indirect Income for Sales
        ' and Indirect Expenses for Purchase; other types get no preselection here.
        If voucherTypeForCreateVoucher = "Sales" Then
            frmCreateAccount.selectAccountType = "Indirect Income"
        ElseIf voucherTypeForCreateVoucher = "Purchase" Then
            frmCreateAccount.selectAccountType = "Indirect Expenses"
        End If

        frmCreateAccount.alterAccount = False
        Dim res As DialogResult = frmCreateAccount.ShowDialog(Me)
        If res = Windows.Forms.DialogResult.OK Then
            loadAccounts()
        End If
        ' selectAccountType is reset after the dialog so that later openings of frmCreateAccount
        ' are not preselected.
        frmCreateAccount.selectAccountType = ""
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        ' Runs the same handler as the menu item; the button caption is set in loadAccounts.
        CreateOtherChargeAccountToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub frmOtherChargesExtendedCreateVoucher_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        adjustForm(Me, False, True)
    End Sub

    Private Sub cmbAccountName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmbAccountName1_TextChanged(sender As Object, e As EventArgs) Handles cmbAccountName1.TextChanged

    End Sub
End Class
