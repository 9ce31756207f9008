' Collects the buyer and shipping name, phone, address and tax number for a voucher, pre-fills
' them from earlier vouchers of the same account, and hands the trimmed values to frmCreateVoucher
' when the user continues. The Load handler reads the GST India and GCC VAT flags once. Those
' flags decide which panels show, whether the buyer is looked up by phone number or picked from
' lists, and whether a country list is loaded. Each selection list is backed by a hashtable that
' maps a display string to a structBuyerShippingDetails value: picking a string copies that value
' into the text boxes, and a checked chkSameDetails keeps the shipping fields mirroring the buyer
' fields. accType, aname and rateTypeForMultiplePricing must be set before the form loads, because
' Load reads them. Continue validates state code, GSTIN and phone only under GST, then returns
' DialogResult.OK and disposes the form.
Option Explicit On

Imports System.Data.SQLite

Public Class frmBuyerDetails
    ''' <summary>
    ''' Passed to getErrorCode so the error codes shown in the GSTIN validation messages identify
    ''' this form.
    ''' </summary>
    Public Const BuyerDetails_FormCode As Integer = 1041

    ''' <summary>
    ''' Read from the database once in Load. Load, fillBuyerDetailsList and cmdContinue_Click all
    ''' branch on it, and it also drives the visibility of the state-code labels that
    ''' fetchStateCodeFromAddress checks.
    ''' </summary>
    Private isGSTIndiaOn As Boolean
    ''' <summary>
    ''' Set once in Load. Only when it is true are the country lists filled and does
    ''' updateSelectedCountryInAddress do anything.
    ''' </summary>
    Private isVATGCCOn As Boolean

    ''' <summary>
    ''' Boxed copies of this structure are stored as hashtable values and compared with Equals,
    ''' which for a structure compares every field. An unset string field (Nothing) therefore does
    ''' not equal one holding an empty string.
    ''' </summary>
    Private Structure structBuyerShippingDetails
        Dim name As String
        Dim phone As String
        Dim address As String
        Dim taxRegNo As String
    End Structure

    ''' <summary>
    ''' Compared with the literal account group names "Bank A/Cs" and "Cash-in-hand" in Load to
    ''' decide whether the buyer is searched by phone number.
    ''' </summary>
    Public accType As String = ""
    ''' <summary>
    ''' The account whose vouchers feed the buyer and shipping lists and whose stored customer type
    ''' picks the default rate type.
    ''' </summary>
    Public aname As String = ""
    ''' <summary>
    ''' A rate type key that is already chosen, such as "Rate2". If it is one of the enabled keys,
    ''' Load selects it before looking at the account's customer type.
    ''' </summary>
    Public rateTypeForMultiplePricing As String = ""
    ''' <summary>
    ''' Maps each buyer display string to its details. The Dictionary argument only supplies initial
    ''' entries and is empty, so the table starts empty and is filled by fillBuyerDetailsList.
    ''' </summary>
    Private hashBuyerDetail As Hashtable = New Hashtable(New Dictionary(Of String, structBuyerShippingDetails))
    ''' <summary>
    ''' Shipping counterpart of hashBuyerDetail, filled by fillShippingDetailsList and read by
    ''' cmbShippingList_TextChanged.
    ''' </summary>
    Private hashShippingDetail As Hashtable = New Hashtable(New Dictionary(Of String, structBuyerShippingDetails))
    ''' <summary>
    ''' When true, pressing Enter in a phone box looks up the latest voucher with that phone number,
    ''' and the account's own stored details are left out of the lists.
    ''' </summary>
    Private searchByPhoneNumber As Boolean = False
    ''' <summary>
    ''' Maps rate type keys ("Default", "Rate1" to "Rate4") to their display labels. The combo shows
    ''' the label and returns the key as SelectedValue.
    ''' </summary>
    Private custTypeHashMap As Hashtable = New Hashtable(New Dictionary(Of String, String))

    Private Sub frmBuyerDetails_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dbOps As New AppDataHelper()

        Try
            dbOps.openDatabase("")
            ' If opening or reading fails, the exception is logged and both flags keep their
            ' default False, so the form falls back to the non-GST, non-VAT layout.
            isGSTIndiaOn = dbOps.isGSTIndiaOn()
            isVATGCCOn = dbOps.isVATGCCOn()
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            dbOps.closeDatabase()
        End Try

        lblStateLabel1.Visible = isGSTIndiaOn
        lblStateCode1.Visible = isGSTIndiaOn
        lblStateNote.Visible = isGSTIndiaOn

        pnlGstin.Visible = isGSTIndiaOn

        ' Under GST the tax field is labelled GSTIN; otherwise it copies the tax label text
        ' configured on the main menu form.
        lblTax.Text = IIf(isGSTIndiaOn, "GSTIN", frmNewMainMenu.txtTaxNoLabel.Text)

        ' Phone search is on when GST is off, or when accType is "Bank A/Cs" or "Cash-in-hand".
        ' For example, GST on with a ledger account named under any other group keeps it off, and
        ' the buyer is picked from cmbBuyerList instead.
        If Not (isGSTIndiaOn AndAlso accType <> "Bank A/Cs") OrElse accType = "Cash-in-hand" Then
            searchByPhoneNumber = True
        End If

        pnlCountry.Visible = False
        pnlShippingCountry.Visible = False

        If isVATGCCOn Then
            'only if company is GCC based then will only load the country list
            Dim objCountry As New AppCountryDetails.CountryDetails()
            Dim listCountry As ArrayList = objCountry.getCountryList()
            For Each cc In listCountry
                cmbCountryList.Items.Add(cc)
                cmbShippingCountryList.Items.Add(cc)
            Next

            ' The saved country becomes the default text. If it is not one of the loaded items it
            ' still shows as text, and updateSelectedCountryInAddress then ignores it because it
            ' only appends listed countries.
            cmbCountryList.Text = My.Settings.Country
            cmbShippingCountryList.Text = My.Settings.Country

            pnlCountry.Visible = True
            pnlShippingCountry.Visible = True
        End If

        If isGSTIndiaOn Then
            ' Snapshot of the buyer fields as the caller filled them, used after the list is
            ' loaded to find and select the matching entry.
            Dim buyerDetail As New structBuyerShippingDetails
            buyerDetail.name = txtBuyerName.Text
            buyerDetail.phone = txtBuyerPhno.Text
            buyerDetail.address = txtBuyerAddress.Text
            buyerDetail.taxRegNo = txtBuyerTaxRegnNo.Text

            ' taxRegNo is left unset (Nothing), so this value can only equal list entries whose
            ' taxRegNo is also Nothing. Those are the rows read from vouchers, not the "<<New
            ' Address>>" entry or the account's own entry, which both hold an empty string.
            Dim shippingDetail As New structBuyerShippingDetails
            shippingDetail.name = txtShippingName.Text
            shippingDetail.phone = txtShippingPhno.Text
            shippingDetail.address = txtShippingAddress.Text

            fillBuyerDetailsList()
            ' ContainsValue uses structure equality. Blank buyer fields therefore match the "<<New
            ' Address>>" entry, since all four of its fields are empty strings. Selecting a key
            ' fires cmbBuyerList_TextChanged, which writes the same values back into the text
            ' boxes.
            If hashBuyerDetail.ContainsValue(buyerDetail) Then
                For Each key As String In hashBuyerDetail.Keys
                    If hashBuyerDetail(key).Equals(buyerDetail) Then
                        cmbBuyerList.SelectedItem = key
                        Exit For
                    End If
                Next
            End If

            fillShippingDetailsList()
            If hashShippingDetail.ContainsValue(shippingDetail) Then
                For Each key As String In hashShippingDetail.Keys
                    If hashShippingDetail(key).Equals(shippingDetail) Then
                        cmbShippingList.SelectedItem = key
                        Exit For
                    End If
                Next
            Else
                ' Selecting "<<New Address>>" fires cmbShippingList_TextChanged, which blanks the
                ' three shipping boxes. The next lines restore the values captured before the list
                ' was filled.
                cmbShippingList.SelectedItem = "<<New Address>>"
                txtShippingName.Text = shippingDetail.name
                txtShippingPhno.Text = shippingDetail.phone
                txtShippingAddress.Text = shippingDetail.address
            End If
        Else
            ' Without GST the selection lists are neither filled nor shown, and the buyer address
            ' box is given a fixed larger size in the space they leave.
            pnlBuyerList.Visible = False
            pnlShippingList.Visible = False
            txtBuyerAddress.Size = New Size(311, 107)
        End If

        ' AndAlso binds tighter than OrElse, so the box is ticked when all three shipping fields
        ' are empty or all three equal the buyer fields. Ticking it fires
        ' copyBuyerDetailsToShippingDetails, which copies the buyer fields into the shipping ones.
        If txtShippingName.Text = "" AndAlso txtShippingPhno.Text = "" AndAlso txtShippingAddress.Text = "" OrElse (txtShippingName.Text = txtBuyerName.Text AndAlso txtShippingPhno.Text = txtBuyerPhno.Text AndAlso txtShippingAddress.Text = txtBuyerAddress.Text) Then
            chkSameDetails.Checked = True
        End If

        ' With phone search the cursor starts in the phone box so Enter can trigger the lookup.
        ' Otherwise it starts in the buyer list.
        If searchByPhoneNumber Then
            Me.ActiveControl = txtBuyerPhno
        Else
            Me.ActiveControl = cmbBuyerList
        End If

        If My.Settings.TransactionSettings_enableMultiRate Then
            pnlCustomerType.Visible = True
            cmbCustType.Items.Clear()
            ' Only enabled rate types become keys, each shown under its configured label. A
            ' Hashtable gives no ordering, so the combo's item order is not the order of these Add
            ' calls.
            custTypeHashMap.Add("Default", "Default")
            If My.Settings.TransactionSettings_enableRateType1 Then custTypeHashMap.Add("Rate1", My.Settings.TransactionSettings_lableRateType1)
            If My.Settings.TransactionSettings_enableRateType2 Then custTypeHashMap.Add("Rate2", My.Settings.TransactionSettings_lableRateType2)
            If My.Settings.TransactionSettings_enableRateType3 Then custTypeHashMap.Add("Rate3", My.Settings.TransactionSettings_lableRateType3)
            If My.Settings.TransactionSettings_enableRateType4 Then custTypeHashMap.Add("Rate4", My.Settings.TransactionSettings_lableRateType4)

            ' BindingSource over the Hashtable exposes DictionaryEntry items, whose Key and Value
            ' properties serve as ValueMember and DisplayMember.
            cmbCustType.DataSource = New BindingSource(custTypeHashMap, Nothing)
            cmbCustType.DisplayMember = "Value"
            cmbCustType.ValueMember = "Key"

            If cmbCustType.Items.Count > 0 Then
                'Set default roleType for forms
                Dim customerType As String = ""

                'here if the rate type is already set for the voucher then consider the same or get the rate type from the account under which the item exists
                If rateTypeForMultiplePricing <> "" And custTypeHashMap.ContainsKey(rateTypeForMultiplePricing) Then
                    ' The preset key wins only if it is still enabled. For example, a preset
                    ' "Rate3" with rate type 3 turned off falls through to the account's stored
                    ' customer type, and then to "Default".
                    cmbCustType.SelectedValue = rateTypeForMultiplePricing
                Else
                    customerType = fetchCustomerType(aname)
                    If customerType <> "" AndAlso custTypeHashMap.ContainsKey(customerType) Then
                        cmbCustType.SelectedValue = customerType
                    Else
                        cmbCustType.SelectedValue = "Default"
                    End If
                End If
            End If

            ' The rate type can be seen but changed only when the user has the "modifyRate"
            ' permission.
            cmbCustType.Enabled = checkPermisions("modifyRate", "", "", "", False)
        Else
            pnlCustomerType.Visible = False
        End If

        loadControlsLanguage(Me)
    End Sub

    Private Sub fetchStateCodeFromAddress()
        If lblStateCode1.Visible Then
            ' The translated text is used as a format string, and the code from returnStateCode
            ' for the current buyer address replaces {0}. It does nothing while the label is
            ' hidden, which is whenever GST is off.
            lblStateCode1.Text = String.Format(convertToSecondryLanguage("state_code_{0}"), returnStateCode(txtBuyerAddress.Text))
        End If
    End Sub

    Private Sub fetchBuyerDetailsFromPhoneNumber()
        ' Runs only in phone-search mode and only for a non-blank phone. When nothing matches, the
        ' buyer fields are left as typed.
        If searchByPhoneNumber AndAlso Not txtBuyerPhno.Text.Trim() = "" Then
            'selecting from database the top row of buyer details which was called on the calling form
            'this will auto fetch the buyer details from the database rather than manually filling the details
            Dim dbOps As New AppDataHelper()

            Try
                dbOps.openDatabase("")

                'getting the various details of the account
                Dim dr As SQLiteDataReader = Nothing
                ' Phone numbers are matched exactly against detail2 after trimming. Sorting by
                ' date and then v_id, newest first, makes the single row read below the latest
                ' voucher for that phone. A NULL taxRegNo comes back as an empty string.
                Dim sql As String = "SELECT detail1, detail3, ifnull(taxRegNo,'') taxRegNo FROM vouchers WHERE detail2=@detail2 ORDER BY date DESC,v_id DESC;"

                Dim cmd As New SQLiteCommand()
                With cmd
                    .CommandText = sql
                    .Parameters.AddWithValue("@detail2", Trim(txtBuyerPhno.Text))
                End With
                dbOps.selectFromDatabase("", dr, cmd)

                If dr.Read() Then
                    txtBuyerName.Text = dr("detail1").ToString()
                    txtBuyerAddress.Text = dr("detail3").ToString()
                    txtBuyerTaxRegnNo.Text = dr("taxRegNo").ToString()
                    ' After the address is replaced, the state code label is refreshed from the
                    ' new address.
                    fetchStateCodeFromAddress()
                End If
            Catch ex As Exception
                Dim log As New LogFile
                log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
            Finally
                dbOps.closeDatabase()
            End Try
        End If
    End Sub

    Private Function fetchCustomerType(ByVal accountName As String) As String
        ' Stays empty when the account has no row or the lookup throws. Load then falls back to
        ' "Default".
        Dim customerType As String = ""
        Dim dbOps As New AppDataHelper()

        Try
            dbOps.openDatabase("")

            'getting the various details of the account
            Dim dr As SQLiteDataReader = Nothing
            dbOps.getAccountDetails(accountName, dr)

            If dr.Read() Then
                customerType = dr("CustomerType").ToString()
            End If
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            dbOps.closeDatabase()
        End Try

        Return customerType
    End Function

    Private Sub fetchShippingDetailsFromPhoneNumber()
        ' Like the buyer lookup, but keyed on the shipping phone held in detail6. Only name and
        ' address are filled, because the phone is what the user typed.
        If searchByPhoneNumber AndAlso Not txtShippingPhno.Text.Trim() = "" Then
            'selecting from database the top row of buyer details which was called on the calling form
            'this will auto fetch the buyer details from the database rather than manually filling the details
            Dim dbOps As New AppDataHelper()

            Try
                dbOps.openDatabase("")

                'getting the various details of the account
                Dim dr As SQLiteDataReader = Nothing
                ' IFNULL(detail6,'')<>'' keeps vouchers without a shipping phone out. The newest
                ' voucher for the phone is the first row.
                Dim sql As String = "SELECT IFNULL(detail5,'') detail5, IFNULL(detail6,'') detail6, IFNULL(detail7,'') detail7 FROM vouchers WHERE detail6=@detail6 AND IFNULL(detail6,'')<>'' ORDER BY date DESC,v_id DESC;"

                Dim cmd As New SQLiteCommand()
                With cmd
                    .CommandText = sql
                    .Parameters.AddWithValue("@detail6", Trim(txtShippingPhno.Text))
                End With
                dbOps.selectFromDatabase("", dr, cmd)

                If dr.Read() Then
                    txtShippingName.Text = dr("detail5").ToString()
                    txtShippingAddress.Text = dr("detail7").ToString()
                End If
            Catch ex As Exception
                Dim log As New LogFile
                log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
            Finally
                dbOps.closeDatabase()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Expects to run once per form. The hashtable is never cleared and Add throws on an existing
    ''' key, so a second call would end in the catch block after the combo was cleared.
    ''' </summary>
    Private Sub fillBuyerDetailsList()
        Dim dbOps As New AppDataHelper()

        Try
            cmbBuyerList.Items.Clear()
            dbOps.openDatabase("")

            'getting buyer details from vouchers made
            Dim buyerDet As New structBuyerShippingDetails()
            ' The "<<New Address>>" entry holds empty strings. Selecting it blanks the buyer
            ' fields through cmbBuyerList_TextChanged, and it also absorbs any blank snapshot in
            ' Load.
            buyerDet.name = ""
            buyerDet.phone = ""
            buyerDet.address = ""
            buyerDet.taxRegNo = ""

            hashBuyerDetail.Add("<<New Address>>", buyerDet)
            cmbBuyerList.Items.Add("<<New Address>>")

            Dim buyerDetailStr As String = ""
            ' Outside phone-search mode the account's own stored buyer details come second in the
            ' list, right after "<<New Address>>", ahead of any voucher history.
            If Not searchByPhoneNumber Then
                dbOps.getAccountBuyerDetail(aname, buyerDet.name, buyerDet.phone, buyerDet.address, buyerDet.taxRegNo, "")

                'concatenating all fields into the dynamic selection list
                buyerDetailStr = buyerDet.phone & "; " & buyerDet.name & "; " & IIf(buyerDet.taxRegNo = "", "", buyerDet.taxRegNo & "; ") & buyerDet.address.Replace(vbNewLine, " ") & ";"
                hashBuyerDetail.Add(buyerDetailStr, buyerDet)
                cmbBuyerList.Items.Add(buyerDetailStr)
            End If

            ' The inner query takes every voucher where the account is on either side, with NULLs
            ' turned into empty strings; under GST, rows with a NULL taxRegNo are left out. The
            ' outer query drops rows where all four fields are empty and collapses identical
            ' combinations. It keeps each combination's highest v_id and latest date and lists the
            ' most recently used first.
            Dim sql As String = "SELECT
	                     MAX(v_id) vchId, MAX(date) vchDate, buyerName, buyerPhno, buyerAdd, taxRegNo
                     FROM
	                     (
		                     SELECT 
		                         v_id, date, IFNULL(detail1,'') AS buyerName, IFNULL(detail2,'') AS buyerPhno, IFNULL(detail3,'') AS buyerAdd, IFNULL(taxRegNo,'') AS taxRegNo 
		                     FROM 
		                         vouchers 
		                     WHERE 
		                         (debit=@accountName OR credit=@accountName) " & IIf(isGSTIndiaOn, "AND taxRegNo IS NOT NULL ", "") & "
	                     ) final
                     WHERE
	                     buyerName <> '' OR buyerPhno <> '' OR buyerAdd <> '' OR taxRegNo <> ''
                     GROUP BY
	                     buyerName, buyerPhno, buyerAdd, taxRegNo
                     ORDER BY 
	                     vchDate DESC,vchId DESC;"

            Dim dr As SQLiteDataReader = Nothing
            Dim cmd As New SQLiteCommand()
            With cmd
                .CommandText = sql
                .Parameters.AddWithValue("@accountName", aname)
            End With
            dbOps.selectFromDatabase("", dr, cmd)

            Do While dr.Read()
                buyerDet = New structBuyerShippingDetails()
                buyerDet.name = dr("buyerName").ToString()
                buyerDet.address = dr("buyerAdd").ToString()
                buyerDet.taxRegNo = dr("taxRegNo").ToString()
                buyerDet.phone = dr("buyerPhno").ToString()

                ' Skips a row whose four fields equal an entry already present, including the
                ' account's own entry or an earlier row. Continue Do moves straight to the next
                ' database row.
                For Each buyerDetailTemp As structBuyerShippingDetails In hashBuyerDetail.Values
                    If buyerDetailTemp.Equals(buyerDet) Then
                        'we dont want to get a duplicate buyerdetail to come up. If same structure exists then skip it
                        Continue Do
                    End If
                Next

                buyerDetailStr = buyerDet.phone & "; " & buyerDet.name & "; " & IIf(buyerDet.taxRegNo = "", "", buyerDet.taxRegNo & "; ") & buyerDet.address.Replace(vbNewLine, " ") & ";"

                ' Different details can still produce the same display string. For example,
                ' address "A" + newline + "B" and address "A B" both become "A B", and only the
                ' first reaches the list.
                If Not hashBuyerDetail.ContainsKey(buyerDetailStr) Then
                    hashBuyerDetail.Add(buyerDetailStr, buyerDet)
                    cmbBuyerList.Items.Add(buyerDetailStr)
                End If
            Loop

        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            ' Closing in Finally releases the database whether the list filled completely or an
            ' exception was logged part way.
            dbOps.closeDatabase()
        End Try
    End Sub

    Private Sub fillShippingDetailsList()
        Dim dbOps As New AppDataHelper()

        Try
            cmbShippingList.Items.Clear()
            dbOps.openDatabase("")

            'getting shipping details from vouchers made
            Dim shipDet As New structBuyerShippingDetails()
            shipDet.name = ""
            shipDet.phone = ""
            shipDet.address = ""
            shipDet.taxRegNo = ""

            hashShippingDetail.Add("<<New Address>>", shipDet)
            cmbShippingList.Items.Add("<<New Address>>")

            Dim shippingDetailStr As String = ""
            If Not searchByPhoneNumber Then
                ' Shipping has no tax number, so taxRegNo keeps the empty string set above and the
                ' display string never has a tax part.
                dbOps.getAccountShippingDetail(aname, shipDet.name, shipDet.phone, shipDet.address)

                'concatenating all fields into the dynamic selection list
                shippingDetailStr = shipDet.phone & "; " & shipDet.name & "; " & IIf(shipDet.taxRegNo = "", "", shipDet.taxRegNo & "; ") & shipDet.address.Replace(vbNewLine, " ") & ";"
                hashShippingDetail.Add(shippingDetailStr, shipDet)
                cmbShippingList.Items.Add(shippingDetailStr)
            End If

            Dim dr As SQLiteDataReader = Nothing
            Dim sql As String
            Dim cmd As New SQLiteCommand()
            ' Same grouping as the buyer query over detail5 to detail7. It has no GST condition,
            ' so shipping history is listed whatever the tax setting.
            sql = "SELECT
	                     MAX(v_id) vchId, MAX(date) vchDate, shippingName, shippingPhno, shippingAdd
                     FROM
	                     (
		                     SELECT 
		                         v_id, date, IFNULL(detail5,'') AS shippingName, IFNULL(detail6,'') AS shippingPhno, IFNULL(detail7,'') AS shippingAdd 
		                     FROM 
		                         vouchers 
		                     WHERE 
		                         debit=@accountName OR credit=@accountName
	                     ) final
                     WHERE
	                     shippingName <> '' OR shippingPhno <> '' OR shippingAdd <> '' 
                     GROUP BY
	                     shippingName, shippingPhno, shippingAdd
                     ORDER BY 
	                     vchDate DESC,vchId DESC;"

            With cmd
                .CommandText = sql
                .Parameters.AddWithValue("@accountName", aname)
            End With
            dbOps.selectFromDatabase("", dr, cmd)

            Do While dr.Read()
                ' A fresh structure leaves taxRegNo as Nothing, so Equals never matches the "<<New
                ' Address>>" or account entries, whose taxRegNo is an empty string. Duplicates of
                ' those are caught by the display-string key check instead.
                shipDet = New structBuyerShippingDetails()
                shipDet.name = dr("shippingName").ToString()
                shipDet.address = dr("shippingAdd").ToString()
                shipDet.phone = dr("shippingPhno").ToString()

                For Each shipDetailTemp As structBuyerShippingDetails In hashShippingDetail.Values
                    If shipDetailTemp.Equals(shipDet) Then
                        'we dont want to get a duplicate buyerdetail to come up. If same structure exists then skip it
                        Continue Do
                    End If
                Next

                shippingDetailStr = shipDet.phone & "; " & shipDet.name & "; " & IIf(shipDet.taxRegNo = "", "", shipDet.taxRegNo & "; ") & shipDet.address.Replace(vbNewLine, " ") & ";"

                If Not hashShippingDetail.ContainsKey(shippingDetailStr) Then
                    hashShippingDetail.Add(shippingDetailStr, shipDet)
                    cmbShippingList.Items.Add(shippingDetailStr)
                End If
            Loop

        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            dbOps.closeDatabase()
        End Try
    End Sub

    ''' <summary>
    ''' Bound to both the Continue button and its menu item. Each validation below that the user
    ''' declines returns focus to the field concerned and leaves the form open.
    ''' </summary>
    Private Sub cmdContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdContinue.Click, ContinueToolStripMenuItem.Click
        'this code is to check if state code is properly assigned to buyer details and bill is getting out with proper state details
        If isGSTIndiaOn Then
            Dim buyerGstStateCode As String = ""
            Dim buyerAddrStateCode As String = returnStateCode(txtBuyerAddress.Text)

            ' An address whose state returnStateCode cannot recognise needs the user's
            ' confirmation to continue. Answering No sends the cursor back to the address.
            If buyerAddrStateCode = "" Then
                If MsgBox(convertToSecondryLanguage("1336"), MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, convertToSecondryLanguage("1548")) = MsgBoxResult.No Then
                    'this is to check if buyer has not added his address in the given format form then show user the format and state code for entering in input
                    txtBuyerAddress.Focus()
                    Exit Sub
                End If
            End If

            If pnlCustomerType.Visible = True Then
                ' The check is on the displayed label, not the key, so text typed into the combo
                ' that matches no enabled label is refused.
                If custTypeHashMap.ContainsValue(cmbCustType.Text) = False Then
                    showMessageBox("Customer type doesnt exists", MessageBoxButtons.OK Or MessageBoxIcon.Exclamation, _msgBoxOperationFailed, "")
                    cmbCustType.Focus()
                    Exit Sub
                End If
            End If

            ' A blank tax number skips GSTIN validation, so buyerGstStateCode stays empty and no
            ' state is appended to the address below.
            If txtBuyerTaxRegnNo.Text.Trim() = "" Then
            Else
                'this is to check if buyer tax regn no is in correct format or not. its doing baisc checks of around 12 characters and mix of numbers and alphabets.
                If isValidGSTIN(txtBuyerTaxRegnNo.Text.Trim()) = False Then
                    If MsgBox(convertToSecondryLanguage(1070) & vbNewLine & convertToSecondryLanguage("1548"), MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, convertToSecondryLanguage("1548")) = MsgBoxResult.No Then
                        txtBuyerTaxRegnNo.Focus()
                        Exit Sub
                    End If
                End If

                ' The state code is taken from the GSTIN even when the user chose to continue with
                ' a GSTIN that failed isValidGSTIN.
                buyerGstStateCode = returnStateCodeFromGSTIN(txtBuyerTaxRegnNo.Text.Trim())

                'this section is just to confirm with the user if the stateCodes of buyerAddress and buyerGSTIN are not matching
                If buyerAddrStateCode <> "" AndAlso buyerGstStateCode <> "" AndAlso buyerAddrStateCode <> buyerGstStateCode Then
                    If MsgBox(String.Format(convertToSecondryLanguage("1167"), buyerAddrStateCode) & vbNewLine & convertToSecondryLanguage("1034"), MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, convertToSecondryLanguage("1548")) = MsgBoxResult.No Then
                        'this is to check if buyer has not added his gstin in correct state code as per his billing address, he will have to reenter the details
                        txtBuyerTaxRegnNo.Focus()
                        Exit Sub
                    End If
                End If

            End If

            ' When only the GSTIN gives a state, that state's name is added to the address: on a
            ' new line if the address has text, otherwise as the whole address.
            If buyerAddrStateCode = "" AndAlso buyerGstStateCode <> "" Then
                txtBuyerAddress.Text = txtBuyerAddress.Text + IIf(txtBuyerAddress.Text.Trim <> "", vbNewLine, "") + returnOnlyStateGivenStateCode(buyerGstStateCode)
            End If

            Dim continueWithInvalidNumber As Boolean = False

            ' The phone is checked only when a payment link is requested. An invalid number can
            ' still be kept by answering Yes.
            If chkCreateOnlinePaymentLink.Checked Then
                'Only in India we are allowing payement of full taxInv amount. So in non-GST country we will skip the GSTIN validation.
                continueWithInvalidNumber = Not isValidMobileNumberIndiaOnly(txtBuyerPhno.Text.Trim(), "")
            End If

            If continueWithInvalidNumber Then
                If MsgBox(convertToSecondryLanguage("1338") & vbNewLine & convertToSecondryLanguage("1156"), MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, convertToSecondryLanguage("1548")) = MsgBoxResult.No Then
                    'if user has chosen online payment link for invoice generation then will need to ensure the phone number is in 10 index number format. 
                    'This is to check if buyer phone number is valid can give him option to re-enter number or go ahead with existing number which may not work with paytm (like +929999999999)
                    txtBuyerPhno.Focus()
                    Exit Sub
                End If
            End If
        End If

        ' Results go to frmCreateVoucher's fields, trimmed. The shipping values are whatever the
        ' boxes hold, including values mirrored from the buyer by chkSameDetails.
        frmCreateVoucher.buyerName = Trim(txtBuyerName.Text)
        frmCreateVoucher.buyerPhno = Trim(txtBuyerPhno.Text)
        frmCreateVoucher.buyerAddress = Trim(txtBuyerAddress.Text)
        frmCreateVoucher.buyerTaxRegNo = Trim(txtBuyerTaxRegnNo.Text)
        frmCreateVoucher.shippingName = Trim(txtShippingName.Text)
        frmCreateVoucher.shippingPhno = Trim(txtShippingPhno.Text)
        frmCreateVoucher.shippingAddress = Trim(txtShippingAddress.Text)

        ' A hidden checkbox never requests a link, even if it was left checked.
        frmCreateVoucher.createOnlinePaymentLink = IIf(chkCreateOnlinePaymentLink.Visible, chkCreateOnlinePaymentLink.Checked, False)

        ' SelectedValue is the rate type key, such as "Rate1", not the label the user sees. An
        ' empty combo text sends an empty rate type.
        If cmbCustType.Text = "" Then
            frmCreateVoucher.rateTypeForMultiplePricing = ""
        Else
            frmCreateVoucher.rateTypeForMultiplePricing = cmbCustType.SelectedValue
        End If

        ' DialogResult is set before closing so the caller reads OK after the form is disposed.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub updateSelectedCountryInAddress()
        ' Appends the chosen country to each address with a space, but only if the country is a
        ' listed item and the address does not already contain its name anywhere. A country
        ' already present is never added twice.
        If isVATGCCOn Then
            'updates the address with the selected country
            If cmbCountryList.Items.Contains(cmbCountryList.Text) Then
                If txtBuyerAddress.Text.Contains(cmbCountryList.Text) Then

                Else
                    txtBuyerAddress.Text = txtBuyerAddress.Text + " " + cmbCountryList.Text
                End If
            End If

            If cmbShippingCountryList.Items.Contains(cmbShippingCountryList.Text) Then
                If txtShippingAddress.Text.Contains(cmbShippingCountryList.Text) Then

                Else
                    txtShippingAddress.Text = txtShippingAddress.Text + " " + cmbShippingCountryList.Text
                End If
            End If
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click, ExitToolStripMenuItem.Click
        ' Nothing is written back to frmCreateVoucher. The caller only sees DialogResult.Cancel.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub frmBuyerDetails_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        adjustForm(Me, False, True)
    End Sub

    Private Sub txtBuyerTaxRegnNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBuyerTaxRegnNo.KeyPress
        ' The upper-case character replaces the selection, and Handled stops the original
        ' lower-case key. Typing "a" therefore inserts "A" at the caret.
        If Char.IsLower(e.KeyChar) Then
            'this is to convert any valid entry in lowercase to uppercase. Have seen tax number written in lowerc. for this it will show as invalid. so we will convert and make it upper
            txtBuyerTaxRegnNo.SelectedText = Char.ToUpper(e.KeyChar)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Runs on any buyer field change and on ticking chkSameDetails. While the box is checked,
    ''' every buyer edit is copied at once into the shipping phone, name, country and address.
    ''' </summary>
    Private Sub copyBuyerDetailsToShippingDetails(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBuyerName.TextChanged, txtBuyerAddress.TextChanged, txtBuyerPhno.TextChanged, cmbCountryList.TextChanged, cmbCountryList.SelectedIndexChanged, txtBuyerTaxRegnNo.TextChanged, chkSameDetails.CheckedChanged
        If chkSameDetails.Checked Then
            txtShippingPhno.Text = txtBuyerPhno.Text
            txtShippingName.Text = txtBuyerName.Text

            ' A listed country is selected as an item. Otherwise its text is copied as typed.
            If cmbShippingCountryList.Items.Contains(cmbCountryList.Text) Then
                cmbShippingCountryList.SelectedItem = cmbCountryList.Text
            Else
                cmbShippingCountryList.Text = cmbCountryList.Text
            End If

            txtShippingAddress.Text = txtBuyerAddress.Text
        End If

        ' Editing the tax number hides the earlier correct/invalid icons, which described the
        ' previous number.
        If TypeOf sender Is TextBox AndAlso CType(sender, TextBox).Name = txtBuyerTaxRegnNo.Name Then
            'this is to hide the buyr taxnumber validation state on modifying the number
            pbCorrect.Visible = False
            pbInvalid.Visible = False
        End If
    End Sub

    Private Sub control_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtBuyerName.GotFocus, txtBuyerAddress.GotFocus, txtBuyerPhno.GotFocus, cmbCountryList.GotFocus, txtBuyerTaxRegnNo.GotFocus, chkSameDetails.GotFocus, txtShippingPhno.GotFocus, txtShippingName.GotFocus, cmbShippingCountryList.GotFocus, txtShippingAddress.GotFocus, cmbBuyerList.GotFocus, cmbShippingList.GotFocus, cmbCustType.GotFocus, chkCreateOnlinePaymentLink.GotFocus
        controlGotFocus(sender)
    End Sub

    Private Sub control_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtBuyerName.LostFocus, txtBuyerAddress.LostFocus, txtBuyerPhno.LostFocus, cmbCountryList.LostFocus, txtBuyerTaxRegnNo.LostFocus, chkSameDetails.LostFocus, txtShippingPhno.LostFocus, txtShippingName.LostFocus, cmbShippingCountryList.LostFocus, txtShippingAddress.LostFocus, cmbBuyerList.LostFocus, cmbShippingList.LostFocus, cmbCustType.LostFocus, chkCreateOnlinePaymentLink.LostFocus
        controlLostFocus(sender)
    End Sub

    Private Sub control_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtBuyerName.KeyDown, cmbCountryList.KeyDown, txtShippingName.KeyDown, cmbShippingCountryList.KeyDown, cmbBuyerList.KeyDown, cmbShippingList.KeyDown
        ' Enter moves to the next tab stop and Shift+Enter to the previous one, wrapping at the
        ' ends. SuppressKeyPress keeps the Enter key from reaching the control itself.
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, False, True, True, True)
            e.Handled = True
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, True, True, True, True)
            e.Handled = True
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub txtAddress_keydown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtBuyerAddress.KeyDown, txtBuyerTaxRegnNo.KeyDown, txtShippingAddress.KeyDown, cmbCustType.KeyDown
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            ' Under GST, Shift+Enter from the buyer address steps back to the customer type when
            ' it is shown, otherwise to the tax number. From the customer type it steps back to
            ' the tax number. These jumps leave the key unhandled.
            If pnlGstin.Visible AndAlso TypeOf sender Is TextBox AndAlso CType(sender, TextBox).Name = txtBuyerAddress.Name Then
                If pnlCustomerType.Visible = True Then
                    cmbCustType.Focus()
                Else
                    txtBuyerTaxRegnNo.Focus()
                End If
            ElseIf pnlCustomerType.Visible = True AndAlso TypeOf sender Is ComboBox AndAlso CType(sender, ComboBox).Name = cmbCustType.Name Then
                txtBuyerTaxRegnNo.Focus()
            Else
                Me.SelectNextControl(sender, False, True, True, True)
                e.Handled = True
                e.SuppressKeyPress = True
            End If
        ElseIf e.KeyCode = Keys.Enter AndAlso e.Modifiers = Keys.Control Then
            ' Ctrl+Enter clears any selected text in the box instead of moving focus.
            Dim ctrlTextBox As TextBox = TryCast(sender, TextBox)
            If ctrlTextBox IsNot Nothing Then ctrlTextBox.SelectedText = ""
            e.Handled = True
        ElseIf e.KeyCode = Keys.Enter Then
            If TypeOf sender Is TextBox AndAlso CType(sender, TextBox).Name = txtBuyerTaxRegnNo.Name Then
                'if user presses enter in the buyerTaxRegnNo then will shift focus to the validateTaxNo button
                Me.SelectNextControl(lblValidateGST, True, True, True, True)
                e.Handled = True
                e.SuppressKeyPress = True
            Else
                Me.SelectNextControl(sender, True, True, True, True)
                e.Handled = True
                e.SuppressKeyPress = True
            End If
        End If

        ' Every Enter variant in these boxes, including one in the shipping address or customer
        ' type, refreshes the state code label from the buyer address.
        If e.KeyCode = Keys.Enter Then
            fetchStateCodeFromAddress()
        End If
    End Sub

    Private Sub txtBuyerPhno_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtBuyerPhno.KeyDown
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, False, True, True, True)
            e.Handled = True
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = Keys.Enter Then
            'this is here to enable searchByPhoneNumber and searchNewBuyer only for boxes like Sales, Credit Note, Debit Note where buyer will not be re-entered and can be searched directly
            fetchBuyerDetailsFromPhoneNumber()
            Me.SelectNextControl(sender, True, True, True, True)
            e.Handled = True
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub txtShippingPhno_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtShippingPhno.KeyDown
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, False, True, True, True)
            e.Handled = True
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = Keys.Enter Then
            'this is here to enable searchByPhoneNumber and searchNewBuyer only for boxes like Sales, Credit Note, Debit Note where buyer will not be re-entered and can be searched directly
            fetchShippingDetailsFromPhoneNumber()
            Me.SelectNextControl(sender, True, True, True, True)
            e.Handled = True
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub chkSameDetails_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles chkSameDetails.KeyDown
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, False, True, True, True)
            e.Handled = True
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = Keys.Enter Then
            'this is here to enable searchByPhoneNumber and searchNewBuyer only for boxes like Sales, Credit Note, Debit Note where buyer will not be re-entered and can be searched directly
            If chkSameDetails.Checked Then
                If chkCreateOnlinePaymentLink.Visible Then
                    chkCreateOnlinePaymentLink.Focus()
                Else
                    cmdContinue.Focus()
                End If
            ElseIf searchByPhoneNumber Then
                ' In phone-search mode the shipping entry starts at the shipping phone, so Enter
                ' there can fill the rest.
                txtShippingPhno.Focus()
            Else
                Me.SelectNextControl(sender, True, True, True, True)
                e.Handled = True
                e.SuppressKeyPress = True
            End If

        End If
    End Sub

    Private Sub chkCreateOnlinePaymentLink_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles chkCreateOnlinePaymentLink.KeyDown
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            ' Going back from the payment link while shipping is mirrored lands on chkSameDetails
            ' rather than on the mirrored shipping fields.
            If chkSameDetails.Checked Then
                chkSameDetails.Focus()
            Else
                Me.SelectNextControl(sender, False, True, True, True)
                e.Handled = True
                e.SuppressKeyPress = True
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, True, True, True, True)
            e.Handled = True
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub cmbBuyerList_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbBuyerList.TextChanged
        Dim txtString As String = cmbBuyerList.Text.Trim()
        ' Only an exact match of a whole list string, after trimming, copies details into the
        ' buyer fields. Partially typed text changes nothing.
        If cmbBuyerList.Items.Contains(txtString) AndAlso Not IsNothing(hashBuyerDetail) AndAlso hashBuyerDetail.ContainsKey(txtString) Then
            Dim buyerDetail As structBuyerShippingDetails = hashBuyerDetail(txtString)

            txtBuyerName.Text = buyerDetail.name
            txtBuyerPhno.Text = buyerDetail.phone
            txtBuyerAddress.Text = buyerDetail.address
            txtBuyerTaxRegnNo.Text = buyerDetail.taxRegNo
        End If
    End Sub

    Private Sub cmbShippingList_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbShippingList.TextChanged
        Dim txtString As String = cmbShippingList.Text.Trim
        ' Copies shipping details only on an exact list-string match. The phone, name and address
        ' come from the stored structure.
        If cmbShippingList.Items.Contains(txtString) AndAlso Not IsNothing(hashShippingDetail) AndAlso hashShippingDetail.ContainsKey(txtString) Then
            Dim shippingDetail As structBuyerShippingDetails = hashShippingDetail(txtString)

            txtShippingName.Text = shippingDetail.name
            txtShippingPhno.Text = shippingDetail.phone
            txtShippingAddress.Text = shippingDetail.address
        End If
    End Sub

    Private Sub lblValidateGST_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lblValidateGST.LinkClicked
        Dim validateOnGstnWebsite As Boolean = False

        ' With plan_id 1 no online lookup is made, and the public GST taxpayer search page is
        ' opened directly.
        If My.Settings.plan_id = 1 Then
            'if customer is a free user go and validate the details on gstn website
            'not allowing search to proceed for price and bill as this info should be restricted to paid users
            validateOnGstnWebsite = True
        Else
            Dim log As New LogFile
            Dim dbOps As New AppDataHelper()
            Me.Cursor = Cursors.WaitCursor

            Try
                dbOps.openDatabase("")
                Dim validateDataFound As Boolean = False
                Dim validateWsFault As Boolean = False
                Dim invalidGSTIN As Boolean = False

                ' Returns whether data was found and sets the flags for a service fault and an
                ' invalid GSTIN. The branches below check them in order: found, fault, invalid,
                ' otherwise the invalid icon.
                validateDataFound = dbOps.onlineValidateGSTIN(txtBuyerTaxRegnNo.Text.Trim(), validateWsFault, invalidGSTIN, "", "", "", "", "", "", "")

                ' The cursor is reset before any message box appears and again in Finally, so it
                ' never stays busy after an exception.
                Me.Cursor = Cursors.Default
                pbCorrect.Visible = False
                pbInvalid.Visible = False

                If validateDataFound Then
                    'this is to show validate correct data to user
                    pbCorrect.Visible = True
                ElseIf validateWsFault Then
                    'this is to check if other backend count is over or data is not found inside backend then will go ahead and populate values
                    If MsgBox(String.Format(convertToSecondryLanguage("1170"), 50.ToString()) & vbNewLine & convertToSecondryLanguage("1169") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1170", BuyerDetails_FormCode), MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, _msgBoxOperationFailed) = MsgBoxResult.Yes Then
                        validateOnGstnWebsite = True
                    End If
                ElseIf invalidGSTIN Then
                    'this is to show message saying invalid GSTIN number and ask if user wants to validate gstin on gstin website.
                    If MsgBox(convertToSecondryLanguage("1168") & vbNewLine & convertToSecondryLanguage("1169") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1170", BuyerDetails_FormCode), MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, _msgBoxOperationFailed) = MsgBoxResult.Yes Then
                        validateOnGstnWebsite = True
                    End If
                Else
                    pbInvalid.Visible = True
                End If
            Catch ex As Exception
                log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
            Finally
                dbOps.closeDatabase()
                Me.Cursor = Cursors.Default
            End Try
        End If

        If validateOnGstnWebsite Then
            Dim obj As New AppReports()
            ' Opens the public GST taxpayer search page through AppReports.displayInIE after
            ' either the plan check or the user's Yes.
            obj.displayInIE("https://services.gst.gov.in/services/searchtp")
        End If
    End Sub

    Private Sub btnAcceptOnlinePayment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcceptOnlinePayment.Click
        ' Records the user's interest, then shows online payment setup modally. On OK,
        ' showPaymentLinkChoice re-reads the settings so the link checkbox can replace the button.
        sendAnalytics("OnlinePayments", "Interested", "")
        If frmOnlineInvoicePayment.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            showPaymentLinkChoice()
        End If
    End Sub

    ''' <summary>
    ''' The payment link box, or the offer to set online payment up; voucher entry calls it too before it shows this screen.
    ''' </summary>
    Public Sub showPaymentLinkChoice()
        'this is to hide the chkCreateOnlinePaymentLink field if user has not configured the environment.
        If My.Settings.onlinePaymentMode <> "None" AndAlso My.Settings.onlinePaymentUserId <> "" AndAlso My.Settings.onlinePaymentPassword <> "" Then
            ' Offered only when a mode other than "None" is set and both user id and password are
            ' non-empty. The checkbox then starts at the preferred setting.
            chkCreateOnlinePaymentLink.Visible = True
            btnAcceptOnlinePayment.Visible = False
            chkCreateOnlinePaymentLink.Checked = My.Settings.onlinePaymentPreferredMode
        Else
            ' Without a configured payment account the checkbox is hidden and unchecked, so
            ' cmdContinue_Click skips the payment phone check and passes False.
            chkCreateOnlinePaymentLink.Visible = False
            btnAcceptOnlinePayment.Visible = True
            chkCreateOnlinePaymentLink.Checked = False
        End If
    End Sub
End Class
