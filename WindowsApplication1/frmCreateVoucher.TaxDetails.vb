' Handles keyboard navigation, focus highlighting and tax-related inputs on the voucher creation
' form: the TDS panel, Nepali date entry, place of supply, nature-of-transaction restrictions and
' the item detail panel. Item details come from a DataTable that fillInvAvailableQtyDetail loads
' from SQLite and displayItemDetailsInPanel later filters by item name, so the panel stays hidden
' until that table holds an item column. Most key handlers share one pattern: Enter moves to the
' next field and Shift+Enter to the previous one. TDS edits, round-off and check toggles end by
' calling computeTotalAmount so the totals stay in step.
Imports System.Data.SQLite
Imports System.IO
Partial Public Class frmCreateVoucher
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' CheckedChanged also fires when this option is cleared, so the tax account list is reloaded
    ''' both on entering and on leaving the interstate state.
    ''' </summary>
    Private Sub optGSTTaxTypeInterstate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optGSTTaxTypeInterstate.CheckedChanged
        Call loadTaxAccountList()
    End Sub
    ''' <summary>
    ''' For Purchase the party is taken from the credit combo, otherwise from the debit combo. The
    ''' trimmed text is passed only when it exactly matches an entry in the matching name list;
    ''' otherwise an empty party name is passed. Both fields are set before ShowDialog so they are
    ''' in place when the modal dialog opens.
    ''' </summary>
    Private Sub displayItemHistory(ByVal itemName As String)
        If (voucherTypeForCreateVoucher = "Purchase") Then
            If creditNameList.Contains(Trim(cmbSearchToCredit1.Text)) Then
                frmItemHistory.partyName = Trim(cmbSearchToCredit1.Text)
            Else
                frmItemHistory.partyName = ""
            End If
        Else
            If debitNameList.Contains(Trim(cmbSearchByDebit1.Text)) Then
                frmItemHistory.partyName = Trim(cmbSearchByDebit1.Text)
            Else
                frmItemHistory.partyName = ""
            End If
        End If
        frmItemHistory.itemName = itemName
        frmItemHistory.ShowDialog(Me)
    End Sub
    Private Sub lblItemHistory_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblItemHistory.LinkClicked
        ' The history opens only when itemName contains the trimmed item text.
        If itemName.Contains(Trim(cmbInventoryItem1.Text)) Then
            displayItemHistory(Trim(cmbInventoryItem1.Text))
        End If
    End Sub
    ''' <summary>
    ''' Focus highlighting throughout the form is delegated to shared helpers (controlGotFocus,
    ''' txtGotFocus, optGotFocus, chkGotFocus and their LostFocus counterparts).
    ''' </summary>
    Private Sub cmbSalesperson_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSalesperson.GotFocus
        controlGotFocus(cmbSalesperson)
    End Sub
    Private Sub cmbSalesperson_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSalesperson.LostFocus
        controlLostFocus(cmbSalesperson)
    End Sub
    Private Sub cmbSalesperson_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbSalesperson.KeyDown
        ' The Shift test comes first, so Enter with Shift goes back; Enter with no modifier or any
        ' other modifier goes forward. Together with the due-date handler this gives the order due
        ' date, reference number, salesperson, first debit party.
        If e.Modifiers = Keys.Shift And e.KeyCode = Keys.Enter Then
            txtRefNo.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            cmbSearchByDebit1.Focus()
        End If
    End Sub
    Private Sub optGSTTaxTypeLocal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optGSTTaxTypeLocal.CheckedChanged
    End Sub

    Private Sub optGSTTaxTypeLocal_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles optGSTTaxTypeLocal.GotFocus
        optGotFocus(optGSTTaxTypeLocal, False)
    End Sub

    Private Sub optGSTTaxTypeLocal_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles optGSTTaxTypeLocal.LostFocus
        optLostFocus(optGSTTaxTypeLocal, False)
    End Sub

    Private Sub optGSTTaxTypeInterstate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles optGSTTaxTypeInterstate.GotFocus
        optGotFocus(optGSTTaxTypeInterstate, False)
    End Sub

    Private Sub optGSTTaxTypeInterstate_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles optGSTTaxTypeInterstate.LostFocus
        optLostFocus(optGSTTaxTypeInterstate, False)
    End Sub

    Private Sub txtNepaliDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNepaliDate.GotFocus
        txtGotFocus(txtNepaliDate)
    End Sub

    Private Sub txtNepaliDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNepaliDate.KeyDown
        ' Shift+Enter returns to the calendar without converting the text.
        If e.Modifiers = Keys.Shift And e.KeyCode = Keys.Enter Then
            calVoucherDate.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            Dim dateIsInvalid As Boolean = False
            Dim converter As New AppNepaliDateConvertor
            ' The calendar is set from the converted text. When dateIsInvalid comes back True, focus
            ' stays here so the date can be re-entered.
            calVoucherDate.Value = converter.ToAD(txtNepaliDate.Text, dateIsInvalid)
            If dateIsInvalid Then
                txtNepaliDate.Focus()
            Else
                ' After a valid date the due-date picker is the next stop only while it is shown;
                ' otherwise focus goes straight to the first debit party.
                If calVoucherDueDate.Visible Then
                    calVoucherDueDate.Focus()
                Else
                    cmbSearchByDebit1.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub txtNepaliDueDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNepaliDueDate.GotFocus
        txtGotFocus(txtNepaliDueDate)
    End Sub

    Private Sub txtNepaliDueDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNepaliDueDate.KeyDown
        If e.Modifiers = Keys.Shift And e.KeyCode = Keys.Enter Then
            calVoucherDueDate.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            Dim dateIsInvalid As Boolean = False
            Dim converter As New AppNepaliDateConvertor
            ' When dateIsInvalid comes back True, focus stays here so the due date can be
            ' re-entered.
            calVoucherDueDate.Value = converter.ToAD(txtNepaliDueDate.Text, dateIsInvalid)
            If dateIsInvalid = True Then
                txtNepaliDueDate.Focus()
            Else
                ' A valid due date leads on to the reference number.
                txtRefNo.Focus()
            End If
        End If
    End Sub

    Private Sub txtNepaliDueDate_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNepaliDueDate.LostFocus
        txtLostFocus(txtNepaliDueDate)
    End Sub

    Private Sub txtNepaliDate_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNepaliDate.LostFocus
        txtLostFocus(txtNepaliDate)
    End Sub

    Private Sub chkTDS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTDS.CheckedChanged
        ' Only Receipt vouchers of sub type 2 and Payment vouchers of sub type 5 require at least
        ' one TDS account before the box may stay checked.
        If (cmbVoucherType.Text = "Receipt" AndAlso voucherSubTypeForCreateVoucher = 2) OrElse (cmbVoucherType.Text = "Payment" AndAlso voucherSubTypeForCreateVoucher = 5) Then
            If chkTDS.Checked Then
                If cmbTDSAccounts.Items.Count = 0 Then
                    'atleast 1 TDS account should be created inside any group having name with TDS inside account name
                    MsgBox(convertToSecondryLanguage("1052") & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1052", CreateVoucher_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                    ' Clearing the box raises CheckedChanged again, so a nested run of this
                    ' handler resets the amount, hides the panel, focuses the narration and
                    ' recomputes before this outer run continues with Checked now False and does
                    ' the same steps once more.
                    chkTDS.Checked = False
                End If
            End If
        End If
        If chkTDS.Checked = False Then
            ' Setting the text raises txtTDSAmount.TextChanged when it was not already 0, which
            ' recomputes the total before the explicit recompute below.
            txtTDSAmount.Text = 0
        End If
        panelTDS.Visible = chkTDS.Checked
        If chkTDS.Checked Then
            If (cmbVoucherType.Text = "Receipt" AndAlso voucherSubTypeForCreateVoucher = 2) OrElse (cmbVoucherType.Text = "Payment" AndAlso voucherSubTypeForCreateVoucher = 5) Then
                cmbTDSAccounts.Focus()
            End If
        Else
            txtNarration.Focus()
        End If
        ' The amount label is updated from all four option boxes before the total is recomputed.
        changeLabelAmountText(chkDiscount.Checked, chkTax.Checked, chkOtherCharge.Checked, chkTDS.Checked)
        computeTotalAmount(sender, e)
    End Sub

    Private Sub txtTDSAmount_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTDSAmount.GotFocus
        txtGotFocus(txtTDSAmount)
    End Sub
    Private Sub txtTDSAmount_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTDSAmount.LostFocus
        txtLostFocus(txtTDSAmount)
    End Sub
    Private Sub txtTDSAmount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTDSAmount.TextChanged
        ' Refilling an emptied box with 0 raises TextChanged again, so the nested call recomputes
        ' and this call then recomputes once more.
        If txtTDSAmount.Text = "" Then txtTDSAmount.Text = 0
        computeTotalAmount(sender, e)
    End Sub
    Private Sub cmbTDSAccounts_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbTDSAccounts.KeyDown
        If e.Modifiers = Keys.Shift And e.KeyCode = Keys.Enter Then
            chkTDS.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            txtTDSPercentage.Focus()
        End If
    End Sub
    Private Sub chkTDS_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTDS.GotFocus
        chkGotFocus(chkTDS, False)
    End Sub
    Private Sub chkTDS_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkTDS.KeyDown
        If e.Modifiers = Keys.Shift And e.KeyCode = Keys.Enter Then
            chkDiscount.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter goes to the TDS account list only when an existing voucher is being edited and
            ' TDS is checked; in every other case it goes to the narration.
            If edit_voucher_no_string <> "" Then
                If chkTDS.Checked Then
                    cmbTDSAccounts.Focus()
                Else
                    txtNarration.Focus()
                End If
            Else
                txtNarration.Focus()
            End If
        End If
    End Sub
    Private Sub txtTDSAmount_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTDSAmount.KeyDown
        If e.Modifiers = Keys.Shift And e.KeyCode = Keys.Enter Then
            txtTDSPercentage.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter leaves the amount box only when its text is numeric; otherwise focus stays
            ' here.
            If Not IsNumeric(txtTDSAmount.Text) Then
            Else
                txtNarration.Focus()
            End If
        ElseIf e.KeyCode = Keys.Tab Then
            ' Tab sends focus back to the percentage box.
            txtTDSPercentage.Focus()
        End If
    End Sub
    Private Sub chkTDS_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTDS.LostFocus
        chkLostFocus(chkTDS, False)
    End Sub
    Private Sub cmbTDSAccounts_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTDSAccounts.SelectedIndexChanged
    End Sub
    Private Sub cmbPlaceOfSupply_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPlaceOfSupply.GotFocus
        controlGotFocus(cmbPlaceOfSupply)
    End Sub

    Private Sub cmbPlaceOfSupply_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPlaceOfSupply.LostFocus
        controlLostFocus(cmbPlaceOfSupply)
    End Sub

    Private Sub cmbPlaceOfSupply_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPlaceOfSupply.SelectedIndexChanged
        ' Place of supply drives the choice between local and interstate GST.
        selectLocalInterstateAutomatically(cmbPlaceOfSupply.Text, False)
    End Sub

    Private Sub cmbPlaceOfSupply_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbPlaceOfSupply.KeyDown
        If e.Modifiers = Keys.Shift And e.KeyCode = Keys.Enter Then
            cmbSearchToCredit1.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            txtAmount.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter goes to the first inventory item only when the inventory panel is visible and
            ' enabled, the company keeps inventory and the item combo is enabled; otherwise to the
            ' service combo when it is enabled and visible; otherwise to the amount.
            ' Nature-of-transaction code 3 disables the panel and code 4 disables the item combo,
            ' which changes this route.
            If panelInventory.Visible = True And panelInventory.Enabled Then
                If isCompanyWithInventory AndAlso cmbInventoryItem1.Enabled = True Then
                    cmbInventoryItem1.Focus()
                ElseIf cmbServices1.Enabled = True And cmbServices1.Visible = True Then
                    cmbServices1.Focus()
                Else
                    txtAmount.Focus()
                End If
            Else
                txtAmount.Focus()
            End If
        End If
    End Sub

    Private Sub frmCreateVoucher_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' The menu item's click handler is called directly, with no sender or arguments, so a user
        ' setting can start the form on item selection.
        If My.MySettings.Default.TransactionSettings_StartWithFocusOnItems Then
            SelectInventoryItemToolStripMenuItem_Click(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Each selection first re-enables every control that any branch below may disable, so moving
    ''' from a restrictive nature to another one leaves nothing stuck disabled; a code that no
    ''' branch matches leaves all of them enabled.
    ''' </summary>
    Private Sub cmbNatureOfTransaction_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNatureOfTransaction.SelectedIndexChanged
        'first of all enable all the hidden controls
        chkTax.Enabled = True
        cmbInventoryItem1.Enabled = True
        cmbServices1.Enabled = True
        panelInventory.Enabled = True
        optSeparateDiscount.Enabled = True
        Label10.Enabled = True
        cmdViewPhotoOfItem.Enabled = True
        lblSelectInventoryItem.Enabled = True
        lblUnitsLeft.Enabled = True
        optGSTTaxTypeLocal.Enabled = True
        Dim naturefTransactionInt As Integer = AppNatureOfTransaction.returnNatureOfTransactionInteger(cmbNatureOfTransaction.Text)
        If naturefTransactionInt = 4 Then
            'this means nature of transaction is Exports-Inner-Intra
            optCommonDiscount.Checked = True
            optSeparateDiscount.Enabled = False
            chkTax.Enabled = False
            cmbInventoryItem1.Enabled = False
            Label10.Enabled = False
            cmdViewPhotoOfItem.Enabled = False
            lblSelectInventoryItem.Enabled = False
            lblUnitsLeft.Enabled = False
        ElseIf naturefTransactionInt = 5 Then
            'This means Nature Of Transaction is GTA
            optCommonDiscount.Checked = True
            optSeparateDiscount.Enabled = False
            chkTax.Enabled = False
        ElseIf naturefTransactionInt = 1 OrElse naturefTransactionInt = 8 OrElse naturefTransactionInt = 6 Then
            optCommonDiscount.Checked = True
            optSeparateDiscount.Enabled = False
            chkTax.Enabled = False
            ' Checking interstate here raises its CheckedChanged when it changes, which reloads
            ' the tax account list.
            optGSTTaxTypeInterstate.Checked = True
            optGSTTaxTypeLocal.Enabled = False
        ElseIf naturefTransactionInt = 2 OrElse naturefTransactionInt = 9 OrElse naturefTransactionInt = 7 Then
            optGSTTaxTypeInterstate.Checked = True
            optGSTTaxTypeLocal.Enabled = False
        ElseIf naturefTransactionInt = 3 Then
            'means Nature of Transaction is SEZ
            optCommonDiscount.Checked = True
            optSeparateDiscount.Enabled = False
            chkTax.Enabled = False
            panelInventory.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Raised by the item combo as its list selection moves; details are shown only while its list
    ''' has items.
    ''' </summary>
    Private Sub listIndexChange(ByVal listSelectedItemName As String) Handles cmbInventoryItem1.listIndexChange
        If isListBoxHasItems Then
            displayItemDetailsInPanel(listSelectedItemName)
        End If
    End Sub
    ''' <summary>
    ''' The panel is cleared and hidden when the name is empty, when the table is missing or has no
    ''' item column, or when no row matches.
    ''' </summary>
    Private Sub displayItemDetailsInPanel(ByVal itemNameForDetail As String)

        If itemNameForDetail <> "" Then
            Dim table As DataRow() = Nothing
            If dt_invAvailableQtyDetail IsNot Nothing AndAlso dt_invAvailableQtyDetail.Columns.Contains("item") Then
                ' Single quotes are doubled for the Select filter, so O'Neil becomes
                ' item='O''Neil'; the table is case sensitive, so the name must match in exact
                ' case.
                table = dt_invAvailableQtyDetail.Select("item='" & itemNameForDetail.Replace("'", "''") & "'")
            End If
            If voucherTypeForCreateVoucher = "Sales" OrElse voucherTypeForCreateVoucher = "Sales Return" Then
                If useMultiplePricing Then
                    ' The multiple-pricing rate list is filled before the row check, so it is
                    ' filled even when no detail row is found.
                    fillItemWithMultiplePricingRateList(Trim(itemNameForDetail))
                End If
            End If
            If Not IsNothing(table) Then
                If table.Length > 0 Then
                    Dim defaultPurchaseRate As Decimal = 0
                    Dim defaultSaleRate As Decimal = 0
                    Dim multipleRate As Decimal = 0
                    Dim taxPercent As Decimal = 0
                    Dim os_type As String = ""
                    ' TryParse leaves 0 when a value does not parse; the query already replaces
                    ' nulls with 0.
                    Decimal.TryParse(table(0)("defaultpurchaseprice"), defaultPurchaseRate)
                    Decimal.TryParse(table(0)("defaultsellingprice"), defaultSaleRate)
                    Decimal.TryParse(table(0)("percentage"), taxPercent)
                    ' A multiple-pricing rate replaces the default sale price only when a rate
                    ' type other than Default or empty is chosen and that rate is above 0.
                    If Me.useMultiplePricing AndAlso rateTypeForMultiplePricing <> "Default" AndAlso rateTypeForMultiplePricing <> "" Then
                        multipleRate = itemRateForMultiplePricing(Trim(itemNameForDetail))
                        If multipleRate > 0 Then
                            defaultSaleRate = multipleRate
                        End If

                    End If
                    infoItemName.Text = table(0)("item")
                    infoPurPrice.Text = String.Format(convertToSecondryLanguage("default_purchase_price_(ex-tax)_{0}"), Format(defaultPurchaseRate, decimalFormat))
                    infoSalePrice.Text = String.Format(convertToSecondryLanguage("default_sale_price_(ex-tax)_{0}"), Format(defaultSaleRate, decimalFormat))
                    infoItemDesc.Text = table(0)("item_desc")
                    ' Inc-tax price is the ex-tax price times (1 + percent / 100): 200 at 13
                    ' percent gives 226. Each price label carries the ex-tax line first and the
                    ' inc-tax line below it.
                    infoPurPrice.Text = infoPurPrice.Text & vbCrLf & String.Format(convertToSecondryLanguage("default_purchase_price_(inc-tax)_{0}"), Format(defaultPurchaseRate * (1 + taxPercent / 100), decimalFormat))
                    infoSalePrice.Text = infoSalePrice.Text & vbCrLf & String.Format(convertToSecondryLanguage("default_sale_price_(inc-tax)_{0}"), Format(defaultSaleRate * (1 + taxPercent / 100), decimalFormat))
                    infoItemRemarks.Text = table(0)("remarks")
                    Dim availableQty As Decimal = 0
                    Decimal.TryParse(table(0)("availableQty"), availableQty)

                    ' Converting the quantity to unit text needs an open database; if that fails
                    ' the raw quantity is shown with decimalFormatQty instead, and the database is
                    ' closed in either case.
                    Dim dbHelper As New AppDataHelper
                    Try
                        dbHelper.openDatabase("")
                        infoAvailableQty.Text = convertToSecondryLanguage("units_left") & vbCrLf & dbHelper.convertDecimalUnitsToHyphen(itemNameForDetail, availableQty, True, "", "", False, False)
                    Catch ex As Exception
                        infoAvailableQty.Text = convertToSecondryLanguage("units_left") & vbCrLf & Format(table(0)("availableQty"), decimalFormatQty)
                    Finally
                        dbHelper.closeDatabase()
                    End Try

                    ' The quantity is purchases minus sales up to today, so 10 bought and 12 sold
                    ' gives -2 and is shown in red; zero is black and any positive stock green.
                    If availableQty = 0 Then
                        infoAvailableQty.ForeColor = Color.Black
                    ElseIf availableQty < 0 Then
                        infoAvailableQty.ForeColor = Color.Red
                    Else
                        infoAvailableQty.ForeColor = Color.Green
                    End If

                    Dim docPath As String = ""
                    docPath = table(0)("doc_path")
                    If docPath <> "" Then
                        os_type = table(0)("os_type")
                        ' When os_type is 0 the stored path is joined to compFolderPath; any other
                        ' value uses the path as stored. The query gives -1 when the item has no
                        ' reference document row.
                        If os_type = 0 Then
                            docPath = Path.Combine(compFolderPath, docPath)
                        End If
                        ' The extension is lowered before the test, so .JPG and .PNG files match
                        ' as well.
                        If docPath <> "" AndAlso File.Exists(docPath) AndAlso (Path.GetExtension(docPath).ToLower.Contains("jpg") OrElse Path.GetExtension(docPath).ToLower.Contains("png")) Then
                            ' The image is copied into a new Bitmap before the stream and the
                            ' source image are disposed, so the shown picture does not depend on
                            ' the stream and the file is not held open.
                            Using fs As New FileStream(docPath, FileMode.Open, FileAccess.Read)
                                Using img As Image = Image.FromStream(fs)
                                    imgItemImage.Image = New Bitmap(img)
                                End Using
                            End Using
                        Else
                            imgItemImage.Image = Nothing
                        End If
                    Else
                        imgItemImage.Image = Nothing
                    End If
                    ' The panel shows only when the main menu's display option is checked and the
                    ' user has either admin permission.
                    infoPanel.Visible = (frmNewMainMenu.DisplayItemDetailWhileCreatingVoucherToolStripMenuItem.Checked And (AppUserPermissions.isAdmin Or AppUserPermissions.isAdmin2))
                Else
                    infoItemName.Text = ""
                    infoPurPrice.Text = ""
                    infoSalePrice.Text = ""
                    infoAvailableQty.Text = ""
                    infoPanel.Visible = False
                End If
            Else
                infoItemName.Text = ""
                infoPurPrice.Text = ""
                infoSalePrice.Text = ""
                infoAvailableQty.Text = ""
                infoPanel.Visible = False
            End If
        Else
            infoItemName.Text = ""
            infoPurPrice.Text = ""
            infoSalePrice.Text = ""
            infoAvailableQty.Text = ""
            infoPanel.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Builds the item detail table with a single query: each item with its description, default
    ''' prices, the tax percentage of its scheme, any reference document, and availableQty as all
    ''' purchased units minus all sold units dated up to today (50 bought and 20 sold gives 30).
    ''' Left joins keep items that have no purchases, sales, document or tax. An item with several
    ''' reference_docs rows yields several rows, and the detail panel reads only the first.
    ''' </summary>
    Private Sub fillInvAvailableQtyDetail()
        Dim strSQL As String = ""
        Dim sqlReader As SQLiteDataReader = Nothing
        Dim dbHelper As New AppDataHelper
        Try
            dbHelper.openDatabase("")
            ' The table is replaced before the query runs, so a failure leaves an empty table with
            ' no item column, which displayItemDetailsInPanel treats as no data.
            dt_invAvailableQtyDetail = New DataTable
            ' Today's date in SQLite format fills both {0} places, so purchases and sales share
            ' the same cut-off.
            strSQL = String.Format("select 
                                   	i.item, ifnull(i.item_desc,'')item_desc, ifnull(i.defaultsellingprice,'0')defaultsellingprice, ifnull(i.defaultpurchaseprice,'0')defaultpurchaseprice,ifnull(i.scheme_name,'') scheme_name,ifnull(t.percentage,0)percentage, ifnull(p.purQty,0)-ifnull(s.sellQty,0) availableQty , ifnull(doc_path,'') doc_path, ifnull(ref.os_type,'-1') os_type, IFNULL(i.remarks,'') remarks 
                                   from 
                                   	item_measure i 
                                   left join 
                                   	(select item,SUM(ifnull(units,0)) purQty from purchases where date<='{0}' group by item)p 
                                   on i.item=p.item 
                                   left join 
                                   	(select item,SUM(ifnull(units,0)) sellQty from sales where date<='{0}' group by item)s 
                                   on i.item=s.item
                                   left join
                                   	reference_docs ref
                                   on ref.v_id=i.item
                                   left join
                                   	 tax t
                                   on t.scheme_name=i.scheme_name;", dbHelper.convertDateFromDisplayToSqliteFormat(Date.Now))
            dbHelper.selectFromDatabase(strSQL, sqlReader, Nothing)
            dt_invAvailableQtyDetail.Load(sqlReader)
            ' Makes the Select filters in displayItemDetailsInPanel match item names in exact
            ' case.
            dt_invAvailableQtyDetail.CaseSensitive = True
            ' Kept for resolving item document paths that are relative to the company folder.
            compFolderPath = dbHelper.returnCompanyFolderPath
        Catch ex As Exception
            Dim l As New LogFile
            l.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            dbHelper.closeDatabase()
        End Try
    End Sub

    ''' <summary>
    ''' Moves the current row one place down, or up when isDown is False, by removing and
    ''' reinserting it, then puts the current cell back on the moved row in the same column so the
    ''' selection follows it. With 3 rows and row 1 current, moving down leaves it at row 2. Nothing
    ''' happens with fewer than two rows or at the first or last row. A current cell must exist.
    ''' </summary>
    Private Sub rearrangeItemInGrid(Optional ByVal isDown As Boolean = True)
        Dim selectedRow As Integer = 0
        Dim selectedColumn As Integer = 0
        Dim totalRows As Integer = 0

        totalRows = DataGridView1.Rows.Count
        selectedRow = DataGridView1.CurrentCell.RowIndex
        selectedColumn = DataGridView1.CurrentCell.ColumnIndex
        If totalRows > 1 Then
            If isDown Then
                If selectedRow <> totalRows - 1 Then
                    Dim row As DataGridViewRow = DataGridView1.Rows(selectedRow)
                    DataGridView1.Rows.RemoveAt(selectedRow)
                    DataGridView1.Rows.Insert(selectedRow + 1, row)
                    DataGridView1.CurrentCell = DataGridView1.Rows(selectedRow + 1).Cells(selectedColumn)
                End If
            Else
                If selectedRow <> 0 Then
                    Dim row As DataGridViewRow = DataGridView1.Rows(selectedRow)
                    DataGridView1.Rows.RemoveAt(selectedRow)
                    DataGridView1.Rows.Insert(selectedRow - 1, row)
                    DataGridView1.CurrentCell = DataGridView1.Rows(selectedRow - 1).Cells(selectedColumn)
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Fills the ratePer combo cell of one grid row with the item's unit symbols. An item with no
    ''' entry in itemCompoundUnitHashMap is treated as a simple unit whose main symbol is the row's
    ''' unit cell; a compound unit also offers its secondary symbol.
    ''' </summary>
    Private Sub loadRatePerItems(ByVal itemName As String, ByVal rowIndex As Integer, Optional ByVal selectedVal As String = "", Optional ByVal isSecondryUnitSelected As Boolean = False)
        Dim temp As Object = itemCompoundUnitHashMap(itemName)
        Dim compUnit As compoundUnitStruct
        If temp Is Nothing Then
            Dim compUnitTmp As compoundUnitStruct
            compUnitTmp = New compoundUnitStruct()
            compUnit = compUnitTmp
        Else
            compUnit = CType(temp, compoundUnitStruct)
        End If

        If IsNothing(itemCompoundUnitHashMap(itemName)) Then
            compUnit.mainSymbol = DataGridView1.Rows(rowIndex).Cells("unit").Value.ToString
            compUnit.isSimpleUnit = True
        End If

        ' The list is cleared first so repeated calls for the same row do not pile up duplicate
        ' symbols; the value assigned below is expected to be one of these items.
        CType(DataGridView1.Rows(rowIndex).Cells("ratePer"), DataGridViewComboBoxCell).Items.Clear()
        CType(DataGridView1.Rows(rowIndex).Cells("ratePer"), DataGridViewComboBoxCell).Items.Add(compUnit.mainSymbol)
        If compUnit.isSimpleUnit = False Then
            CType(DataGridView1.Rows(rowIndex).Cells("ratePer"), DataGridViewComboBoxCell).Items.Add(compUnit.secondrySymbol)
        End If

        ' A given selectedVal wins; otherwise isSecondryUnitSelected chooses the secondary symbol
        ' over the main one.
        If selectedVal = "" Then
            If isSecondryUnitSelected Then
                DataGridView1.Rows(rowIndex).Cells("ratePer").Value = compUnit.secondrySymbol
            Else
                DataGridView1.Rows(rowIndex).Cells("ratePer").Value = compUnit.mainSymbol
            End If
        Else
            DataGridView1.Rows(rowIndex).Cells("ratePer").Value = selectedVal
        End If

    End Sub

    ''' <summary>
    ''' Leaving the round-off box recomputes the total.
    ''' </summary>
    Private Sub txtRoundOff_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRoundOff.Leave
        computeTotalAmount(sender, e)
    End Sub

    Private Sub cmdCalculateTDSPercentage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCalculateTDSPercentage.Click
        Dim tdsPercentage As Decimal = 0
        Decimal.TryParse(txtTDSPercentage.Text, tdsPercentage)
        Dim amount As Decimal = 0
        Decimal.TryParse(txtAmount.Text, amount)
        ' TDS amount is amount times percentage over 100, with unparseable inputs counted as 0:
        ' 10000 at 1.5 percent gives 150. Setting the text raises TextChanged, which recomputes
        ' the total.
        txtTDSAmount.Text = Format(((amount * tdsPercentage) / 100), decimalFormat)
        txtTDSAmount.Focus()
    End Sub
    Private Sub txtTDSPercentage_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTDSPercentage.GotFocus
        ' All text is selected so typing replaces the old percentage; the highlight is set here
        ' directly rather than through txtGotFocus.
        Me.txtTDSPercentage.Select(0, txtTDSPercentage.Text.Length)
        Me.txtTDSPercentage.BackColor = Color.Yellow
    End Sub
    Private Sub txtTDSPercentage_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTDSPercentage.KeyDown
        If e.Modifiers = Keys.Shift And e.KeyCode = Keys.Enter Then
            chkTDS.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter calculates the TDS amount and, through the click handler, moves focus to the
            ' amount box.
            cmdCalculateTDSPercentage_Click(Nothing, Nothing)
        ElseIf e.KeyCode = Keys.Tab Then
            txtTDSAmount.Focus()
        End If
    End Sub
    Private Sub txtTDSPercentage_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTDSPercentage.LostFocus
        txtLostFocus(Me.txtTDSPercentage)
    End Sub

End Class
