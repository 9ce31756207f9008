' Builds one nested Hashtable that describes a single voucher, read from the local SQLite database
' through AppDataHelper, then turns it into the JSON string that insertVoucher returns. The table
' holds the voucher's header columns and one list per kind of linked row: ledger rows, bills,
' combined vouchers, settled invoices, delivery challans, sales, purchase and service lines, taxes
' and dispatch details. GlobalDefines.isBKWebModeEnabled and several My.Settings item-table flags
' decide which keys are written and what shape they take. A caller may pass an already open
' AppDataHelper; otherwise the function opens its own connection and closes it in Finally. For
' users who are not admins, the JSON is also handed to writeToFile.
Imports Newtonsoft.Json
Imports System.Data.SQLite

Partial Module AppExportImport
    ''' <summary>
    ''' Every value is read into voucher_ht before createJson runs, so the JSON reflects the
    ''' database at call time. deleteDict and cancelReceiptOrPaymentDict are each sent as a
    ''' one-element list. posoVoucherHashTable is added only when it holds entries. If no voucher
    ''' row exists for v_id, the table stays empty and is still passed to createJson.
    ''' </summary>
    Public Function insertVoucher(ByVal v_id As Integer, ByVal ref_doc As String, Optional ByVal arrDeliverChallan_v_id As ArrayList = Nothing, Optional ByVal db As AppDataHelper = Nothing, Optional ByVal deleteDict As Hashtable = Nothing, Optional cancelReceiptOrPaymentDict As Hashtable = Nothing, Optional posoVoucherHashTable As Hashtable = Nothing) As String
        ' Set from the v_type column and used twice: to choose how settled invoices are keyed, and
        ' as the type passed to writeToFile. It stays "" when no voucher row is found.
        Dim vtype As String = ""
        Dim voucher_ht As Hashtable = New Hashtable
        ' Turned false if db was not provided
        Dim db_provided As Boolean = True
        ' db_provided records who owns the connection. Only a helper created here is opened and
        ' closed here; a helper passed in by the caller is used as given and is never closed by
        ' this function.
        If IsNothing(db) Then
            db_provided = False
            db = New AppDataHelper
        End If
        Try
            If Not db_provided Then
                db.openDatabase("")
            End If
            Dim dr_v As SQLiteDataReader = Nothing
            ' getVoucherDetails assigns the reader to dr_v, which starts as Nothing. Only its
            ' first row is read.
            db.getVoucherDetails(v_id, dr_v, Nothing)
            If dr_v.Read() Then

                ' company_key and unique_server_id are added only in web mode with a non-empty
                ' company key; in every other case the JSON has neither key.
                If GlobalDefines.isBKWebModeEnabled AndAlso GlobalDefines.companyKeyForBKWeb <> "" Then
                    Dim v_uid As String = ""
                    voucher_ht.Add("company_key", GlobalDefines.companyKeyForBKWeb)
                    If v_uid <> "" Then
                        ' Do nothing
                    ElseIf Not IsNothing(dr_v("unique_server_id")) AndAlso dr_v("unique_server_id").ToString() <> "" Then
                        v_uid = dr_v("unique_server_id").ToString()
                    Else
                        v_uid = GlobalDefines.getUniqueServerID()
                    End If
                    voucher_ht.Add("unique_server_id", v_uid)
                End If

                ' Hashtable.Add throws on a duplicate key, so each key must be added once. Such an
                ' exception lands in the Catch below, and every key after it is left out of the
                ' JSON.
                voucher_ht.Add("debit", dr_v("debit"))
                voucher_ht.Add("credit", dr_v("credit"))
                voucher_ht.Add("date", dr_v("date"))

                Dim arral_delete As ArrayList = New ArrayList
                ' The delete key is present only when a deleteDict is supplied, and then wraps it
                ' in a single-element list.
                If deleteDict IsNot Nothing Then
                    arral_delete.Add(deleteDict)
                    voucher_ht.Add("delete", arral_delete)
                End If

                voucher_ht.Add("amount", dr_v("amount"))

                voucher_ht.Add("narration", dr_v("narration"))
                vtype = dr_v("v_type")
                voucher_ht.Add("remarks", dr_v("remarks"))
                voucher_ht.Add("v_type", vtype)
                voucher_ht.Add("vch_no", dr_v("vch_no"))
                ' item_mode is read once here. A value of 0 is what adds discount, scheme_name and
                ' (for goods lines) qty_type to the sales, purchase and service lines below.
                Dim item_mode As Integer = dr_v("item_mode")
                voucher_ht.Add("item_mode", item_mode)
                ' doc_path comes from the ref_doc argument, not from the database row.
                voucher_ht.Add("doc_path", ref_doc)
                voucher_ht.Add("ref_no", dr_v("ref_no"))
                voucher_ht.Add("detail1", dr_v("detail1"))
                voucher_ht.Add("detail2", dr_v("detail2"))
                voucher_ht.Add("detail3", dr_v("detail3"))
                voucher_ht.Add("invoice_type", dr_v("invoice_type"))
                voucher_ht.Add("gstIndiaInvoice_type", dr_v("gstIndiaInvoice_type"))
                voucher_ht.Add("detail4", dr_v("detail4"))
                voucher_ht.Add("place_of_supply", dr_v("place_of_supply"))
                voucher_ht.Add("ecom_gstin", dr_v("ecom_gstin"))
                voucher_ht.Add("nature_of_transaction", dr_v("nature_of_transaction"))
                voucher_ht.Add("port_code", dr_v("port_code"))
                voucher_ht.Add("shipping_no", dr_v("shipping_no"))
                voucher_ht.Add("shipping_date", dr_v("shipping_date"))
                voucher_ht.Add("payment_mode", dr_v("payment_mode"))
                voucher_ht.Add("bank_name", dr_v("bank_name"))
                voucher_ht.Add("card_number", dr_v("card_number"))
                voucher_ht.Add("transaction_remarks", dr_v("transaction_remarks"))
                voucher_ht.Add("paid_amount", dr_v("paid_amount"))
                voucher_ht.Add("return_amount", dr_v("return_amount"))
                voucher_ht.Add("detail5", dr_v("detail5"))
                voucher_ht.Add("detail6", dr_v("detail6"))
                voucher_ht.Add("detail7", dr_v("detail7"))
                voucher_ht.Add("detail8", dr_v("detail8"))

                ' Latitude, longitude and v_time_stamp default to zero when the column is NULL or
                ' TryParse fails. For example, a latitude of "12.5" becomes 12.5, while NULL or
                ' "abc" both become 0.
                Dim latitude As Decimal = Decimal.Zero
                Dim longitude As Decimal = Decimal.Zero
                Dim v_time_stamp As Long = 0
                If Not IsDBNull(dr_v("latitude")) Then
                    Decimal.TryParse(dr_v("latitude"), latitude)
                End If
                If Not IsDBNull(dr_v("longitude")) Then
                    Decimal.TryParse(dr_v("longitude"), longitude)
                End If
                If Not IsDBNull(dr_v("v_time_stamp")) Then
                    Long.TryParse(dr_v("v_time_stamp"), v_time_stamp)
                End If
                voucher_ht.Add("latitude", latitude)
                voucher_ht.Add("longitude", longitude)
                voucher_ht.Add("v_time_stamp", v_time_stamp)
                voucher_ht.Add("taxRegNo", dr_v("taxRegNo"))

                voucher_ht.Add("payment_reference", dr_v("payment_reference"))
                voucher_ht.Add("payment_gateway", dr_v("payment_gateway"))
                voucher_ht.Add("payment_link", dr_v("payment_link"))
                voucher_ht.Add("e_invoice_ack_no", dr_v("e_invoice_ack_no"))
                voucher_ht.Add("e_invoice_ack_date", dr_v("e_invoice_ack_date"))
                voucher_ht.Add("e_invoice_irn", dr_v("e_invoice_irn"))
                voucher_ht.Add("e_invoice_signed_invoice", dr_v("e_invoice_signed_invoice"))
                voucher_ht.Add("e_invoice_signed_qrcode", dr_v("e_invoice_signed_qrcode"))

                voucher_ht.Add("buyer_city", dr_v("buyer_city"))
                voucher_ht.Add("buyer_pincode", dr_v("buyer_pincode"))
                voucher_ht.Add("ship_city", dr_v("ship_city"))
                voucher_ht.Add("ship_pincode", dr_v("ship_pincode"))
                ' Added for Vouchers table
                Dim arrL_vendorPayment As ArrayList = New ArrayList
                Dim ht_vendorPayment As Hashtable = Nothing
                Dim dr_details As SQLiteDataReader = Nothing
                ' vouchers_all collects debit, credit, amount and date from each row that
                ' getDetailsFromAllVouchersTableGivenVoucherId returns for this voucher.
                db.getDetailsFromAllVouchersTableGivenVoucherId(v_id, dr_details)
                While dr_details.Read()
                    ht_vendorPayment = New Hashtable
                    ht_vendorPayment.Add("debit", dr_details("debit"))
                    ht_vendorPayment.Add("credit", dr_details("credit"))
                    ht_vendorPayment.Add("amount", dr_details("amount"))
                    ht_vendorPayment.Add("date", dr_details("date"))
                    arrL_vendorPayment.Add(ht_vendorPayment)
                End While
                Dim arrl_cancelReceiptOrPayment As ArrayList = New ArrayList
                ' When a cancellation dict is supplied, the rows just read are dropped.
                ' vouchers_all gets a fresh empty list, and because arrL_vendorPayment then points
                ' at that same list, "bill" below is empty too.
                If cancelReceiptOrPaymentDict IsNot Nothing Then
                    arrl_cancelReceiptOrPayment.Add(cancelReceiptOrPaymentDict)
                    voucher_ht.Add("cancel_voucher", arrl_cancelReceiptOrPayment)

                    arrL_vendorPayment = New ArrayList()
                    voucher_ht.Add("vouchers_all", arrL_vendorPayment)
                Else
                    ' In the normal case vouchers_all keeps the rows. A new list is then filled
                    ' with due_date and amount from getBillDetails and stored under "bill".
                    voucher_ht.Add("vouchers_all", arrL_vendorPayment)
                    arrL_vendorPayment = New ArrayList()
                    ' Load all new bills paid in the Payment
                    dr_details = Nothing
                    db.getBillDetails(v_id, dr_details)
                    Dim ht_billDetail As Hashtable = Nothing
                    While (dr_details.Read())
                        ht_billDetail = New Hashtable
                        ht_billDetail.Add("due_date", dr_details("due_date"))
                        ht_billDetail.Add("amount", dr_details("amount"))
                        arrL_vendorPayment.Add(ht_billDetail)
                    End While
                End If
                voucher_ht.Add("bill", arrL_vendorPayment)

                'For Receipt or Payment CombinedVouchers
                arrL_vendorPayment = New ArrayList
                dr_details = Nothing
                ' Unlike the other getters, this one returns its reader rather than assigning a
                ' passed-in one.
                dr_details = db.getDetailsFromCombinedVoucherTableGivenVoucherId(v_id, True, Nothing)
                Dim ht_combinedVoucher As Hashtable = Nothing
                While dr_details.Read()
                    ht_combinedVoucher = New Hashtable
                    ht_combinedVoucher.Add("debit", dr_details("debit"))
                    ht_combinedVoucher.Add("credit", dr_details("credit"))
                    ht_combinedVoucher.Add("amount", dr_details("amount"))
                    arrL_vendorPayment.Add(ht_combinedVoucher)
                End While
                voucher_ht.Add("combined_vouchers", arrL_vendorPayment)

                arrL_vendorPayment = New ArrayList
                ' Load all new bills paid in the Payment/Receipt
                dr_details = Nothing
                ' bill_receipt_payment lists the invoices this voucher settles, each with the
                ' amount applied.
                db.getInvoiceDetailsGivenReceiptNo(v_id, dr_details)
                Dim ht_ReceiptPaymentDetail As Hashtable = Nothing
                While (dr_details.Read())
                    ht_ReceiptPaymentDetail = New Hashtable

                    ' Each row carries either b_v_id or vchNoString, never both. The raw id is
                    ' sent only in web mode for Receipt, Payment, Sales Return and Purchases
                    ' Return; otherwise makeVchNoString turns the id into a voucher number string.
                    ' vtype here is the database value, before the Delivery_Challan rename further
                    ' down.
                    If GlobalDefines.isBKWebModeEnabled AndAlso (vtype = "Receipt" OrElse vtype = "Payment" OrElse vtype = "Sales Return" OrElse vtype = "Purchases Return") Then
                        ht_ReceiptPaymentDetail.Add("b_v_id", dr_details("b_v_id"))
                    Else
                        ht_ReceiptPaymentDetail.Add("vchNoString", db.makeVchNoString(CType(dr_details("b_v_id"), Integer), False))
                    End If

                    ht_ReceiptPaymentDetail.Add("amount", dr_details("amount"))
                    arrL_vendorPayment.Add(ht_ReceiptPaymentDetail)
                End While
                voucher_ht.Add("bill_receipt_payment", arrL_vendorPayment)

                ' Load all delivery challan entries of a invoice
                Dim deliverChallan_ht As New Hashtable()
                arrL_vendorPayment = New ArrayList
                Dim arrL_DeliveryChallan_v_id_delete As New ArrayList
                Dim arrL_DeliveryChallan_v_id_insert As New ArrayList
                ' delivery_challan takes one of three shapes. In web mode it is a table with a
                ' "delete" list of the ids and an "insert" list; without web mode it is a list of
                ' {vchNoString} rows; with no ids it is an empty list. For example, ids 7 and 9 in
                ' web mode give delete [7, 9] and insert [{7: ...}, {9: ...}].
                If Not IsNothing(arrDeliverChallan_v_id) AndAlso arrDeliverChallan_v_id.Count > 0 Then
                    For Each deliveryChallan_v_id In arrDeliverChallan_v_id
                        Dim deliverChallan_Detail As Hashtable = New Hashtable
                        If GlobalDefines.isBKWebModeEnabled Then
                            arrL_DeliveryChallan_v_id_delete.Add(deliveryChallan_v_id)
                            ' Each insert entry is a one-entry table whose key is the challan id
                            ' object itself, not a string. makeDeliveryVoucherToInsert receives
                            ' the same db instance.
                            deliverChallan_Detail.Add(deliveryChallan_v_id, (makeDeliveryVoucherToInsert(CType(deliveryChallan_v_id, Integer), db)))
                            arrL_DeliveryChallan_v_id_insert.Add(deliverChallan_Detail)
                        Else
                            deliverChallan_Detail.Add("vchNoString", db.makeVchNoString(CType(deliveryChallan_v_id, Integer), False))
                            arrL_vendorPayment.Add(deliverChallan_Detail)
                        End If
                    Next
                    If GlobalDefines.isBKWebModeEnabled Then
                        deliverChallan_ht.Add("delete", arrL_DeliveryChallan_v_id_delete)
                        deliverChallan_ht.Add("insert", arrL_DeliveryChallan_v_id_insert)
                        voucher_ht.Add("delivery_challan", deliverChallan_ht)
                    Else
                        voucher_ht.Add("delivery_challan", arrL_vendorPayment)
                    End If
                Else
                    voucher_ht.Add("delivery_challan", arrL_vendorPayment)
                End If

                arrL_vendorPayment = New ArrayList
                dr_details = Nothing
                db.getVoucherDetailsFromSales(v_id, dr_details, False, Nothing)
                ' has_warehouse is checked once and governs the w_name key in both the sales and
                ' the purchase lines.
                Dim has_warehouse As Boolean = db.isWarehouse()
                Dim ht_sales As Hashtable = Nothing
                While dr_details.Read()
                    ht_sales = New Hashtable
                    ht_sales.Add("s_v_id", dr_details("s_v_id"))
                    ht_sales.Add("item", dr_details("item"))
                    ht_sales.Add("units", dr_details("units"))
                    ht_sales.Add("date", dr_details("date"))
                    ht_sales.Add("sp_per_unit", dr_details("sp_per_unit"))
                    ht_sales.Add("desc", dr_details("desc"))

                    If item_mode = 0 Then
                        ht_sales.Add("discount", dr_details("discount"))
                        ht_sales.Add("scheme_name", dr_details("scheme_name"))
                        ' The multiDiscount column is exported under the key qty_type.
                        ht_sales.Add("qty_type", dr_details("multiDiscount"))
                    End If

                    If has_warehouse Then
                        ht_sales.Add("w_name", dr_details("w_name"))
                    End If

                    ht_sales.Add("mrp", dr_details("mrp"))
                    ht_sales.Add("rate_type", dr_details("rate_type"))
                    ht_sales.Add("rate1", dr_details("rate1"))

                    ' When batch/expiry is enabled, batch is always written. Brand, mfg_date,
                    ' exp_date, weight, height and count are written only if their display setting
                    ' is on and the value is not Nothing, not DBNull and not ""; srno needs only a
                    ' non-empty value. For example, a brand of "" is left out even when
                    ' DisplayBrand is on.
                    If My.MySettings.Default.ItemTable_EnableBatchExpiry Then
                        ht_sales.Add("batch", dr_details("batch"))
                        If My.MySettings.Default.ItemTable_DisplayBrand AndAlso Not IsNothing(dr_details("brand")) AndAlso Not IsDBNull(dr_details("brand")) AndAlso dr_details("brand").ToString() <> "" Then
                            ht_sales.Add("brand", dr_details("brand"))
                        End If
                        If My.MySettings.Default.ItemTable_DisplayMfgDate AndAlso Not IsNothing(dr_details("mfg_date")) AndAlso Not IsDBNull(dr_details("mfg_date")) AndAlso dr_details("mfg_date").ToString() <> "" Then
                            ht_sales.Add("mfg_date", dr_details("mfg_date"))
                        End If
                        If My.MySettings.Default.ItemTable_DisplayExpDate AndAlso Not IsNothing(dr_details("exp_date")) AndAlso Not IsDBNull(dr_details("exp_date")) AndAlso dr_details("exp_date").ToString() <> "" Then
                            ht_sales.Add("exp_date", dr_details("exp_date"))
                        End If
                        If My.MySettings.Default.ItemTable_DisplayWeight AndAlso Not IsNothing(dr_details("weight")) AndAlso Not IsDBNull(dr_details("weight")) AndAlso dr_details("weight").ToString() <> "" Then
                            ht_sales.Add("weight", dr_details("weight"))
                        End If
                        If My.MySettings.Default.ItemTable_DisplayHeight AndAlso Not IsNothing(dr_details("height")) AndAlso Not IsDBNull(dr_details("height")) AndAlso dr_details("height").ToString() <> "" Then
                            ht_sales.Add("height", dr_details("height"))
                        End If
                        If My.MySettings.Default.ItemTable_DisplayCount AndAlso Not IsNothing(dr_details("count")) AndAlso Not IsDBNull(dr_details("count")) AndAlso dr_details("count").ToString() <> "" Then
                            ht_sales.Add("count", dr_details("count"))
                        End If
                        If Not IsNothing(dr_details("srno")) AndAlso Not IsDBNull(dr_details("srno")) AndAlso dr_details("srno").ToString() <> "" Then
                            ht_sales.Add("srno", dr_details("srno"))
                        End If
                    End If
                    arrL_vendorPayment.Add(ht_sales)
                End While
                voucher_ht.Add("sales", arrL_vendorPayment)

                arrL_vendorPayment = New ArrayList
                dr_details = Nothing
                ' Purchase lines follow the same rules as sales lines, but carry cost_per_unit
                ' instead of sp_per_unit and have no s_v_id.
                db.getDetailsFromPurchasesGivenVoucherID(v_id, dr_details, False)
                Dim ht_purchases As Hashtable = Nothing
                While dr_details.Read()
                    ht_purchases = New Hashtable

                    ht_purchases.Add("item", dr_details("item"))
                    ht_purchases.Add("units", dr_details("units"))
                    ht_purchases.Add("date", dr_details("date"))
                    ht_purchases.Add("cost_per_unit", dr_details("cost_per_unit"))
                    ht_purchases.Add("desc", dr_details("desc"))

                    If item_mode = 0 Then
                        ht_purchases.Add("discount", dr_details("discount"))
                        ht_purchases.Add("scheme_name", dr_details("scheme_name"))
                        ht_purchases.Add("qty_type", dr_details("multiDiscount"))
                    End If

                    If has_warehouse Then
                        ht_purchases.Add("w_name", dr_details("w_name"))
                    End If

                    ht_purchases.Add("mrp", dr_details("mrp"))
                    ht_purchases.Add("rate_type", dr_details("rate_type"))
                    ht_purchases.Add("rate1", dr_details("rate1"))

                    If My.MySettings.Default.ItemTable_EnableBatchExpiry Then
                        ht_purchases.Add("batch", dr_details("batch"))
                        If My.MySettings.Default.ItemTable_DisplayBrand AndAlso Not IsNothing(dr_details("brand")) AndAlso Not IsDBNull(dr_details("brand")) AndAlso dr_details("brand").ToString() <> "" Then
                            ht_purchases.Add("brand", dr_details("brand"))
                        End If
                        If My.MySettings.Default.ItemTable_DisplayMfgDate AndAlso Not IsNothing(dr_details("mfg_date")) AndAlso Not IsDBNull(dr_details("mfg_date")) AndAlso dr_details("mfg_date").ToString() <> "" Then
                            ht_purchases.Add("mfg_date", dr_details("mfg_date"))
                        End If
                        If My.MySettings.Default.ItemTable_DisplayExpDate AndAlso Not IsNothing(dr_details("exp_date")) AndAlso Not IsDBNull(dr_details("exp_date")) AndAlso dr_details("exp_date").ToString() <> "" Then
                            ht_purchases.Add("exp_date", dr_details("exp_date"))
                        End If
                        If My.MySettings.Default.ItemTable_DisplayWeight AndAlso Not IsNothing(dr_details("weight")) AndAlso Not IsDBNull(dr_details("weight")) AndAlso dr_details("weight").ToString() <> "" Then
                            ht_purchases.Add("weight", dr_details("weight"))
                        End If
                        If My.MySettings.Default.ItemTable_DisplayHeight AndAlso Not IsNothing(dr_details("height")) AndAlso Not IsDBNull(dr_details("height")) AndAlso dr_details("height").ToString() <> "" Then
                            ht_purchases.Add("height", dr_details("height"))
                        End If
                        If My.MySettings.Default.ItemTable_DisplayCount AndAlso Not IsNothing(dr_details("count")) AndAlso Not IsDBNull(dr_details("count")) AndAlso dr_details("count").ToString() <> "" Then
                            ht_purchases.Add("count", dr_details("count"))
                        End If
                        If Not IsNothing(dr_details("srno")) AndAlso Not IsDBNull(dr_details("srno")) AndAlso dr_details("srno").ToString() <> "" Then
                            ht_purchases.Add("srno", dr_details("srno"))
                        End If
                    End If
                    arrL_vendorPayment.Add(ht_purchases)
                End While
                voucher_ht.Add("purchases", arrL_vendorPayment)

                arrL_vendorPayment = New ArrayList
                dr_details = Nothing
                ' Service lines have no warehouse, batch or qty_type keys. Only discount and
                ' scheme_name depend on item_mode being 0.
                db.getVoucherDetailsFromServiceSales(v_id, dr_details)
                Dim ht_serviceSales As Hashtable = Nothing
                While dr_details.Read()
                    ht_serviceSales = New Hashtable

                    ht_serviceSales.Add("service", dr_details("service"))
                    ht_serviceSales.Add("units", dr_details("units"))
                    ht_serviceSales.Add("rate_per_unit", dr_details("rate_per_unit"))
                    ht_serviceSales.Add("desc", dr_details("desc"))
                    If item_mode = 0 Then
                        ht_serviceSales.Add("discount", dr_details("discount"))
                        ht_serviceSales.Add("scheme_name", dr_details("scheme_name"))
                    End If
                    ht_serviceSales.Add("mrp", dr_details("mrp"))

                    arrL_vendorPayment.Add(ht_serviceSales)
                End While
                voucher_ht.Add("service_sales", arrL_vendorPayment)

                arrL_vendorPayment = New ArrayList
                dr_details = Nothing
                ' voucher_tax holds one entry per tax row: scheme_name, amount and inc_ex.
                db.getDetailsFromVoucherTaxGivenVchID(v_id, dr_details)
                Dim ht_voucher_tax As Hashtable = Nothing
                While dr_details.Read()
                    ht_voucher_tax = New Hashtable

                    ht_voucher_tax.Add("scheme_name", dr_details("scheme_name"))
                    ht_voucher_tax.Add("amount", dr_details("amount"))
                    ht_voucher_tax.Add("inc_ex", dr_details("inc_ex"))
                    arrL_vendorPayment.Add(ht_voucher_tax)
                End While
                voucher_ht.Add("voucher_tax", arrL_vendorPayment)

                arrL_vendorPayment = New ArrayList
                dr_details = Nothing
                db.getDispatchDetails(v_id, dr_details)
                ' Only the first dispatch row is read, so dispatch_details is a list of zero or
                ' one entries.
                If dr_details.Read() Then
                    Dim ht_dispatch_details As Hashtable = New Hashtable
                    ht_dispatch_details.Add("doc_no", dr_details("doc_no"))
                    ht_dispatch_details.Add("dispatched_through", dr_details("dispatched_through"))
                    ht_dispatch_details.Add("destination", dr_details("destination"))
                    arrL_vendorPayment.Add(ht_dispatch_details)
                End If
                voucher_ht.Add("dispatch_details", arrL_vendorPayment)

                ' device_id and user_id come from the current session, not from the stored
                ' voucher.
                voucher_ht.Add("device_id", GlobalDefines.deviceId)
                voucher_ht.Add("user_id", AppUserPermissions.currentUserName)

                If Not IsNothing(posoVoucherHashTable) AndAlso posoVoucherHashTable.Count > 0 Then
                    voucher_ht.Add("poso", posoVoucherHashTable)
                End If

            End If
            ' This rename affects only the type passed to writeToFile. For a Sales voucher with
            ' invoice_type "2", "Delivery Challan" with its space replaced gives
            ' "Delivery_Challan", while the v_type already placed in the table stays "Sales".
            If vtype = "Sales" AndAlso dr_v("invoice_type").ToString() = "2" Then
                vtype = "Delivery Challan".Replace(" ", "_")
            End If
        Catch Ex As Exception
            ' The exception is logged with localized message codes and is not rethrown. Execution
            ' goes on to createJson with whatever keys were added before the failure, so the
            ' caller receives partial JSON rather than an exception.
            Dim lf As LogFile = New LogFile()
            lf.writeExceptionToLogFile(Ex, convertToSecondryLanguage("1143") + vbNewLine + Ex.Message + vbNewLine + convertToSecondryLanguage("1144") + vbNewLine + vbNewLine + "ERRCODE: " + GlobalDefines.getErrorCode("1143", AppExportImport_FormCode), "Operation Failed")
        Finally
            ' Close the database
            If Not db_provided Then
                ' This runs after both success and failure, and closes only a connection opened by
                ' this call.
                db.closeDatabase()
            End If
        End Try
        Dim jsonString As String = ""
        ' createJson runs after the connection may already be closed. That works because every
        ' value is already held in voucher_ht.
        jsonString = createJson(voucher_ht)
        ' For admin users the JSON is only returned. For everyone else it is also passed to
        ' writeToFile along with vtype and v_id.
        If AppUserPermissions.isAdmin Then
        Else
            writeToFile(jsonString, vtype, v_id, "", "", "")
        End If
        Return jsonString
    End Function

End Module
