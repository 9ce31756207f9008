' Sets up the transaction-settings form and lets it register or update a single invoice series
' with a remote service. On load, every control is filled from My.MySettings.Default. One database
' connection then fills the default cash/bank account, sales account and warehouse combo boxes. It
' also fills checked lists of manufacturing templates and salespeople, unticking names found in
' saved JSON exclusion lists. After the connection closes, the multi-pricing and single-series
' CheckedChanged handlers are re-run so dependent controls match the loaded values, and translated
' captions are applied last. registerCompanyForSingleSeries posts a JSON request to one of two
' service URLs and turns the reply's "error" field into a Boolean.
Imports Newtonsoft.Json.Linq
Partial Public Class frmTransactionSettings
    Inherits System.Windows.Forms.Form

    Private Sub frmTransactionSettings_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' Each caption comes from a translated template whose {0} and {1} placeholders are filled
        ' at run time from the main menu heading or header settings, so renamed documents show up
        ' in these captions.
        chkDisplayFilterOptionInDeliveryNote.Text = String.Format(convertToSecondryLanguage("display_filter_options_in_{0}"), frmNewMainMenu.txtDeliveryNoteHeading.Text)
        chkDisplayWarningForDuplicateInvoiceNumber.Text = String.Format(convertToSecondryLanguage("display_warning_for_duplicate_{0}_{1}"), My.MySettings.Default.Header_PurchaseOrderNo, My.MySettings.Default.Header_SupplierInvoiceNo)
        lblDefaultWarehouseForCreatingInvoice.Text = String.Format(convertToSecondryLanguage("default_{0}_for_creating_invoice"), My.MySettings.Default.ItemTable_Warehouse)

        chkEnablePOS.Checked = My.MySettings.Default.TransactionSettings_EnablePOS
        chkDisplayColOfRateInc.Checked = My.MySettings.Default.DisplayColumnOfRateInclusiveOfTax
        chkDisplayColOfDiscountAmount.Checked = My.MySettings.Default.DisplayColumnOfDiscountAmount

        chkDisplayConfirmationMsgBeforeDeletingItem.Checked = My.MySettings.Default.DisplayWarningWhileDeletingItemInInvoice
        chkDisplayFilterOptionInDeliveryNote.Checked = My.MySettings.Default.DisplayFilterOptionsInDeliveryNote
        chkDisplayNegativeUnitWarning.Checked = My.MySettings.Default.DisplayNegativeInventoryWarning
        chkEnableAutoRoundoff.Checked = My.MySettings.Default.EnableAutoRoundoff
        chkEnableNepaliDate.Checked = My.MySettings.Default.DisplayNepaliDate
        chkIncreaseQuantityWhileAddingSameItem.Checked = My.MySettings.Default.IncreaseQuantityWhileAddingSameItemToolStripMenuItem
        chkPrintInvoiceAfterVoucherEntry.Checked = My.MySettings.Default.PrintInvoiceAfterVoucherEntry
        chkViewInvoiceAfterVoucherEntry.Checked = My.MySettings.Default.ViewInvoiceAfterVoucherEntryToolStripMenuItem
        chkDisplayWarningForDuplicateInvoiceNumber.Checked = My.MySettings.Default.TransactionSettings_DisplayWarningForDuplicateRefNo
        chkFocusOnItems.Checked = My.MySettings.Default.TransactionSettings_StartWithFocusOnItems

        chkDisplayPOSCashTender.Checked = My.MySettings.Default.TransactionSettings_DisplayPOSCashTender

        chkMfgJournalRatePrefrence.Checked = My.MySettings.Default.TransactionSetting_MfgJurnalRatePreference
        chkFetchPurchaseRateWhileConvertingPurchaseToSale.Checked = My.MySettings.Default.Transactionsettings_FetchPurchaseRateWhileConvertingPurchaseToSale
        ' Three exclusive options for the default voucher date. The current-date flag wins when
        ' both saved flags are True. The calendar is set only in the custom-date case, so
        ' otherwise it keeps its designer value. Last voucher date is the fallback when neither
        ' flag is set.
        If My.MySettings.Default.UseCurrentDateAsDefaultTransactionDate Then
            optUseCurrentDateAsDefaultVoucherDate.Checked = True
        ElseIf My.MySettings.Default.TransactionSettings_UseCustomDate Then
            optUseCustomDate.Checked = True
            calCustomDateForVouchers.Value = My.MySettings.Default.TransactionSettings_CustomDate
        Else
            optUseLastVoucherDate.Checked = True
        End If

        ' Each branch sets both radio buttons, so exactly one is ticked whatever the designer
        ' defaults were.
        If My.MySettings.Default.UseAccountMasterDetails Then
            rdoUseAccountDetails.Checked = True
            rdoUseLastVoucherDetails.Checked = False
        Else
            rdoUseAccountDetails.Checked = False
            rdoUseLastVoucherDetails.Checked = True
        End If

        If My.MySettings.Default.TransactionSettings_EnablePartyWiseItemRate Then
            optPartyWiseItemRateDiscount.Checked = True
            optItemDefaultRateDiscount.Checked = False
        Else
            optPartyWiseItemRateDiscount.Checked = False
            optItemDefaultRateDiscount.Checked = True
        End If

        chkAllowModificationOfRate.Checked = My.MySettings.Default.TransactionSettings_AllowAdminToModifySubTotal
        chkDisplayZeroRateZeroQtyWarning.Checked = My.MySettings.Default.TransactionSettings_DisplayZeroRateZeroQtyWarning
        chkDisplayWarningForSalesPriceLessThanPurchasePrice.Checked = My.MySettings.Default.TransactionSettings_DisplayLowSalePriceWarning

        chkDeleteTransactionPassword.Checked = My.MySettings.Default.TrasactionSettings_UsePasswordForDeleting
        ' The password is kept encrypted; one saved as typed, before it was, shows as it is.
        Try
            ' A value that fails to decrypt raises an exception, and the Catch then shows the
            ' stored text unchanged.
            txtDeleteTransationPassword.Text = New Simple3Des(SIMPLE_3DES_PASSWORD_FOR_SETTINGS_FILE).DecryptData(My.MySettings.Default.TransactionSettings_PasswordForDeletingTransaction)
        Catch
            txtDeleteTransationPassword.Text = My.MySettings.Default.TransactionSettings_PasswordForDeletingTransaction
        End Try

        ' The batch-as-barcode option is shown and loaded only when batch/expiry tracking is on.
        ' Otherwise its Checked state is forced to False, and its Visible state stays as the
        ' designer left it.
        If My.MySettings.Default.ItemTable_EnableBatchExpiry Then
            chkUseBatchASBarcode.Visible = True
            chkUseBatchASBarcode.Text = "Use " & My.MySettings.Default.ItemTable_BatchLabel & " Column As Barcode"
            chkUseBatchASBarcode.Checked = My.MySettings.Default.UseBatchColumnAsBarcode
        Else
            chkUseBatchASBarcode.Checked = False
        End If

        chkEnableMultiplePricing.Checked = My.MySettings.Default.TransactionSettings_enableMultiRate
        chkEnableRateType1.Checked = My.MySettings.Default.TransactionSettings_enableRateType1
        txtRateType1.Text = My.MySettings.Default.TransactionSettings_lableRateType1
        chkEnableRateType2.Checked = My.MySettings.Default.TransactionSettings_enableRateType2
        txtRateType2.Text = My.MySettings.Default.TransactionSettings_lableRateType2
        chkEnableRateType3.Checked = My.MySettings.Default.TransactionSettings_enableRateType3
        txtRateType3.Text = My.MySettings.Default.TransactionSettings_lableRateType3
        chkEnableRateType4.Checked = My.MySettings.Default.TransactionSettings_enableRateType4
        txtRateType4.Text = My.MySettings.Default.TransactionSettings_lableRateType4
        chkEnableQuickReceipt.Checked = My.MySettings.Default.TransactionSettings_enableQuickReceipt

        ' All list loading shares one connection that Finally always closes. An exception at any
        ' step skips the remaining lists and is logged rather than rethrown, so the form still
        ' opens with some controls left as they were.
        Dim thisConnection As New AppDataHelper
        Try
            thisConnection.openDatabase("")
            Dim dtRead As SQLite.SQLiteDataReader = Nothing

            ' Only accounts whose a_type is exactly one of the two literal values are listed. The
            ' values are fixed constants, not user input.
            thisConnection.selectFromDatabase(String.Format("SELECT aname FROM account_detail WHERE a_type IN ('{0}','{1}')", "Cash-in-hand", "Bank A/Cs"), dtRead, Nothing)
            cmbDefaultAccountForInvoice.Items.Clear()
            ' The blank item at index 0 means "no default". If the saved name is no longer among
            ' the accounts, SelectedIndex 0 selects it. For example, a saved account that was
            ' later deleted loads as blank.
            cmbDefaultAccountForInvoice.Items.Add("")
            While dtRead.Read
                cmbDefaultAccountForInvoice.Items.Add(dtRead.Item("aname").ToString)
            End While

            If cmbDefaultAccountForInvoice.Items.Contains(My.MySettings.Default.TransactionSettings_DefaultAccountForCreatingInvoice) Then
                cmbDefaultAccountForInvoice.Text = My.MySettings.Default.TransactionSettings_DefaultAccountForCreatingInvoice
            Else
                cmbDefaultAccountForInvoice.SelectedIndex = 0
            End If


            ' The reader is reset before each helper call, because each call supplies its own
            ' reader through this ByRef argument.
            dtRead = Nothing
            thisConnection.getAccountListGivenGroupName("Sales A/C", dtRead)
            cmbDefaultSalesAccount.Items.Clear()
            cmbDefaultSalesAccount.Items.Add("")
            While dtRead.Read
                cmbDefaultSalesAccount.Items.Add(dtRead.Item("aname").ToString)
            End While

            If cmbDefaultSalesAccount.Items.Contains(My.MySettings.Default.TransactionSettings_DefaultSalesAccount) Then
                cmbDefaultSalesAccount.Text = My.MySettings.Default.TransactionSettings_DefaultSalesAccount
            Else
                cmbDefaultSalesAccount.SelectedIndex = 0
            End If

            dtRead = Nothing
            ' Warehouse names are read from the w_name column. The same blank-first rule as the
            ' account lists then picks the selection.
            thisConnection.getWarehouseTable(dtRead, True)
            cmbDefaultWarehouseForCreatingInvoice.Items.Clear()
            cmbDefaultWarehouseForCreatingInvoice.Items.Add("")
            While dtRead.Read
                cmbDefaultWarehouseForCreatingInvoice.Items.Add(dtRead.Item("w_name").ToString)
            End While

            If cmbDefaultWarehouseForCreatingInvoice.Items.Contains(My.MySettings.Default.TransactionSettings_DefaultWarehouseForCreatingInvoice) Then
                cmbDefaultWarehouseForCreatingInvoice.Text = My.MySettings.Default.TransactionSettings_DefaultWarehouseForCreatingInvoice
            Else
                cmbDefaultWarehouseForCreatingInvoice.SelectedIndex = 0
            End If

            ' The result is kept in isManufacturingEnabled, which is not local to this method. The
            ' template list is built only when this is True.
            isManufacturingEnabled = thisConnection.isManufacturing
            If isManufacturingEnabled Then
                lstMfgTemplate.Items.Clear()
                dtRead = Nothing
                thisConnection.getManufacturingTemplate(dtRead)

                While dtRead.Read
                    ' Blank template names are skipped, so the list never holds an empty entry.
                    If dtRead.Item("mfgTemplateName").ToString = "" Then

                    Else
                        lstMfgTemplate.Items.Add(dtRead.Item("mfgTemplateName").ToString)
                    End If
                End While

                If lstMfgTemplate.Items.Count > 0 Then
                    lblMfgTemplate.Visible = True
                    lstMfgTemplate.Visible = True
                    ' The saved setting is a JSON array of template names to leave unticked. An
                    ' empty setting keeps this list empty, so every template is ticked.
                    Dim TransactionSettings_ManufacturingTemplateNotToInclude As New ArrayList
                    If My.MySettings.Default.TransactionSettings_ManufacturingTemplateNotToInclude <> "" Then
                        ' Invalid JSON here throws into the outer Catch, which also skips the
                        ' salesperson list below.
                        TransactionSettings_ManufacturingTemplateNotToInclude = DirectCast(Newtonsoft.Json.JsonConvert.DeserializeObject(My.MySettings.Default.TransactionSettings_ManufacturingTemplateNotToInclude.ToString).ToObject(Of ArrayList)(), ArrayList)
                    End If
                    ' Example: with templates Bread and Cake and a saved value of ["Bread"], Bread
                    ' is unticked and Cake is ticked.
                    For count As Integer = 0 To lstMfgTemplate.Items.Count - 1
                        If Not IsNothing(TransactionSettings_ManufacturingTemplateNotToInclude) AndAlso TransactionSettings_ManufacturingTemplateNotToInclude.Contains(lstMfgTemplate.Items.Item(count).ToString) Then
                            lstMfgTemplate.SetItemChecked(count, False)
                        Else
                            lstMfgTemplate.SetItemChecked(count, True)
                        End If
                    Next
                Else
                    lblMfgTemplate.Visible = False
                    lstMfgTemplate.Visible = False
                End If
            Else
                lblMfgTemplate.Visible = False
                lstMfgTemplate.Visible = False
            End If
            ' Salesperson names are loaded only while the main menu's salesperson option is
            ' ticked, read from that form at load time.
            If frmNewMainMenu.EnableSalespersonInInvoiceToolStripMenuItem.Checked Then
                lstSalesPersonNames.Items.Clear()
                dtRead = Nothing
                thisConnection.findListOfSalesPerson(dtRead)

                While dtRead.Read
                    ' Rows with an empty detail4 are skipped, just as blank template names are.
                    If dtRead.Item("detail4").ToString = "" Then

                    Else
                        lstSalesPersonNames.Items.Add(dtRead.Item("detail4").ToString)
                    End If
                End While

                ' Despite its name, this list holds the names read from
                ' TransactionSettings_SalespersonNotToDisplay, and those names are unticked.
                ' Unlike the template list, tick states are set before visibility is decided, but
                ' the loop does nothing when the list is empty.
                Dim TransactionSettings_SalesPersonToInclude As New ArrayList
                If My.MySettings.Default.TransactionSettings_SalespersonNotToDisplay <> "" Then
                    TransactionSettings_SalesPersonToInclude = DirectCast(Newtonsoft.Json.JsonConvert.DeserializeObject(My.MySettings.Default.TransactionSettings_SalespersonNotToDisplay.ToString).ToObject(Of ArrayList)(), ArrayList)
                End If
                For count As Integer = 0 To lstSalesPersonNames.Items.Count - 1
                    If Not IsNothing(TransactionSettings_SalesPersonToInclude) AndAlso TransactionSettings_SalesPersonToInclude.Contains(lstSalesPersonNames.Items.Item(count).ToString) Then
                        lstSalesPersonNames.SetItemChecked(count, False)
                    Else
                        lstSalesPersonNames.SetItemChecked(count, True)
                    End If
                Next
                If lstSalesPersonNames.Items.Count > 0 Then
                    lblSalesPerson.Visible = True
                    lstSalesPersonNames.Visible = True
                Else
                    lblSalesPerson.Visible = False
                    lstSalesPersonNames.Visible = False
                End If
            Else
                lblSalesPerson.Visible = False
                lstSalesPersonNames.Visible = False
            End If

        Catch ex As Exception
            Dim errlog As New LogFile
            ' The logged message wraps the exception text between two translated lines and uses
            ' the caption "Operation Failed".
            errlog.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            thisConnection.closeDatabase()
        End Try

        ' Setting Checked raises CheckedChanged only when the value actually changes. Calling the
        ' handler directly makes its effects apply even when the saved value equals the designer
        ' default.
        chkEnableMultiplePricing_CheckedChanged(Nothing, Nothing)

        ' In web mode, or for a GCC VAT company in Saudi Arabia, single-series invoicing is forced
        ' on and its panel hidden. The country is compared in upper case, so any casing of the
        ' name matches. Otherwise the saved value is shown, and only an admin can change it.
        If isBKWebModeEnabled OrElse (is_VAT_GCC_Company AndAlso My.MySettings.Default.Country.ToUpper = "SAUDI ARABIA") Then
            pnlEnableSingleSeriesInvoice.Visible = False
            chkEnableSingleSeriesInvoicing.Checked = True
        Else
            pnlEnableSingleSeriesInvoice.Visible = True
            chkEnableSingleSeriesInvoicing.Checked = My.MySettings.Default.Enable_SingleSeries_For_Invoicing
            chkEnableSingleSeriesInvoicing.Enabled = AppUserPermissions.isAdmin
        End If

        ' The sales save button is hidden only in the Saudi GCC VAT case, not in web mode.
        If is_VAT_GCC_Company AndAlso My.MySettings.Default.Country.ToUpper = "SAUDI ARABIA" Then
            btnSaveSales.Visible = False
        End If

        ' Re-run for the same reason as the multi-pricing handler above, passing on the load
        ' event's sender and arguments.
        chkEnableSingleSeriesInvoicing_CheckedChanged(sender, e)
        ' Translation is applied after every control has been filled and shown or hidden.
        loadControlsLanguage(Me)
    End Sub

    Private Sub frmTransactionSettings_Resize(sender As System.Object, e As System.EventArgs) Handles Me.Resize
        adjustForm(Me, False, True)
    End Sub

    ''' <summary>
    ''' Serves both the Cancel button and the Exit menu item. DialogResult is set first so a caller
    ''' of ShowDialog sees Cancel.
    ''' </summary>
    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click, ExitToolStripMenuItem.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub


    ''' <summary>
    ''' Returns True only when the service answers with an "error" field whose text is "false" in
    ''' any letter case. An empty reply, a missing field, any other value or an exception all give
    ''' False. Failures show a message box and are not rethrown. With vType the request updates
    ''' that voucher type's series instead of registering the company.
    ''' </summary>
    Function registerCompanyForSingleSeries(sr_no As String, companyKey As String, seriesName As String, Optional vType As String = "") As Boolean
        Dim response As String = ""
        Dim registrationCompleted As Boolean = False
        Dim thisConnection As New AppDataHelper()
        Dim callAPI As New AppCallLocalAPI
        Dim thisLog As New LogFile
        Try
            ' Example body:
            ' {"col_sr":"invoiceSr","col_sr_no":"5","company_key":"K1","series":"INV"}, where
            ' col_sr is always the fixed text "invoiceSr".
            Dim requestObj As JObject = New JObject(
                New JProperty("col_sr", "invoiceSr"),
                New JProperty("col_sr_no", sr_no),
                New JProperty("company_key", companyKey),
                New JProperty("series", seriesName))
            ' The same empty test on vType chooses the URL below, so v_type is sent only to the
            ' update endpoint.
            If vType <> "" Then requestObj.Add("v_type", vType)

            ' The body is sent by POST as application/json. The reply text is the only input to
            ' the success check.
            response = CommunicateWithAPIs(If(vType = "", urlAPIforRegisteringCompanyForSigleSeries, urlAPIforUpdatingSingleSeries),
                                           "POST",
                                           thisLog,
                                           Nothing,
                                           requestObj.ToString(),
                                           False,
                                           False,
                                           "",
                                           "",
                                           "application/json",
                                           Nothing)

            ' The raw reply is logged before parsing, so a malformed reply can still be seen in
            ' the log.
            thisLog.writetolog("CommunicateWithAPIs response:- " & response, False, False)

            If response <> "" Then
                Dim responseObj As JObject = callAPI.readJsonFromServer(response)
                If (responseObj("error") IsNot Nothing) Then
                    ' A JSON boolean false becomes "False" through ToString and then "false"
                    ' through ToLower, so {"error":false} and {"error":"FALSE"} both succeed,
                    ' while {"error":true} does not.
                    If (responseObj("error").ToString.ToLower = "false") Then
                        registrationCompleted = True
                    End If
                End If
            End If
        Catch ex As Exception
            ' The message ends with an error code built from key "1565" and this form's code. The
            ' function then returns False.
            MsgBox(convertToSecondryLanguage("1565") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1565", TransactionSettings_FormCode), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, _msgBoxOperationFailed)
        End Try
        Return registrationCompleted
    End Function
End Class
