' Partial form class that handles Enter-key navigation, focus routing and Nepali start-date entry
' on the company form, and seeds a company with defaults based on the chosen business type. The
' three seeding methods each branch on the exact text of cmbBussinessType. The first writes
' item-table labels and switches into My.Settings and picks the cmbMaintains item. The other two
' open a database connection through AppDataHelper, insert units of measure or services, and close
' the connection in every case. They share no state beyond that combo text, so it must hold the
' intended business type whenever any of them runs.
Partial Public Class frmCreateCompany
    Inherits System.Windows.Forms.Form

#Region "Keydown event For Nepali Date Our date Conversion "
    ''' <summary>
    ''' Converts the typed Nepali date into DateTimePicker1 on each key press, then treats Enter as
    ''' a move to the next field unless the date failed to convert.
    ''' </summary>
    Private Sub txtNepaliStartDate_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNepaliStartDate.KeyDown
        Dim dateIsInvalid As Boolean = False
        Dim NepDate As New AppNepaliDateConvertor()
        ' This runs before any key check, so every key press, not just Enter, pushes the current
        ' conversion into DateTimePicker1. The Enter branch below reads dateIsInvalid after this
        ' call; it stays False unless ToAD changes it.
        DateTimePicker1.Value = NepDate.ToAD(txtNepaliStartDate.Text, dateIsInvalid)
        ' Modifiers must equal Shift exactly, so Shift+Enter moves backward (forward = False)
        ' through tab-stop controls, wrapping at the ends. Ctrl+Shift+Enter fails this test and
        ' falls through to the plain Enter handling below.
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, False, True, True, True)
            Return
        End If
        If e.KeyCode = Keys.Enter Then
            ' On an invalid date, focus is put back on the text box and returns, so the user
            ' cannot Enter past a date that did not convert.
            If dateIsInvalid = True Then
                txtNepaliStartDate.Focus()
                Return
            Else
                ' Moves forward to the next tab-stop control, including nested containers and
                ' wrapping from the last back to the first.
                Me.SelectNextControl(sender, True, True, True, True)
            End If
        End If
    End Sub
#End Region


    Private Sub chkEnableCompositionScheme_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnableCompositionScheme.CheckedChanged
        ' Panel visibility mirrors the checkbox on every toggle, so the composition tax rate field
        ' is shown only while the scheme is enabled.
        pnlCompositionTaxRate.Visible = chkEnableCompositionScheme.Checked
    End Sub

#Region "Control GotFocus"
    ''' <summary>
    ''' One handler covers the GotFocus of every listed input and passes the control to the shared
    ''' controlGotFocus helper. A new input needs adding here and to the LostFocus list below to be
    ''' treated the same on both events.
    ''' </summary>
    Private Sub control_GotFocus(sender As Object, e As EventArgs) Handles DateTimePicker1.GotFocus,
        txtRegnNumber.GotFocus, txtRegnNumber2.GotFocus, chkManufacturing.GotFocus,
        chkEnableCompanyPassword.GotFocus, txtOldPassword.GotFocus, txtRepeatPassword.GotFocus,
        txtNewPassword.GotFocus, cmbMaintains.GotFocus, txtRegnNumber3.GotFocus, chkWarehousing.GotFocus,
        txtCurrencySymbol.GotFocus, chkEnableGSTIndia.GotFocus, chkEnableVATGCC.GotFocus,
        txtNepaliStartDate.GotFocus, chkEnableCompositionScheme.GotFocus, txtTaxRateForComposition.GotFocus,
        chkEnableEInvoice.GotFocus, chkEnableAuditTrail.GotFocus, chkCreateCompanyOnWeb.GotFocus,
        txtCompanyName.GotFocus, cmbCountryList.GotFocus, cmbBussinessType.GotFocus,
        txtPhoneNumber.GotFocus, txtEmailId.GotFocus, txtAddress1.GotFocus, txtAddress2.GotFocus,
        txtCity.GotFocus, txtState.GotFocus, txtPincode.GotFocus

        controlGotFocus(sender)
    End Sub
#End Region

#Region "Control LostFocus"
    ''' <summary>
    ''' Counterpart of control_GotFocus, over the same list of controls, passing each one to
    ''' controlLostFocus when it loses focus.
    ''' </summary>
    Private Sub control_LostFocus(sender As Object, e As EventArgs) Handles DateTimePicker1.LostFocus,
        txtRegnNumber.LostFocus, txtRegnNumber2.LostFocus, chkManufacturing.LostFocus,
        chkEnableCompanyPassword.LostFocus, txtOldPassword.LostFocus, txtRepeatPassword.LostFocus,
        txtNewPassword.LostFocus, cmbMaintains.LostFocus, txtRegnNumber3.LostFocus, chkWarehousing.LostFocus,
        txtCurrencySymbol.LostFocus, chkEnableGSTIndia.LostFocus, chkEnableVATGCC.LostFocus,
        txtNepaliStartDate.LostFocus, chkEnableCompositionScheme.LostFocus, txtTaxRateForComposition.LostFocus,
        chkEnableEInvoice.LostFocus, chkEnableAuditTrail.LostFocus, chkCreateCompanyOnWeb.LostFocus,
        txtCompanyName.LostFocus, cmbCountryList.LostFocus, cmbBussinessType.LostFocus,
        txtPhoneNumber.LostFocus, txtEmailId.LostFocus, txtAddress1.LostFocus, txtAddress2.LostFocus,
        txtCity.LostFocus, txtState.LostFocus, txtPincode.LostFocus

        controlLostFocus(sender)
    End Sub
#End Region

    ''' <summary>
    ''' chkThisIsMyAdminDevice is outside the shared focus lists and goes through chkGotFocus and
    ''' chkLostFocus instead, each called with False as the second argument.
    ''' </summary>
    Private Sub chkThisIsMyAdminDevice_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkThisIsMyAdminDevice.GotFocus
        chkGotFocus(chkThisIsMyAdminDevice, False)
    End Sub
    'lost Focus
    Private Sub chkThisIsMyAdminDevice_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkThisIsMyAdminDevice.LostFocus
        chkLostFocus(chkThisIsMyAdminDevice, False)
    End Sub
#Region "Old Admin side Drawer"
    Private Sub IsOldAdminToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles IsOldAdminToolStripMenuItem.Click
        ' The old-admin dialog opens, owned by this form, only while frmNewMainMenu.alterCompany
        ' is True; in any other state the menu item does nothing.
        If frmNewMainMenu.alterCompany = True Then
            frmOldAdmin.ShowDialog(Me)
            Return
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Enter navigation for the listed controls only; a control missing from this Handles list gets
    ''' no Enter or Shift+Enter movement from this handler.
    ''' </summary>
    Private Sub txt_KeyDown(sender As Object, e As KeyEventArgs) Handles chkManufacturing.KeyDown, txtOldPassword.KeyDown,
       txtRepeatPassword.KeyDown, cmbMaintains.KeyDown, txtRegnNumber3.KeyDown, chkEnableGSTIndia.KeyDown,
       chkEnableVATGCC.KeyDown, chkEnableEInvoice.KeyDown, txtCompanyName.KeyDown, cmbCountryList.KeyDown,
       cmbBussinessType.KeyDown, txtPhoneNumber.KeyDown, txtAddress2.KeyDown, txtCity.KeyDown, txtState.KeyDown
        ' Same rule as the Nepali date field: exactly Shift+Enter goes backward, and any Enter
        ' that fails this test goes forward.
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, False, True, True, True)
            Return
        End If
        If e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, True, True, True, True)
        End If
    End Sub

    ''' <summary>
    ''' Writes item-table column settings for the chosen business type and saves them. Only the
    ''' settings a branch assigns change, so any setting a branch does not assign keeps its last
    ''' saved value.
    ''' </summary>
    Private Sub genrateSettingAccordingToBussinessType()
        ' Default for every business type; the Accounting/Financial Services, Consultant and
        ' Personal Accounts branches replace it with "Accounts Only".
        cmbMaintains.SelectedItem = "Accounts With Inventory"
        ' Reset before branching so that a "Packing" value left by an earlier Pharma/Chemist run
        ' does not carry over to another type.
        My.Settings.ItemTable_Units = "Units"

        ' Each branch matches the whole combo text exactly. Text that matches no branch changes
        ' only cmbMaintains, Units and QTY before the save.
        If cmbBussinessType.Text = "General Billing & Accounting" Then
            My.Settings.ItemTable_SKU = "HSN"
            My.Settings.ItemTable_DisplaySKU = True
            My.Settings.ItemTable_EnableBatchExpiry = False
#Region "Accounting/Financial Services"
        ElseIf cmbBussinessType.Text = "Accounting/Financial Services" Then
            ' Types set to "Accounts Only" write no SKU or label settings here; they only turn
            ' batch/expiry off.
            cmbMaintains.SelectedItem = "Accounts Only"
            My.Settings.ItemTable_EnableBatchExpiry = False
#End Region
#Region "Automobile"
        ElseIf cmbBussinessType.Text = "Automobile" Then

            My.Settings.ItemTable_SKU = "HSN"
            My.Settings.ItemTable_DisplaySKU = True


            ' With batch/expiry on, BatchLabel and BrandLabel rename the batch and brand columns
            ' for this trade. For example, Automobile shows MODEL and COLOR, and Mfg Date in
            ' MM/yyyy.
            My.Settings.ItemTable_EnableBatchExpiry = True
            My.Settings.ItemTable_BatchLabel = "MODEL"

            My.Settings.ItemTable_DisplayBrand = True
            My.Settings.ItemTable_BrandLabel = "COLOR"

            My.Settings.ItemTable_DisplayMfgDate = True
            My.Settings.ItemTable_MfgDateLabel = "Mfg Date"
            My.Settings.ItemTable_MfgDateFormat = "MM/yyyy"


            My.Settings.ItemTable_DisplayExpDate = False
            My.Settings.ItemTable_DisplayHeight = False
            My.Settings.ItemTable_DisplayWeight = False
            My.Settings.ItemTable_DisplayCount = False
#End Region
#Region "Book Store"
        ElseIf cmbBussinessType.Text = "Book Store" Then
            My.Settings.ItemTable_SKU = "HSN"
            My.Settings.ItemTable_DisplaySKU = True

            My.Settings.ItemTable_EnableBatchExpiry = True
            My.Settings.ItemTable_BatchLabel = "AUTHOR"

            My.Settings.ItemTable_DisplayBrand = True
            My.Settings.ItemTable_BrandLabel = "PUBLISHER"

            My.Settings.ItemTable_DisplayMfgDate = True
            My.Settings.ItemTable_MfgDateLabel = "DATE OF PUBLISH"
            My.Settings.ItemTable_MfgDateFormat = "MM/yyyy"

            My.Settings.ItemTable_DisplayExpDate = False
            My.Settings.ItemTable_DisplayHeight = False
            My.Settings.ItemTable_DisplayWeight = False
            My.Settings.ItemTable_DisplayCount = False
#End Region
#Region "Mobile Store"
        ElseIf cmbBussinessType.Text = "Mobile Store" Then
            My.Settings.ItemTable_SKU = "HSN"
            My.Settings.ItemTable_DisplaySKU = True

            My.Settings.ItemTable_EnableBatchExpiry = True
            My.Settings.ItemTable_BatchLabel = "IMEI"

            My.Settings.ItemTable_DisplayBrand = True
            My.Settings.ItemTable_BrandLabel = "COLOR"

            My.Settings.ItemTable_DisplayMfgDate = True
            My.Settings.ItemTable_MfgDateLabel = "Mfg Date"
            My.Settings.ItemTable_MfgDateFormat = "MM/yyyy"
            My.Settings.ItemTable_DisplayExpDate = False
            My.Settings.ItemTable_DisplayHeight = False
            My.Settings.ItemTable_DisplayWeight = False
            My.Settings.ItemTable_DisplayCount = False
#End Region
#Region "Computer Store"
        ElseIf cmbBussinessType.Text = "Computer Store" Then
            My.Settings.ItemTable_SKU = "HSN"
            My.Settings.ItemTable_DisplaySKU = True

            My.Settings.ItemTable_EnableBatchExpiry = True
            My.Settings.ItemTable_BatchLabel = "IMEI"

            My.Settings.ItemTable_DisplayBrand = True
            My.Settings.ItemTable_BrandLabel = "COLOR"

            My.Settings.ItemTable_DisplayMfgDate = True
            My.Settings.ItemTable_MfgDateLabel = "Mfg Date"
            My.Settings.ItemTable_MfgDateFormat = "MM/yyyy"
            My.Settings.ItemTable_DisplayExpDate = False
            My.Settings.ItemTable_DisplayHeight = False
            My.Settings.ItemTable_DisplayWeight = False
            My.Settings.ItemTable_DisplayCount = False
#End Region
#Region "Consultant"
        ElseIf cmbBussinessType.Text = "Consultant/Doctor/Lawyer/Professional/Service Provider/Other Services" Then
            cmbMaintains.SelectedItem = "Accounts Only"
            My.Settings.ItemTable_EnableBatchExpiry = False
#End Region
#Region "Manufacturing"
        ElseIf cmbBussinessType.Text = "Manufacturing" Then
            My.Settings.ItemTable_EnableBatchExpiry = False
        ElseIf cmbBussinessType.Text = "Pharma/Chemist" Then
            My.Settings.ItemTable_SKU = "HSN"
            My.Settings.ItemTable_DisplaySKU = True
            ' Pharma/Chemist is the only branch that replaces the "Units" default, using
            ' "Packing". It is also the only one that shows the expiry date, labelled "Exp. Date"
            ' in MM/yyyy, while hiding brand and Mfg date.
            My.Settings.ItemTable_Units = "Packing"

            My.Settings.ItemTable_EnableBatchExpiry = True
            My.Settings.ItemTable_BatchLabel = "BATCH"

            My.Settings.ItemTable_DisplayExpDate = True
            My.Settings.ItemTable_ExpDateLabel = "Exp. Date"
            My.Settings.ItemTable_ExpDateFormat = "MM/yyyy"

            My.Settings.ItemTable_DisplayBrand = False
            My.Settings.ItemTable_DisplayMfgDate = False
            My.Settings.ItemTable_DisplayHeight = False
            My.Settings.ItemTable_DisplayWeight = False
            My.Settings.ItemTable_DisplayCount = False
#End Region
#Region "Personal Accounts"
        ElseIf cmbBussinessType.Text = "Personal Accounts" Then
            cmbMaintains.SelectedItem = "Accounts Only"
            My.Settings.ItemTable_EnableBatchExpiry = False
#End Region
#Region "General Merchant/ Trader/ Wholesaler / Retailer"
        ElseIf cmbBussinessType.Text = "Retailer" OrElse cmbBussinessType.Text = "Trader" _
            OrElse cmbBussinessType.Text = "Wholesaler" OrElse cmbBussinessType.Text = "Supermarket/Grocery/Distribution" Then

            My.Settings.ItemTable_SKU = "HSN"
            My.Settings.ItemTable_DisplaySKU = True
            My.Settings.ItemTable_EnableBatchExpiry = False
#End Region
#Region "OTHERS"
        ElseIf cmbBussinessType.Text = "Others" Then
            My.Settings.ItemTable_SKU = "HSN"
            My.Settings.ItemTable_DisplaySKU = True
            My.Settings.ItemTable_EnableBatchExpiry = False
        End If
#End Region
        ' QTY is set for every business type after the branch, so all types end with the same
        ' quantity label.
        My.Settings.ItemTable_QTY = "QTY"
        ' Persists all the values above in one call; assignments made without this save would not
        ' be stored.
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Inserts a default list of units of measure for the chosen business type. Counts per branch:
    ''' Automobile 10, Book Store 11, Mobile and Computer Store 8 each, Pharma/Chemist 13, the four
    ''' trading types 10, and Consultant, Manufacturing and Others 1. General Billing,
    ''' Accounting/Financial Services and Personal Accounts insert none.
    ''' </summary>
    Private Sub generateUOMByBussinessType()
        Dim db As New AppDataHelper
        Try
            ' The connection opens inside the Try, so a failure to open is logged by the Catch,
            ' and closeDatabase in the Finally still runs.
            db.openDatabase("")
            If cmbBussinessType.Text = "General Billing & Accounting" Then
                'Nothing
#Region "Accounting/Financial Services"
            ElseIf cmbBussinessType.Text = "Accounting/Financial Services" Then
                'Nothing
#End Region
#Region "Automobile"
            ElseIf cmbBussinessType.Text = "Automobile" Then
                ' Every call passes True and zeros and empty strings for the last four arguments,
                ' so the rows differ only in name, short name and the coded label in the fourth
                ' argument.
                db.insertUnitsOfMeasure("Gram", "gm", True, "GMS-GRAMMES", 0, "", 0, "")
                db.insertUnitsOfMeasure("Milliliter", "ml", True, "MLT-MILILITRE", 0, "", 0, "")
                db.insertUnitsOfMeasure("Set", "set", True, "SET-SETS", 0, "", 0, "")
                db.insertUnitsOfMeasure("Kilogram", "kg", True, "KGS-KILOGRAMS", 0, "", 0, "")
                db.insertUnitsOfMeasure("Litre", "lt", True, "OTH-OTHERS", 0, "", 0, "")
                db.insertUnitsOfMeasure("Meter", "mt", True, "MTR-METERS", 0, "", 0, "")
                db.insertUnitsOfMeasure("Numbers", "nos", True, "NOS-NUMBERS", 0, "", 0, "")
                db.insertUnitsOfMeasure("Packet", "pkt", True, "PAC-PACKS", 0, "", 0, "")
                db.insertUnitsOfMeasure("Pieces", "pc", True, "PCS-PIECES", 0, "", 0, "")
                db.insertUnitsOfMeasure("Unit", "u", True, "UNT-UNITS", 0, "", 0, "")
#End Region
#Region "Book Store"
            ElseIf cmbBussinessType.Text = "Book Store" Then
                db.insertUnitsOfMeasure("Gram", "gm", True, "GMS-GRAMMES", 0, "", 0, "")
                db.insertUnitsOfMeasure("Box", "box", True, "BOX-BOX", 0, "", 0, "")
                db.insertUnitsOfMeasure("Set", "set", True, "SET-SETS", 0, "", 0, "")
                db.insertUnitsOfMeasure("Dozen", "doz", True, "DOZ-DOZENS", 0, "", 0, "")
                db.insertUnitsOfMeasure("Kilogram", "kg", True, "KGS-KILOGRAMS", 0, "", 0, "")
                db.insertUnitsOfMeasure("Litre", "lt", True, "OTH-OTHERS", 0, "", 0, "")
                db.insertUnitsOfMeasure("Meter", "mt", True, "MTR-METERS", 0, "", 0, "")
                db.insertUnitsOfMeasure("Numbers", "nos", True, "NOS-NUMBERS", 0, "", 0, "")
                db.insertUnitsOfMeasure("Packet", "pkt", True, "PAC-PACKS", 0, "", 0, "")
                db.insertUnitsOfMeasure("Pieces", "pc", True, "PCS-PIECES", 0, "", 0, "")
                db.insertUnitsOfMeasure("Unit", "u", True, "UNT-UNITS", 0, "", 0, "")
#End Region
#Region "Mobile Store"
            ElseIf cmbBussinessType.Text = "Mobile Store" Then
                db.insertUnitsOfMeasure("Box", "box", True, "BOX-BOX", 0, "", 0, "")
                db.insertUnitsOfMeasure("Kilogram", "kg", True, "KGS-KILOGRAMS", 0, "", 0, "")
                db.insertUnitsOfMeasure("Litre", "lt", True, "OTH-OTHERS", 0, "", 0, "")
                db.insertUnitsOfMeasure("Meter", "mt", True, "MTR-METERS", 0, "", 0, "")
                db.insertUnitsOfMeasure("Numbers", "nos", True, "NOS-NUMBERS", 0, "", 0, "")
                db.insertUnitsOfMeasure("Packet", "pkt", True, "PAC-PACKS", 0, "", 0, "")
                db.insertUnitsOfMeasure("Pieces", "pc", True, "PCS-PIECES", 0, "", 0, "")
                db.insertUnitsOfMeasure("Unit", "u", True, "UNT-UNITS", 0, "", 0, "")
#End Region
#Region "Computer Store"
            ElseIf cmbBussinessType.Text = "Computer Store" Then
                db.insertUnitsOfMeasure("Box", "box", True, "BOX-BOX", 0, "", 0, "")
                db.insertUnitsOfMeasure("Kilogram", "kg", True, "KGS-KILOGRAMS", 0, "", 0, "")
                db.insertUnitsOfMeasure("Litre", "lt", True, "OTH-OTHERS", 0, "", 0, "")
                db.insertUnitsOfMeasure("Meter", "mt", True, "MTR-METERS", 0, "", 0, "")
                db.insertUnitsOfMeasure("Numbers", "nos", True, "NOS-NUMBERS", 0, "", 0, "")
                db.insertUnitsOfMeasure("Packet", "pkt", True, "PAC-PACKS", 0, "", 0, "")
                db.insertUnitsOfMeasure("Pieces", "pc", True, "PCS-PIECES", 0, "", 0, "")
                db.insertUnitsOfMeasure("Unit", "u", True, "UNT-UNITS", 0, "", 0, "")
#End Region
#Region "Consultant"
            ElseIf cmbBussinessType.Text = "Consultant/Doctor/Lawyer/Professional/Service Provider/Other Services" Then
                db.insertUnitsOfMeasure("Unit", "u", True, "UNT-UNITS", 0, "", 0, "")
#End Region
#Region "Manufacturing"
            ElseIf cmbBussinessType.Text = "Manufacturing" Then
                db.insertUnitsOfMeasure("Unit", "u", True, "UNT-UNITS", 0, "", 0, "")
            ElseIf cmbBussinessType.Text = "Pharma/Chemist" Then
                ' Pharma/Chemist adds Tablet, Tube and Bottle to the common weight, volume and
                ' count units; these rows go with the "Packing" units setting chosen in
                ' genrateSettingAccordingToBussinessType.
                db.insertUnitsOfMeasure("Gram", "gm", True, "GMS-GRAMMES", 0, "", 0, "")
                db.insertUnitsOfMeasure("Milliliter", "ml", True, "MLT-MILILITRE", 0, "", 0, "")
                db.insertUnitsOfMeasure("Box", "box", True, "BOX-BOX", 0, "", 0, "")
                db.insertUnitsOfMeasure("Tablet", "tbs", True, "TBS-TABLETS", 0, "", 0, "")
                db.insertUnitsOfMeasure("Tube", "tube", True, "TUB-TUBES", 0, "", 0, "")
                db.insertUnitsOfMeasure("Bottle", "btl", True, "BTL-BOTTLES", 0, "", 0, "")
                db.insertUnitsOfMeasure("Kilogram", "kg", True, "KGS-KILOGRAMS", 0, "", 0, "")
                db.insertUnitsOfMeasure("Litre", "lt", True, "OTH-OTHERS", 0, "", 0, "")
                db.insertUnitsOfMeasure("Meter", "mt", True, "MTR-METERS", 0, "", 0, "")
                db.insertUnitsOfMeasure("Numbers", "nos", True, "NOS-NUMBERS", 0, "", 0, "")
                db.insertUnitsOfMeasure("Packet", "pkt", True, "PAC-PACKS", 0, "", 0, "")
                db.insertUnitsOfMeasure("Pieces", "pc", True, "PCS-PIECES", 0, "", 0, "")
                db.insertUnitsOfMeasure("Unit", "u", True, "UNT-UNITS", 0, "", 0, "")
#End Region
#Region "Personal Accounts"
            ElseIf cmbBussinessType.Text = "Personal Accounts" Then
                'Nothing
#End Region
#Region "General Merchant/ Trader/ Wholesaler / Retailer"
            ElseIf cmbBussinessType.Text = "Retailer" OrElse cmbBussinessType.Text = "Trader" _
           OrElse cmbBussinessType.Text = "Wholesaler" OrElse cmbBussinessType.Text = "Supermarket/Grocery/Distribution" Then
                db.insertUnitsOfMeasure("Gram", "gm", True, "GMS-GRAMMES", 0, "", 0, "")
                db.insertUnitsOfMeasure("Milliliter", "ml", True, "MLT-MILILITRE", 0, "", 0, "")
                db.insertUnitsOfMeasure("Bottle", "btl", True, "BTL-BOTTLES", 0, "", 0, "")
                db.insertUnitsOfMeasure("Kilogram", "kg", True, "KGS-KILOGRAMS", 0, "", 0, "")
                db.insertUnitsOfMeasure("Litre", "lt", True, "OTH-OTHERS", 0, "", 0, "")
                db.insertUnitsOfMeasure("Meter", "mt", True, "MTR-METERS", 0, "", 0, "")
                db.insertUnitsOfMeasure("Numbers", "nos", True, "NOS-NUMBERS", 0, "", 0, "")
                db.insertUnitsOfMeasure("Packet", "pkt", True, "PAC-PACKS", 0, "", 0, "")
                db.insertUnitsOfMeasure("Pieces", "pc", True, "PCS-PIECES", 0, "", 0, "")
                db.insertUnitsOfMeasure("Unit", "u", True, "UNT-UNITS", 0, "", 0, "")
#End Region
#Region "OTHERS"
            ElseIf cmbBussinessType.Text = "Others" Then
                db.insertUnitsOfMeasure("Unit", "u", True, "UNT-UNITS", 0, "", 0, "")
            End If
#End Region
        Catch ex As Exception
            Dim objLogFile As New LogFile
            ' Any exception from opening or an insert stops the remaining inserts and is only
            ' logged; the message wraps ex.Message between two looked-up text entries. Rows
            ' inserted before the failure are left as they are by this method.
            objLogFile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") + vbCrLf + ex.Message + vbCrLf + convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            ' Runs on both success and failure, so the connection opened above is closed either
            ' way.
            db.closeDatabase()
        End Try
    End Sub


    ''' <summary>
    ''' Inserts default service entries for the chosen business type with the same open,
    ''' log-on-error and close pattern as generateUOMByBussinessType. Each service names "Unit" as
    ''' its unit, and each business type that gets a service here also gets a "Unit" row from
    ''' generateUOMByBussinessType.
    ''' </summary>
    Private Sub generateServicesByBussinessType()
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            If cmbBussinessType.Text = "General Billing & Accounting" Then
                'Nothing
#Region "Accounting/Financial Services"
            ElseIf cmbBussinessType.Text = "Accounting/Financial Services" Then
                'Nothing
#End Region
#Region "Automobile"
            ElseIf cmbBussinessType.Text = "Automobile" Then

                ' Besides the name, only the third argument ("Unit") is filled; the other text
                ' arguments are empty and the flag is False for every service in this method.
                db.insertService("Packing", "", "Unit", "", "", "", False, "")
                db.insertService("Labour Charge", "", "Unit", "", "", "", False, "")
#End Region
#Region "Book Store"
            ElseIf cmbBussinessType.Text = "Book Store" Then
                db.insertService("Packing", "", "Unit", "", "", "", False, "")
                db.insertService("Binding", "", "Unit", "", "", "", False, "")
                db.insertService("Restoration", "", "Unit", "", "", "", False, "")
                db.insertService("Printing", "", "Unit", "", "", "", False, "")
#End Region
#Region "Mobile Store"
            ElseIf cmbBussinessType.Text = "Mobile Store" Then
                db.insertService("Packing", "", "Unit", "", "", "", False, "")
                db.insertService("Repairing", "", "Unit", "", "", "", False, "")
#End Region
#Region "Computer Store"
            ElseIf cmbBussinessType.Text = "Computer Store" Then
                db.insertService("Packing", "", "Unit", "", "", "", False, "")
                db.insertService("Repairing", "", "Unit", "", "", "", False, "")
#End Region
#Region "Consultant"
            ElseIf cmbBussinessType.Text = "Consultant/Doctor/Lawyer/Professional/Service Provider/Other Services" Then
                ' The consultant type gets a single fee service instead of the Packing service
                ' most of the trading branches add.
                db.insertService("Consultation Fee", "", "Unit", "", "", "", False, "")
#End Region
#Region "Manufacturing"
            ElseIf cmbBussinessType.Text = "Manufacturing" Then
                db.insertService("Packing", "", "Unit", "", "", "", False, "")
            ElseIf cmbBussinessType.Text = "Pharma/Chemist" Then
                db.insertService("Packing", "", "Unit", "", "", "", False, "")
#End Region
#Region "Personal Accounts"
            ElseIf cmbBussinessType.Text = "Personal Accounts" Then
                'Nothing
#End Region
#Region "General Merchant/ Trader/ Wholesaler / Retailer"
            ElseIf cmbBussinessType.Text = "Retailer" OrElse cmbBussinessType.Text = "Trader" _
          OrElse cmbBussinessType.Text = "Wholesaler" OrElse cmbBussinessType.Text = "Supermarket/Grocery/Distribution" Then
                db.insertService("Packing", "", "Unit", "", "", "", False, "")
#End Region
#Region "OTHERS"
            ElseIf cmbBussinessType.Text = "Others" Then
                db.insertService("Packing", "", "Unit", "", "", "", False, "")
            End If
#End Region
        Catch ex As Exception
            Dim objLogFile As New LogFile
            ' Same handling as the units method: the first failing insert ends the method, the
            ' error is logged, and services already inserted are left as they are by this method.
            objLogFile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") + vbCrLf + ex.Message + vbCrLf + convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            ' Closes the connection whether the inserts finished or an exception was logged.
            db.closeDatabase()
        End Try
    End Sub


End Class
