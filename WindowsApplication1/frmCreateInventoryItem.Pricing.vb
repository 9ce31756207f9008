' Handles keyboard navigation, tax-inclusive price conversion and opening-stock entry for the
' inventory item form. Enter moves focus forward and Shift+Enter moves it back. In the price
' boxes, Enter also recalculates the paired exclusive or inclusive price from the tax rate of the
' selected tax account, and changing that account recalculates all six inclusive prices. Entering
' an opening quantity opens either a warehouse allocation dialog or a batch detail dialog,
' depending on settings. The four extra rates are copied between their text boxes and the shared
' ratesList structure in either direction.
Imports System.Data.SQLite
Imports Newtonsoft.Json
Partial Public Class frmCreateInventoryItem
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds a per-unit cost, a unit count and a name together as one value.
    ''' </summary>
    Public Structure itemPurchaseTag
        Public costPerItem As Decimal
        Public units As Integer
        Public w_name As String
    End Structure

    ''' <summary>
    ''' Makes Enter act like Tab in the multi-line description box, so newlines are entered with
    ''' Control+Enter instead.
    ''' </summary>
    Private Sub txtMultiLine_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtItemDescription.KeyDown
        ' Shift+Enter moves focus to the previous control, and the key press is suppressed so no
        ' newline is typed.
        If (e.Modifiers = Keys.Shift) AndAlso e.KeyCode = Keys.Enter Then
            SelectNextControl(CType(sender, Control), False, True, True, True)
            e.SuppressKeyPress = True
            e.Handled = True
        ElseIf e.KeyCode = Keys.Enter AndAlso e.Modifiers = Keys.Control Then
            Dim t As TextBox
            t = CType(sender, TextBox)
            t.SelectedText = ""
            e.Handled = True
        ElseIf e.KeyCode = Keys.Enter Then
            SelectNextControl(CType(sender, Control), True, True, True, True)
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Shared Enter handler for the twelve price boxes: six exclusive-tax values, each paired with
    ''' an inclusive-tax value.
    ''' </summary>
    Private Sub txtPurchaseSalePrice_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles txtDefaultPurchasePrice.KeyDown, txtDefaultSalePrice.KeyDown, txtDefaultPurchasePriceIncTax.KeyDown, _
    txtDefaultSalePriceIncTax.KeyDown, txtRate1.KeyDown, txtRate2.KeyDown, txtRate3.KeyDown, txtRate4.KeyDown, _
    txtRate1IncTax.KeyDown, txtRate2IncTax.KeyDown, txtRate3IncTax.KeyDown, txtRate4IncTax.KeyDown
        ' Moving backward with Shift+Enter does not recalculate anything.
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            SelectNextControl(CType(sender, Control), False, True, True, True)
        ElseIf e.KeyCode = Keys.Enter Then
            ' Focus moves on before the partner field is filled, so the new value is computed from
            ' the box just left.
            SelectNextControl(CType(sender, Control), True, True, True, True)
            findExIncPurchaseSalePrice(CType(sender, TextBox))
        End If
    End Sub
    ''' <summary>
    ''' Writes the partner value of the given price box. An exclusive box fills its inclusive
    ''' partner, and an inclusive box fills its exclusive partner. The box is matched by control
    ''' name.
    ''' </summary>
    Private Sub findExIncPurchaseSalePrice(ByVal txt As TextBox)
        Dim str As String = cmbDefaultTaxAccount.Text
        Dim percent As Decimal = 0
        Dim manipulate As Boolean = False

        ' With no tax account chosen, the value is copied to the partner unchanged.
        If str = "" Then
            manipulate = True
        Else
            Dim foundTaxAmount As Decimal = 0
            ' Opens a database connection on every call; the Finally block closes it whether the
            ' lookup succeeds or fails.
            Dim ad As New AppDataHelper
            Try
                ad.openDatabase("")
                ' The combo text is first reduced to a scheme name, and that name is then used to
                ' look up the percentage.
                str = ad.getTaxSchemeNameOnly(str)
                foundTaxAmount = ad.getTaxPercentage(str)

                ' A zero percentage is handled as no tax, so the raw text is copied instead of
                ' being calculated.
                If (foundTaxAmount = 0) Then
                    manipulate = True
                Else
                    Dim tempNetAmount As Decimal = 0
                    If txt.Name = txtDefaultPurchasePrice.Name Then
                        ' If the text cannot be parsed, TryParse leaves tempNetAmount at 0, and
                        ' the partner shows 0 in decimalFormat.
                        Decimal.TryParse(txtDefaultPurchasePrice.Text, tempNetAmount)
                        ' Adds tax to the exclusive price. Example: 100 at 18% gives 100 +
                        ' 100*18/100 = 118.
                        txtDefaultPurchasePriceIncTax.Text = Format(tempNetAmount + (tempNetAmount * foundTaxAmount / 100), decimalFormat)
                    ElseIf txt.Name = txtDefaultSalePrice.Name Then
                        Decimal.TryParse(txtDefaultSalePrice.Text, tempNetAmount)
                        txtDefaultSalePriceIncTax.Text = Format(tempNetAmount + (tempNetAmount * foundTaxAmount / 100), decimalFormat)
                    ElseIf txt.Name = txtRate1.Name Then
                        Decimal.TryParse(txtRate1.Text, tempNetAmount)
                        txtRate1IncTax.Text = Format(tempNetAmount + (tempNetAmount * foundTaxAmount / 100), decimalFormat)
                    ElseIf txt.Name = txtRate2.Name Then
                        Decimal.TryParse(txtRate2.Text, tempNetAmount)
                        txtRate2IncTax.Text = Format(tempNetAmount + (tempNetAmount * foundTaxAmount / 100), decimalFormat)
                    ElseIf txt.Name = txtRate3.Name Then
                        Decimal.TryParse(txtRate3.Text, tempNetAmount)
                        txtRate3IncTax.Text = Format(tempNetAmount + (tempNetAmount * foundTaxAmount / 100), decimalFormat)
                    ElseIf txt.Name = txtRate4.Name Then
                        Decimal.TryParse(txtRate4.Text, tempNetAmount)
                        txtRate4IncTax.Text = Format(tempNetAmount + (tempNetAmount * foundTaxAmount / 100), decimalFormat)
                    ElseIf txt.Name = txtDefaultPurchasePriceIncTax.Name Then
                        Decimal.TryParse(txtDefaultPurchasePriceIncTax.Text, tempNetAmount)
                        ' Removes tax by dividing by (100 + rate)/100. Example: 118 at 18% gives
                        ' 118 / 1.18 = 100.
                        txtDefaultPurchasePrice.Text = Format(tempNetAmount / ((100 + foundTaxAmount) / 100), decimalFormat)
                    ElseIf txt.Name = txtDefaultSalePriceIncTax.Name Then
                        Decimal.TryParse(txtDefaultSalePriceIncTax.Text, tempNetAmount)
                        txtDefaultSalePrice.Text = Format(tempNetAmount / ((100 + foundTaxAmount) / 100), decimalFormat)
                    ElseIf txt.Name = txtRate1IncTax.Name Then
                        Decimal.TryParse(txtRate1IncTax.Text, tempNetAmount)
                        txtRate1.Text = Format(tempNetAmount / ((100 + foundTaxAmount) / 100), decimalFormat)
                    ElseIf txt.Name = txtRate2IncTax.Name Then
                        Decimal.TryParse(txtRate2IncTax.Text, tempNetAmount)
                        txtRate2.Text = Format(tempNetAmount / ((100 + foundTaxAmount) / 100), decimalFormat)
                    ElseIf txt.Name = txtRate3IncTax.Name Then
                        Decimal.TryParse(txtRate3IncTax.Text, tempNetAmount)
                        txtRate3.Text = Format(tempNetAmount / ((100 + foundTaxAmount) / 100), decimalFormat)
                    ElseIf txt.Name = txtRate4IncTax.Name Then
                        Decimal.TryParse(txtRate4IncTax.Text, tempNetAmount)
                        txtRate4.Text = Format(tempNetAmount / ((100 + foundTaxAmount) / 100), decimalFormat)
                    End If
                End If
            Catch ex As Exception
                Dim lg As New LogFile
                lg.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & _
                vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
            Finally
                ad.closeDatabase()
            End Try
        End If

        ' Copies the raw text as-is, so a non-numeric entry is carried over to the partner box
        ' unchanged.
        If manipulate Then
            If txt.Name = txtDefaultPurchasePrice.Name Then
                txtDefaultPurchasePriceIncTax.Text = txtDefaultPurchasePrice.Text
            ElseIf txt.Name = txtDefaultSalePrice.Name Then
                txtDefaultSalePriceIncTax.Text = txtDefaultSalePrice.Text
            ElseIf txt.Name = txtRate1.Name Then
                txtRate1IncTax.Text = txtRate1.Text
            ElseIf txt.Name = txtRate2.Name Then
                txtRate2IncTax.Text = txtRate2.Text
            ElseIf txt.Name = txtRate3.Name Then
                txtRate3IncTax.Text = txtRate3.Text
            ElseIf txt.Name = txtRate4.Name Then
                txtRate4IncTax.Text = txtRate4.Text
            ElseIf txt.Name = txtDefaultPurchasePriceIncTax.Name Then
                txtDefaultPurchasePrice.Text = txtDefaultPurchasePriceIncTax.Text
            ElseIf txt.Name = txtDefaultSalePriceIncTax.Name Then
                txtDefaultSalePrice.Text = txtDefaultSalePriceIncTax.Text
            ElseIf txt.Name = txtRate1IncTax.Name Then
                txtRate1.Text = txtRate1IncTax.Text
            ElseIf txt.Name = txtRate2IncTax.Name Then
                txtRate2.Text = txtRate2IncTax.Text
            ElseIf txt.Name = txtRate3IncTax.Name Then
                txtRate3.Text = txtRate3IncTax.Text
            ElseIf txt.Name = txtRate4IncTax.Name Then
                txtRate4.Text = txtRate4IncTax.Text
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter in the opening quantity box collects how that quantity is split before moving on to
    ''' the as-on date.
    ''' </summary>
    Private Sub txtQuantity_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtQuantity.KeyDown
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            SelectNextControl(CType(sender, Control), False, True, True, True)
        ElseIf e.KeyCode = Keys.Enter Then
            ' cmd stays True unless the user cancels a dialog. If it is cancelled, focus stays on
            ' the quantity box.
            Dim cmd As Boolean = True
            Dim tempQty As Decimal = 0
            Decimal.TryParse(txtQuantity.Text, tempQty)
            ' Warehouse allocation takes precedence. Batch or expiry details are asked for only
            ' when warehouses are disabled.
            If enableWarehouse Then
                ' A zero or unparseable quantity clears any earlier allocation arrays instead of
                ' opening the dialog.
                If tempQty = 0 Then
                    arrWarehouseName = Nothing
                    arrWarehouseQty = Nothing
                Else
                    ' The dialog is given the item name, quantity and unit before it is shown. It
                    ' is used through its default form instance.
                    frmWarehouseItemAllocation.userFormForWarehouseItemAllocation = True
                    frmWarehouseItemAllocation.itemName = Trim(txtItemName.Text)
                    frmWarehouseItemAllocation.quantity = tempQty
                    frmWarehouseItemAllocation.unitOfMeasure = cmbUOM.Text

                    If frmWarehouseItemAllocation.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
                        cmd = False
                    End If
                End If
            ElseIf My.Settings.ItemTable_EnableBatchExpiry Then
                ' A zero quantity discards all previously entered batch, brand, date, quantity and
                ' measurement arrays.
                If tempQty = 0 Then
                    arrBatch = Nothing
                    arrBrand = Nothing
                    arrMfgDate = Nothing
                    arrExpDate = Nothing
                    arrBatchQty = Nothing
                    arrWeight = Nothing
                    arrHeight = Nothing
                    arrCount = Nothing
                Else
                    frmBatchDetail.itemName = Trim(txtItemName.Text)
                    frmBatchDetail.openingQty = tempQty
                    ' The dialog is marked as opening stock, and the quantity is passed as the
                    ' opening quantity.
                    frmBatchDetail.isOpeningStock = True
                    If frmBatchDetail.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
                        cmd = False
                    End If
                End If
            End If
            If cmd Then
                calBeginningInventoryAsOn.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Recalculates only from the six exclusive-tax boxes, so exclusive prices are kept and
    ''' inclusive prices follow the new rate. Each call opens and closes the database separately.
    ''' </summary>
    Private Sub cmbDefaultTaxAccount_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDefaultTaxAccount.SelectedIndexChanged
        findExIncPurchaseSalePrice(txtDefaultPurchasePrice)
        findExIncPurchaseSalePrice(txtDefaultSalePrice)
        findExIncPurchaseSalePrice(txtRate1)
        findExIncPurchaseSalePrice(txtRate2)
        findExIncPurchaseSalePrice(txtRate3)
        findExIncPurchaseSalePrice(txtRate4)
    End Sub

    ''' <summary>
    ''' Opens a fixed web page through AppReports.displayInIE.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim r As New AppReports
        r.displayInIE("https://www.youtube.com/watch?v=l2egUW6bfAI")
    End Sub

    ''' <summary>
    ''' Enter advances only when the typed text, after trimming, exactly matches an item in the
    ''' list. Otherwise focus stays put.
    ''' </summary>
    Private Sub cmbDefaultTaxAccount_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbDefaultTaxAccount.KeyDown
        If (e.Modifiers = Keys.Shift) AndAlso e.KeyCode = Keys.Enter Then
            SelectNextControl(CType(sender, Control), False, True, True, True)
        ElseIf e.KeyCode = Keys.Enter Then
            If cmbDefaultTaxAccount.Items.Contains(Trim(cmbDefaultTaxAccount.Text)) Then
                SelectNextControl(CType(sender, Control), True, True, True, True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Searches HSN codes, pre-filling the search with the trimmed item name when there is one.
    ''' </summary>
    Private Sub cmdSearchHSN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearchHSN.Click
        Dim frm As New frmSearchHSNCode
        If txtItemName.Text <> "" Then
            frm.itemNameToSearch = Trim(txtItemName.Text)
        End If
        ' The item code is overwritten only when the dialog returns OK. Cancelling leaves it
        ' unchanged.
        If frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            txtItemCode.Text = frm.hsnCode
        End If
        ' The dialog was created with New, so it is disposed here after its result has been read.
        frm.Dispose()
        frm = Nothing
    End Sub


    ''' <summary>
    ''' Passes a plain Enter with no modifiers, so the quantity handler takes its forward branch and
    ''' reopens the allocation or batch dialog for the current quantity.
    ''' </summary>
    Private Sub cmdWarehouseQty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWarehouseQty.Click
        txtQuantity_KeyDown(sender, New KeyEventArgs(Keys.Enter))
    End Sub

    ''' <summary>
    ''' As with the tax account, Enter moves on only when the trimmed text is an existing unit of
    ''' measure.
    ''' </summary>
    Private Sub cmbUOM_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbUOM.KeyDown
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            SelectNextControl(CType(sender, Control), False, True, True, True)
        ElseIf e.KeyCode = Keys.Enter Then
            If cmbUOM.Items.Contains(Trim(cmbUOM.Text)) Then
                SelectNextControl(CType(sender, Control), True, True, True, True)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills the four rate boxes from ratesList, but only when multi-rate is enabled in settings;
    ''' otherwise the boxes are left untouched.
    ''' </summary>
    Private Sub LoadMultipleRates()
        If My.Settings.TransactionSettings_enableMultiRate Then
            txtRate1.Text = ratesList.rate1
            txtRate2.Text = ratesList.rate2
            txtRate3.Text = ratesList.rate3
            txtRate4.Text = ratesList.rate4
        End If

    End Sub
    ''' <summary>
    ''' Reads the four rate boxes back into ratesList. Any box that fails to parse stores 0 for that
    ''' rate.
    ''' </summary>
    Private Sub loadRatesListStructure()
        Decimal.TryParse(txtRate1.Text, ratesList.rate1)
        Decimal.TryParse(txtRate2.Text, ratesList.rate2)
        Decimal.TryParse(txtRate3.Text, ratesList.rate3)
        Decimal.TryParse(txtRate4.Text, ratesList.rate4)
    End Sub

End Class
