' Manages the voucher form's charge controls (discount, tax, other charges), the dispatch details
' panel and the tax account list. It also works out due dates from account credit periods, opens
' item reference files, and filters the item and service autocomplete lists. Focus handlers paint
' the active control yellow and set it back to white when it loses focus. Enter moves forward and
' Shift+Enter moves back, with the target chosen by which controls are visible. The autocomplete
' and match handlers read itemName, itemDesc, itemBarcode and itemSKU (and serviceName and
' serviceDesc) at the same index, so those lists must stay aligned. Each database-reading method
' opens its own connection and closes it in a Finally block.
Imports System.IO
Imports System.Data.SqlClient
Imports System.Media
Imports System.Windows.Forms.DataVisualization.Charting
Imports Newtonsoft.Json

Partial Public Class frmCreateVoucher
    Inherits Form

#Region "Event handlers"
    ''' <summary>
    '''This function handle the Tax GotFocus event 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub chkTax_GotFocus(sender As System.Object, e As System.EventArgs) Handles chkTax.GotFocus
        ' Yellow marks the control that has focus; each GotFocus handler here that sets yellow has
        ' a matching LostFocus handler that sets white again.
        Me.chkTax.BackColor = Color.Yellow
    End Sub

    ''' <summary>
    '''This function handle the Tax KeyDown event 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub chkTax_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles chkTax.KeyDown
        ' The Shift+Enter test must come first because KeyCode is still Enter when Shift is held,
        ' so the plain Enter branch would also match.
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            ' Going back goes to the discount checkbox when it is shown and otherwise to the
            ' amount field.
            If chkDiscount.Visible = True Then
                chkDiscount.Focus()
            Else
                txtAmount.Focus()
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Going forward goes to the other-charge checkbox when it is shown and otherwise
            ' straight to narration.
            If chkOtherCharge.Visible = True Then
                chkOtherCharge.Focus()
            Else
                txtNarration.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    '''This function handle the Discount GotFocus event on invoice
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub chkDiscount_GotFocus(sender As System.Object, e As System.EventArgs) Handles chkDiscount.GotFocus
        Me.chkDiscount.BackColor = Color.Yellow
    End Sub

    ''' <summary>
    '''This function handle the Discount KeyDown event 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub chkDiscount_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles chkDiscount.KeyDown
        ' Shift+Enter always returns to the amount field, whether or not the tax or other-charge
        ' controls are visible.
        If (e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter) Then
            txtAmount.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter moves into the discount account or percentage fields only when
            ' edit_voucher_no_string is not empty and the discount box is checked. For example,
            ' with an empty edit_voucher_no_string and the discount checked, Enter skips to chkTDS
            ' if it is visible.
            If Not (edit_voucher_no_string = "") AndAlso chkDiscount.Checked = True Then
                If cmbDiscountAccounts.Visible = True Then
                    cmbDiscountAccounts.Focus()
                Else
                    txtDiscountPercentage.Focus()
                End If
            Else
                If chkTDS.Visible = True Then
                    chkTDS.Focus()
                ElseIf chkTax.Visible = True AndAlso chkTax.Enabled Then
                    chkTax.Focus()
                ElseIf chkOtherCharge.Visible = True Then
                    chkOtherCharge.Focus()
                Else
                    txtNarration.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    '''This function handle the Discount LostFocus event on invoice
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub chkDiscount_LostFocus(sender As System.Object, e As System.EventArgs) Handles chkDiscount.LostFocus
        Me.chkDiscount.BackColor = Color.White
    End Sub

    ''' <summary>
    '''This function handle the Discount GotFocus event on invoice
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmbDiscountAccounts_GotFocus(sender As System.Object, e As System.EventArgs) Handles cmbDiscountAccounts.GotFocus
        Me.cmbDiscountAccounts.BackColor = Color.Yellow
    End Sub

    ''' <summary>
    '''This function handle the Discount KeyDown event 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmbDiscountAccounts_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles cmbDiscountAccounts.KeyDown
        ' The discount account combo sits between the discount checkbox (back) and the percentage
        ' field (forward).
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            chkDiscount.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            txtDiscountPercentage.Focus()
        End If
    End Sub

    ''' <summary>
    '''This function handle the Discount LostFocus event on invoice
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmbDiscountAccounts_LostFocus(sender As System.Object, e As System.EventArgs) Handles cmbDiscountAccounts.LostFocus
        Me.cmbDiscountAccounts.BackColor = Color.White
    End Sub

    ''' <summary>
    '''This function handle the Discount SelectedIndexChanged event 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmbDiscountAccounts_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbDiscountAccounts.SelectedIndexChanged
    End Sub
     

    ''' <summary>
    '''This function handle the Tax LostFocus event 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub chkTax_LostFocus(sender As System.Object, e As System.EventArgs) Handles chkTax.LostFocus
        Me.chkTax.BackColor = Color.White
    End Sub
     
    ''' <summary>
    '''This function handle the OtherCharge GotFocus event 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub chkOtherCharge_GotFocus(sender As System.Object, e As System.EventArgs) Handles chkOtherCharge.GotFocus
        Me.chkOtherCharge.BackColor = Color.Yellow
    End Sub

    ''' <summary>
    '''This function handle the OtherChatrge KeyDown event 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub chkOtherCharge_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles chkOtherCharge.KeyDown
        ' The backward chain goes tax, then discount, then amount, taking the first one that is
        ' visible. Forward always goes to narration.
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            If chkTax.Visible = True Then
                chkTax.Focus()
            ElseIf chkDiscount.Visible = True Then
                chkDiscount.Focus()
            Else
                txtAmount.Focus()
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            txtNarration.Focus()
        End If
    End Sub

    ''' <summary>
    '''This function handle the OtherChatrge LostFocus event 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub chkOtherCharge_LostFocus(sender As System.Object, e As System.EventArgs) Handles chkOtherCharge.LostFocus
        Me.chkOtherCharge.BackColor = Color.White
    End Sub

    ''' <summary>
    '''This function handle the OtherCharges GotFocus event 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdOtherCharges_GotFocus(sender As System.Object, e As System.EventArgs) Handles cmdOtherCharges.GotFocus
        Me.cmdOtherCharges.BackColor = Color.Yellow
    End Sub


    ''' <summary>
    '''This function handle the OtherCharges LostFocus event 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdOtherCharges_LostFocus(sender As System.Object, e As System.EventArgs) Handles cmdOtherCharges.LostFocus
        Me.cmdOtherCharges.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' This function is used to handle the add inventory item click Event Handler
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub SelectInventoryItemToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SelectInventoryItemToolStripMenuItem.Click
        ' Both menu items only move focus to the entry combo; the item or service is chosen
        ' through that combo's autocomplete.
        Me.cmbInventoryItem1.Focus()
    End Sub

    ''' <summary>
    ''' This function is used to handle the add Service Click Event Handler
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub SelectServiceToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SelectServiceToolStripMenuItem.Click
        Me.cmbServices1.Focus()
    End Sub

    ''' <summary>
    ''' This function is used to handle the Search Click Event Handler
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub SearchToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SearchToolStripMenuItem.Click, ToolStripButtonSearch.Click
        ' The menu item and the toolbar search button share this handler, so both open the same
        ' search dialog.
        showSearchDialog()
    End Sub

    ''' <summary>
    '''This function handle the DispatchDetails CheckedChanged Event Handler
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub chkDispatchDetails_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkDispatchDetails.CheckedChanged
        ' The three labels are read from settings each time the box is checked, so a changed
        ' setting shows the next time. Unchecking only hides the panel and leaves the typed
        ' dispatch values in place.
        If chkDispatchDetails.Checked = True Then
            panelDispatchDetails.Visible = True
            lblDispatchDocumentNo.Text = My.MySettings.Default.Misc_DispatchDocumentNo
            lblDispatchThrough.Text = My.MySettings.Default.Misc_DispatchThrough
            lblDispatchDestination.Text = My.MySettings.Default.Misc_DispatchDestination
            ' Focus jumps into the first dispatch field so the keyboard chain document no →
            ' through → destination → save can begin.
            txtDispatchDocumentNo.Focus()
        Else
            panelDispatchDetails.Visible = False
        End If
    End Sub

    Private Sub chkDispatchDetails_GotFocus(sender As System.Object, e As System.EventArgs) Handles chkDispatchDetails.GotFocus
        Me.chkDispatchDetails.BackColor = Color.Yellow
    End Sub

    Private Sub chkDispatchDetails_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles chkDispatchDetails.KeyDown
        ' From the checkbox itself, Enter goes straight to save. The dispatch fields are reached
        ' through the focus set when the box becomes checked.
        If (e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter) Then
            txtNarration.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            cmdSaveCreateVoucher.Focus()
        End If
    End Sub
    Private Sub chkDispatchDetails_LostFocus(sender As System.Object, e As System.EventArgs) Handles chkDispatchDetails.LostFocus
        Me.chkDispatchDetails.BackColor = Color.White
    End Sub

    Private Sub txtDispatchDocumentNo_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtDispatchDocumentNo.GotFocus
        Me.txtDispatchDocumentNo.BackColor = Color.Yellow
    End Sub

    ''' <summary>
    ''' In the dispatch chain, Shift+Enter from the first field returns to the checkbox and Enter
    ''' moves on to the "through" field.
    ''' </summary>
    Private Sub txtDispatchDocumentNo_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtDispatchDocumentNo.KeyDown
        If (e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter) Then
            chkDispatchDetails.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            txtDispatchThrough.Focus()
        End If
    End Sub
    Private Sub txtDispatchDocumentNo_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtDispatchDocumentNo.LostFocus
        Me.txtDispatchDocumentNo.BackColor = Color.White
    End Sub
    Private Sub txtDispatchDocumentNo_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtDispatchDocumentNo.TextChanged
    End Sub
    Private Sub txtDispatchThrough_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtDispatchThrough.GotFocus
        Me.txtDispatchThrough.BackColor = Color.Yellow
    End Sub

    ''' <summary>
    ''' This is the middle of the dispatch chain: back to document no, forward to destination.
    ''' </summary>
    Private Sub txtDispatchThrough_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtDispatchThrough.KeyDown
        If (e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter) Then
            txtDispatchDocumentNo.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            txtDispatchDestination.Focus()
        End If
    End Sub
    Private Sub txtDispatchThrough_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtDispatchThrough.LostFocus
        Me.txtDispatchThrough.BackColor = Color.White
    End Sub
    Private Sub txtDispatchThrough_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtDispatchThrough.TextChanged
    End Sub
    Private Sub txtDispatchDestination_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtDispatchDestination.GotFocus
        Me.txtDispatchDestination.BackColor = Color.Yellow
    End Sub

    ''' <summary>
    ''' Enter on the last dispatch field goes to the save button; Shift+Enter goes back to the
    ''' "through" field.
    ''' </summary>
    Private Sub txtDispatchDestination_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtDispatchDestination.KeyDown
        If (e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter) Then
            txtDispatchThrough.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            cmdSaveCreateVoucher.Focus()
        End If
    End Sub
    Private Sub txtDispatchDestination_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtDispatchDestination.LostFocus
        Me.txtDispatchDestination.BackColor = Color.White
    End Sub
    Private Sub txtDispatchDestination_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtDispatchDestination.TextChanged
    End Sub

    ''' <summary>
    ''' Adjust Due Date given Account and the Voucher Date
    ''' </summary>
    ''' <param name="voucherDate"></param>
    ''' <param name="accountName1"></param>
    ''' <param name="accountName2"></param>
    ''' <remarks></remarks>
    Private Function adjustDueDate(ByVal voucherDate As Date, ByVal accountName1 As String, ByVal accountName2 As String) As Date
        ' Entry and exit lines, along with the returned date, are written to the log on every
        ' call.
        Dim l As LogFile = New LogFile
        l.writetolog("entering - adjustDueDate()", False, False)

        'Current Voucher Date
        Dim dueDate As Date = voucherDate
        ' The same variable holds the credit period for the first account and then the second; it
        ' only serves as a temporary value before being added to dueDate.
        Dim creditPeriod_A1 As Integer = 0

        Dim fn As AppDataHelper = New AppDataHelper
        Try
            ' The connection is opened before any query and closed in the Finally block, so an
            ' exception in either lookup still releases it.
            fn.openDatabase("")

            Dim dt As SQLite.SQLiteDataReader = Nothing
            Dim sql As String = ""

            ' Each non-empty account name is looked up on its own, and each qualifying credit
            ' period is added. For example, if account 1 is a Sundry Debtors account with 30 days
            ' and account 2 is a Sundry Creditors account with 15 days, the due date is the
            ' voucher date plus 45 days.
            If accountName1 <> "" Then
                sql = "SELECT a_type,credit_period FROM account_detail WHERE aname=@aname;"
                Dim cmd As SQLite.SQLiteCommand = New SQLite.SQLiteCommand
                cmd.CommandText = sql
                cmd.Parameters.AddWithValue("@aname", convertWritableString(accountName1))
                ' Read is called only when the select reports success. Any exception from the
                ' reads that follow goes to the Catch, and the function then returns whatever due
                ' date it has built so far.
                If fn.selectFromDatabase("", dt, cmd) Then dt.Read()

                ' A period is added only when both columns are non-null, the account type is
                ' Sundry Debtors or Sundry Creditors, and the period is greater than zero. Other
                ' account types, or zero and negative periods, leave the date as it is.
                If Not IsDBNull(dt(0)) AndAlso Not IsDBNull(dt(1)) Then
                    If (dt("a_type") = "Sundry Debtors" Or dt("a_type") = "Sundry Creditors") Then
                        creditPeriod_A1 = dt("credit_period")
                        If creditPeriod_A1 > 0 Then
                            dueDate = dueDate.AddDays(creditPeriod_A1)
                        End If
                    End If
                End If
            End If

            ' The second lookup uses the same query and reader variable as the first; its period
            ' adds to a date that may already hold the first account's period.
            If accountName2 <> "" Then
                sql = "SELECT a_type,credit_period FROM account_detail WHERE aname=@aname;"
                Dim cmd As SQLite.SQLiteCommand = New SQLite.SQLiteCommand
                cmd.CommandText = sql
                cmd.Parameters.AddWithValue("@aname", convertWritableString(accountName2))
                If fn.selectFromDatabase("", dt, cmd) Then dt.Read()

                If Not IsDBNull(dt(0)) AndAlso Not IsDBNull(dt(1)) Then
                    If (dt("a_type") = "Sundry Debtors" Or dt("a_type") = "Sundry Creditors") Then
                        creditPeriod_A1 = dt("credit_period")
                        If creditPeriod_A1 > 0 Then
                            dueDate = dueDate.AddDays(creditPeriod_A1)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' The failure is logged with localized text, and execution continues to the return
            ' below instead of passing the exception to the caller.
            l.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            fn.closeDatabase()
        End Try

        ' If both names are empty or neither account qualifies, the voucher date comes back
        ' unchanged.
        l.writetolog("returning:" & dueDate.ToShortDateString, False, False)
        l.writetolog("exiting - adjustDueDate()", False, False)
        Return dueDate
    End Function

    Private Sub DataGridView1_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub DataGridView1_GotFocus(sender As System.Object, e As System.EventArgs) Handles DataGridView1.GotFocus
        ' Grid focus highlighting goes through shared helpers instead of setting BackColor
        ' directly like the other controls.
        dgGotFocus(Me.DataGridView1)
    End Sub

    Private Sub DataGridView1_LostFocus(sender As System.Object, e As System.EventArgs) Handles DataGridView1.LostFocus
        dgLostFocus(Me.DataGridView1)
    End Sub

    Private Sub chkReceiptOrPayment_Click(sender As System.Object, e As System.EventArgs) Handles chkReceiptOrPayment.Click
        ' Handling Click rather than CheckedChanged means that setting Checked from code does not
        ' run this call.
        chkReceiptOrPayment_CheckedChanged(True)
    End Sub
    Private Sub chkReceiptOrPayment_GotFocus(sender As System.Object, e As System.EventArgs) Handles chkReceiptOrPayment.GotFocus
        Me.chkReceiptOrPayment.BackColor = Color.Yellow
    End Sub

    Private Sub chkReceiptOrPayment_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles chkReceiptOrPayment.KeyDown
        ' Only Escape is handled here: it returns focus to the amount field.
        If (e.KeyCode = Keys.Escape) Then
            txtAmount.Focus()
        End If
    End Sub

    Private Sub chkReceiptOrPayment_LostFocus(sender As System.Object, e As System.EventArgs) Handles chkReceiptOrPayment.LostFocus
        Me.chkReceiptOrPayment.BackColor = Color.White
    End Sub

    ''' <summary>
    '''SaveAndReceiptToolStripMenuItem_Click event handler
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub SaveAndReceiptToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SaveAndReceiptToolStripMenuItem.Click
        ' The menu item reuses the button handler, so it passes through the same visibility check.
        cmdSaveAndReceipt_Click(sender, e)
    End Sub

    ''' <summary>
    ''' cmd SaveAndReceipt_Click event handler
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdSaveAndReceipt_Click(sender As System.Object, e As System.EventArgs) Handles cmdSaveAndReceipt.Click
        ' Because of the visibility check, the menu shortcut does nothing while the button is
        ' hidden, so an unavailable save mode cannot be started this way.
        If cmdSaveAndReceipt.Visible = True Then
            saveButtonCode("SaveAndReceipt")
        End If
    End Sub

    ''' <summary>
    '''This function handle the change item mode tool Strip button click
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ToolStripButton4_Click(sender As System.Object, e As System.EventArgs) Handles lblItemModeChange1.Click
        ' Clicking the item-mode label acts the same as choosing the change-item-mode menu entry.
        ChangeItemModeToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    '''This function handle the create Account tool Strip button click
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ToolStripButton5_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton5.Click
        ' Each toolbar button below forwards to its matching menu handler, so analytics and dialog
        ' logic live in one place.
        CreateAccountToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    '''This function handle the create Customer tool Strip button click
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ToolStripButton1_Click_1(sender As System.Object, e As System.EventArgs) Handles ToolStripButton1.Click
        CreateCustomerToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    '''This function handle the create Supplier tool Strip button click
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ToolStripButton2_Click_1(sender As System.Object, e As System.EventArgs) Handles ToolStripButton2.Click
        CreateSupplierToolStripMenuItem_Click(sender, e)
    End Sub


#End Region
#Region "Data Display - Sub Functions"
    ''' <summary>
    ''' Displays the Tax Account in the combo-box
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub loadTaxAccountList()

        Dim fn As AppDataHelper = New AppDataHelper
        Try
            fn.openDatabase("")

            ' Both GST flags are read once, before the lists and grid change, and are used for
            ' every row below.
            Dim is_indian_gst_on As Boolean = Me.isGSTIndiaOn
            Dim is_indian_gst_local As Boolean = Me.optGSTTaxTypeLocal.Checked
            Dim voucher_history_tax_row_string As String = ""

            ' In item mode 1, the current combo text is saved before the combo is refilled, so it
            ' can be put back afterwards.
            If itemMode = 1 Then
                voucher_history_tax_row_string = cmbSelectTaxAccount.Text
            End If

            ' A VB array declared with upper bound MAX_TAX_LIST has MAX_TAX_LIST+1 slots. It stays
            ' all Nothing unless one of the four voucher types below fills it, so the combo and
            ' grid column end up with no tax entries in those cases.
            Dim tax_account_names(GlobalDefines.MAX_TAX_LIST) As String

            'Limiting tax accounts shown
            If voucherTypeForCreateVoucher = "Default" Then
                ' For the Default voucher type, no tax accounts are loaded; the voucher type combo
                ' is only reset to its first entry.
                cmbVoucherType.SelectedIndex = 0
            Else
                If voucherTypeForCreateVoucher = "Sales" OrElse voucherTypeForCreateVoucher = "Sales Return" OrElse _
                    voucherTypeForCreateVoucher = "Purchase" OrElse voucherTypeForCreateVoucher = "Purchases Return" Then

                    ' Only sales, purchases and their returns get tax accounts, filtered by
                    ' whether local GST is selected.
                    tax_account_names = fn.getTaxAccountDetailGivenTaxCategory(optGSTTaxTypeLocal.Checked, False)
                End If
            End If

            fillStrInCombo(cmbSelectTaxAccount, tax_account_names)
            selectFirstItemInCombo(cmbSelectTaxAccount)

            If itemMode = 0 Then
                ' The column's choices are rebuilt starting with a blank entry so a row can have
                ' no tax. The loop stops at the first empty or Nothing name, because VB treats
                ' Nothing as equal to "".
                CType(DataGridView1.Columns("tax"), DataGridViewComboBoxColumn).Items.Clear()
                CType(DataGridView1.Columns("tax"), DataGridViewComboBoxColumn).Items.Add("")
                For Each whatTax In tax_account_names
                    If whatTax <> "" Then
                        CType(DataGridView1.Columns("tax"), DataGridViewComboBoxColumn).Items.Add(whatTax)
                    Else
                        Exit For
                    End If
                Next

                ' Every row whose current tax is not in the new list is cleared first. It is then
                ' refilled only when a GST/IGST counterpart exists.
                For i = 0 To DataGridView1.Rows.Count - 1

                    Dim whatTax As String = DataGridView1.Rows(i).Cells("tax").Value
                    Dim nOn_Local_Replacement_String As String = ""

                    'Reset the tax cell if not available
                    If Not tax_account_names.Contains(whatTax) Then
                        DataGridView1.Rows(i).Cells("tax").Value = Nothing

                        'If we want to keep the value search it in non-local form for the full replacement
                        If is_indian_gst_on Then
                            ' For example, when switching to local GST, a row holding "IGST@18%"
                            ' is retried as "GST@18%"; when switching away from local, "GST@"
                            ' becomes "IGST@".
                            If is_indian_gst_local = True Then
                                If whatTax.Contains("IGST@") Then
                                    nOn_Local_Replacement_String = whatTax.Replace("IGST@", "GST@")
                                End If
                            Else
                                If whatTax.Contains("GST@") Then
                                    nOn_Local_Replacement_String = whatTax.Replace("GST@", "IGST@")
                                End If
                            End If

                            If nOn_Local_Replacement_String <> "" Then
                                ' The combo was just filled from the same list, so this checks the
                                ' replacement against the tax accounts now offered. If it is
                                ' missing, the user is warned and the cell stays empty.
                                If cmbSelectTaxAccount.Items.Contains(nOn_Local_Replacement_String) Then
                                    DataGridView1.Rows(i).Cells("tax").Value = nOn_Local_Replacement_String
                                Else
                                    MsgBox(String.Format(convertToSecondryLanguage("1044"), nOn_Local_Replacement_String) & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1044", CreateVoucher_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                                End If
                            End If
                        End If

                        ' This is called for every row whose tax cell was cleared or replaced,
                        ' passing -1 in place of a real column index.
                        DataGridView1_CellEndEdit(i, -1)
                    End If
                Next
            ElseIf itemMode = 1 Then
                'this is important to ensure that history value is displayed
                If voucher_history_tax_row_string <> "" AndAlso Not cmbSelectTaxAccount.Items.Contains(voucher_history_tax_row_string) Then

                    If is_indian_gst_on Then
                        If is_indian_gst_local = True Then
                            If voucher_history_tax_row_string.Contains("IGST@") Then
                                voucher_history_tax_row_string = voucher_history_tax_row_string.Replace("IGST@", "GST@")
                            End If
                        Else
                            If voucher_history_tax_row_string.Contains("GST@") Then
                                voucher_history_tax_row_string = voucher_history_tax_row_string.Replace("GST@", "IGST@")
                            End If
                        End If
                    End If

                    cmbSelectTaxAccount.Text = voucher_history_tax_row_string
                End If
            End If

        Catch ex As Exception
            ' Any failure while loading is logged, and the Finally block still closes the
            ' connection.
            Dim l As LogFile = New LogFile
            l.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            fn.closeDatabase()
        End Try
    End Sub

#End Region
#Region "Data Record - Create/Edit/Clear"

    ''' <summary>
    ''' Create Tax Account 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ToolStripButton6_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton6.Click
        CreateTaxAccountToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Create Tax Account 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CreateTaxAccountToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CreateTaxAccountToolStripMenuItem.Click
        ' The tax list is reloaded only when the dialog returns OK, so cancelling leaves the combo
        ' and grid as they were.
        sendAnalytics("Transactions", "AddAccount", "Tax")
        If frmCreateTaxAccount.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Me.loadTaxAccountList()
        End If
    End Sub

    ''' <summary>
    ''' Create Inventory Item 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ToolStripButton7_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton7.Click
        CreateInventoryItemToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub CreateCustomerToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CreateCustomerToolStripMenuItem.Click
        sendAnalytics("Transactions", "AddAccount", "Customer")
        ' The account type is set before the create-account flow runs and cleared after it
        ' returns, so a later plain account creation starts with no preset type.
        frmCreateAccount.selectAccountType = "Sundry Debtors"
        CreateAccountToolStripMenuItem_Click(sender, e)
        frmCreateAccount.selectAccountType = ""
    End Sub

    Private Sub CreateSupplierToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CreateSupplierToolStripMenuItem.Click
        sendAnalytics("Transactions", "AddAccount", "Supplier")
        ' This mirrors the customer path, using Sundry Creditors as the preset type.
        frmCreateAccount.selectAccountType = "Sundry Creditors"
        CreateAccountToolStripMenuItem_Click(sender, e)
        frmCreateAccount.selectAccountType = ""
    End Sub

    ''' <summary>
    ''' Create Service 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ToolStripButton8_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton8.Click
        ' This toolbar path records a service analytics event before forwarding to the menu
        ' handler.
        sendAnalytics("Transactions", "AddService", "")
        CreateServiceToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Handles the Viewing of the Photo of an Item.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdViewPhotoOfItem_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles cmdViewPhotoOfItem.LinkClicked
        Dim l As LogFile = New LogFile
        Dim fn As AppDataHelper = New AppDataHelper
        Dim tempFileName As String = ""
        ' The trimmed combo text must match an entry in itemName; otherwise the link does nothing.
        Dim itemActualName As String = Trim(cmbInventoryItem1.Text)

        If Not itemName.Contains(itemActualName) Then
            Return
        End If

        Try
            fn.openDatabase("")
            ' The reference file path comes from the database. If it is empty, or the file no
            ' longer exists, the method returns without a message.
            tempFileName = fn.fetchReferenceDoc(itemActualName, False)
        Catch ex As Exception
            l.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            fn.closeDatabase()
        End Try

        If tempFileName = "" Then
            Return
        End If

        If (Not FileIO.FileSystem.FileExists(tempFileName)) Then
            Return
        End If

        ' The path is lowercased so the extension test ignores case. The lowercased path is also
        ' used to open the file, which relies on the file system ignoring case.
        tempFileName = tempFileName.ToLower

        If tempFileName.EndsWith(".jpg") OrElse tempFileName.EndsWith(".jpeg") OrElse tempFileName.EndsWith(".png") OrElse tempFileName.EndsWith(".gif") OrElse tempFileName.EndsWith(".bmp") Then
            Try
                Dim imagePath As String = tempFileName
                ' Image.FromStream needs its stream open for as long as the image is used. Copying
                ' into a new Bitmap lets both Using blocks close the file while the viewer keeps
                ' its own image.
                Using fs As New IO.FileStream(imagePath, IO.FileMode.Open, IO.FileAccess.Read)
                    Using img As Image = Image.FromStream(fs)
                        frmImageViewer.imgViewer.Image = New Bitmap(img)
                    End Using
                End Using
                frmImageViewer.ShowDialog(Me)
            Catch ex As Exception
                l.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
            End Try
        Else
            Try
                Dim appRep As AppReports = New AppReports
                ' Files that are not images are not opened; they are shown selected in Explorer
                ' instead.
                appRep.selectFileNameInExplorer(tempFileName) 'select it in explorer
            Catch ex As Exception
                l.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Both tax option buttons use the same navigation: back to the tax checkbox, forward to the
    ''' tax account combo.
    ''' </summary>
    Private Sub optExTax_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles optExTax.KeyDown
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            chkTax.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            cmbSelectTaxAccount.Focus()
        End If
    End Sub
    Private Sub optIncTax_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles optIncTax.KeyDown
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            chkTax.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            cmbSelectTaxAccount.Focus()
        End If
    End Sub

    ''' <summary>
    '''Save And View CreateVoucher
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdSaveAndView_Click(sender As System.Object, e As System.EventArgs) Handles cmdSaveAndView.Click
        ' As with save-and-receipt, the visibility check blocks this save mode through the menu
        ' path while the button is hidden.
        If cmdSaveAndView.Visible = True Then
            saveButtonCode("SaveAndView")
        End If
    End Sub

    Private Sub SaveAndViewToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SaveAndViewToolStripMenuItem.Click
        cmdSaveAndView_Click(sender, e)
    End Sub

    Private Sub cmbServices1_BeforeDisplayingAutoComplete(sender As Object, e As clsCustomAutoCompleteTextbox.clsAutoCompleteEventArgs) Handles cmbServices1.BeforeDisplayingAutoComplete
        ' Matching ignores case and uses substrings. For example, "rep" matches a service named
        ' "Repair" or one whose description contains "rep".
        Dim searchStr As String = cmbServices1.Text.ToLower
        Dim result As List(Of String) = New List(Of String)

        For i = 0 To serviceName.Count - 1
            ' serviceDesc is indexed with the same i as serviceName, so the two lists must be the
            ' same length and in the same order.
            If serviceName(i).ToLower.Contains(searchStr) OrElse serviceDesc(i).ToLower.Contains(searchStr) Then
                result.Add(serviceName(i))
            End If
        Next

        e.AutoCompleteList = result
        ' SelectedIndex is set to 0 even when the result list is empty.
        e.SelectedIndex = 0
    End Sub

    Private Sub cmbInventoryItem1_BeforeDisplayingAutoComplete(sender As Object, e As clsCustomAutoCompleteTextbox.clsAutoCompleteEventArgs) Handles cmbInventoryItem1.BeforeDisplayingAutoComplete
        Dim searchStr As String = cmbInventoryItem1.Text.ToLower
        Dim result As List(Of String) = New List(Of String)

        For i = 0 To itemName.Count - 1
            ' Name, description and SKU match on a substring, but the barcode must match exactly.
            ' For example, "123" matches SKU "A123" but not barcode "1234".
            If itemName(i).ToLower.Contains(searchStr) OrElse itemDesc(i).ToLower.Contains(searchStr) OrElse itemBarcode(i).ToLower = searchStr OrElse itemSKU(i).ToLower.Contains(searchStr) Then
                result.Add(itemName(i))
            ElseIf My.MySettings.Default.ItemTable_EnableBatchExpiry AndAlso Not IsNothing(itemBatchHashMap) AndAlso itemBatchHashMap.ContainsKey(itemName(i)) Then
                Dim listOfBatch As ArrayList = itemBatchHashMap(itemName(i))
                For Each newObj As String In listOfBatch

                    ' When batches act as barcodes, a batch must match exactly; otherwise a
                    ' substring is enough. Exit For stops one item from being added once per
                    ' matching batch.
                    If My.MySettings.Default.UseBatchColumnAsBarcode Then
                        If newObj.ToLower = searchStr Then
                            result.Add(itemName(i))
                            Exit For
                        End If
                    Else
                        If newObj.ToLower.Contains(searchStr) Then
                            result.Add(itemName(i))
                            Exit For
                        End If
                    End If
                Next
            End If
        Next

        ' The first suggestion is shown in the detail panel right away. An empty result clears the
        ' panel, and isListBoxHasItems records whether any suggestion exists.
        If result.Count > 0 Then
            displayItemDetailsInPanel(result(0))
            isListBoxHasItems = True
        Else
            displayItemDetailsInPanel("")
            isListBoxHasItems = False
        End If

        e.AutoCompleteList = result
        e.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' This decides whether the selected item still matches the typed text, checking fields in the
    ''' same order as the autocomplete filter. selectedItemName must be in itemName, because its
    ''' IndexOf is used to index the parallel lists.
    ''' </summary>
    Private Sub itemExistsOrNot(searchItemName As String, selectedItemName As String, ByRef response As Boolean) Handles cmbInventoryItem1.itemExists
        response = False
        ' tempBatchSearch is cleared on every call and set only on an exact batch-as-barcode
        ' match, so afterwards it holds the batch text that matched or "".
        tempBatchSearch = ""
        If selectedItemName.ToLower.Contains(searchItemName.ToLower) Then
            response = True
        ElseIf itemDesc(itemName.IndexOf(selectedItemName)).ToLower.Contains(searchItemName.ToLower) Then
            response = True
        ElseIf itemBarcode(itemName.IndexOf(selectedItemName)).ToLower = searchItemName.ToLower Then
            response = True
        ElseIf itemSKU(itemName.IndexOf(selectedItemName)).ToLower.Contains(searchItemName.ToLower) Then
            response = True
        ElseIf My.MySettings.Default.ItemTable_EnableBatchExpiry AndAlso Not IsNothing(itemBatchHashMap) AndAlso itemBatchHashMap.ContainsKey(selectedItemName) Then
            Dim listOfBatch As ArrayList = itemBatchHashMap(selectedItemName)
            For Each newObj As String In listOfBatch
                If My.MySettings.Default.UseBatchColumnAsBarcode Then
                    If newObj.ToLower = searchItemName.ToLower Then
                        response = True
                        tempBatchSearch = searchItemName
                        Exit For
                    End If
                Else
                    If newObj.ToLower.Contains(searchItemName.ToLower) Then
                        response = True
                        Exit For
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Services are matched on name or description only. selectedItemName must be in serviceName
    ''' for the description lookup to find the right index.
    ''' </summary>
    Private Sub serviceExistsOrNot(searchItemName As String, selectedItemName As String, ByRef response As Boolean) Handles cmbServices1.itemExists
        response = False
        If selectedItemName.ToLower.Contains(searchItemName.ToLower) Then
            response = True
        ElseIf serviceDesc(serviceName.IndexOf(selectedItemName)).ToLower.Contains(searchItemName.ToLower) Then
            response = True
        End If
    End Sub
    Private Sub txtRefNo_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtRefNo.GotFocus
        ' This text box uses the shared focus helper instead of setting BackColor directly.
        txtGotFocus(Me.txtRefNo)
    End Sub
#End Region
End Class
