' Imports one voucher, supplied as a parsed JSON object, into the SQLite accounting database
' together with all of its child rows. importVoucher reads the header fields and can reject a
' voucher number that already exists. It then opens a transaction and checks that each referenced
' account, item, service and warehouse is present. It inserts the voucher and uses the newest
' voucher id as the key for splits, bills, combined entries, set-offs, item and service lines,
' taxes, dispatch details and a reference document. An audit entry comes last, the commit happens
' only while every tracked step has succeeded, and failures go to the import summary as a False
' result.
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Data.SQLite
Imports System.IO.Compression
Partial Module AppExportImport

#Region "Import"
    ''' <summary>
    ''' Returns True only when the voucher and every child row whose result is tracked were written
    ''' and the transaction was committed. When importDuplicateVchNo is False, a number that
    ''' checkDuplicateVoucherNumber reports as existing (it is also given v_type) is skipped without
    ''' touching the database. vch_no receives the imported number only after that check passes, so
    ''' an early return or an exception before that point leaves the caller's value unchanged.
    ''' username is passed only to the audit log.
    ''' </summary>
    Private Function importVoucher(result As JObject, importDuplicateVchNo As Boolean, ByRef vch_no As String, username As String) As Boolean
        ' A new helper per call; its connection is opened by openDatabase inside the Try and
        ' closed in Finally, so each import opens and closes the database once.
        Dim dataHelper As AppDataHelper = New AppDataHelper
        ' success is the running result: each later block runs only while it is True, and the
        ' transaction is committed only if it is still True after the audit log call.
        Dim success As Boolean = False

        ' This is declared before the Try so that the duplicate message and the Catch summary can
        ' name the voucher.
        Dim resultVchNo As String = ""
        Try
            ' Opening inside the Try means a failure to open is reported through the Catch summary
            ' like any other import error, and Finally still calls closeDatabase.
            dataHelper.openDatabase("")
            ' vch_no is a required key: JObject.Item returns Nothing for a missing key, ToString
            ' then throws, and the import fails with resultVchNo still empty in the summary line.
            resultVchNo = result.Item("vch_no").ToString()

            Dim item_mode As Integer = 0
            ' TryParse writes 0 when parsing fails, so an item_mode that is not an integer is
            ' treated as mode 0, which later selects the wider line-item INSERT statements with
            ' discount, scheme and quantity-type columns.
            Integer.TryParse(CStr(result.Item("item_mode")), item_mode)
            ' v_type and date are read without a presence check; v_type also scopes the duplicate
            ' check and is written to the audit log, and date1 becomes the date of every split and
            ' item line, which carry no date of their own.
            Dim v_type As String = CStr(result.Item("v_type"))
            Dim date1 As String = CStr(result.Item("date"))
            Dim ref_no As String = ""
            ' Each optional text field follows this pattern: an absent key keeps the empty-string
            ' default, and a present key is converted with CStr.
            If Not IsNothing(result("ref_no")) Then
                ref_no = CStr(result.Item("ref_no"))
            End If
            Dim detail1 As String = ""
            If Not IsNothing(result("detail1")) Then
                detail1 = CStr(result.Item("detail1"))
            End If
            Dim detail2 As String = ""
            If Not IsNothing(result("detail2")) Then
                detail2 = CStr(result.Item("detail2"))
            End If
            Dim detail3 As String = ""
            If Not IsNothing(result("detail3")) Then
                detail3 = CStr(result.Item("detail3"))
            End If
            Dim detail4 As String = ""
            If Not IsNothing(result("detail4")) Then
                detail4 = CStr(result.Item("detail4"))
            End If
            Dim place_of_supply As String = ""
            If Not IsNothing(result("place_of_supply")) Then
                place_of_supply = CStr(result.Item("place_of_supply"))
            End If
            ' TryParse overwrites the target with 0 when it fails, so a missing key and an
            ' unparsable value both end up as 0; for example "latitude": "abc" stores 0, the same
            ' as no latitude at all.
            Dim latitude As Decimal = 0.0
            Dim longitude As Decimal = 0.0
            Dim v_time_stamp As Long = 0
            If Not IsNothing(result("latitude")) Then
                Decimal.TryParse(CStr(result.Item("latitude")), latitude)
            End If
            If Not IsNothing(result("longitude")) Then
                Decimal.TryParse(CStr(result.Item("longitude")), longitude)
            End If
            If Not IsNothing(result("v_time_stamp")) Then
                Long.TryParse(CStr(result.Item("v_time_stamp")), v_time_stamp)
            End If
            Dim buyer_gstin_uin As String = ""
            ' The JSON key taxRegNo is stored as buyer_gstin_uin; the key and the parameter have
            ' different names, so exporters must use taxRegNo.
            If Not IsNothing(result("taxRegNo")) Then
                buyer_gstin_uin = CStr(result.Item("taxRegNo"))
            End If

            ' The duplicate check runs before vch_no is assigned and before the transaction
            ' begins, so a rejected duplicate writes nothing. The Return still passes through
            ' Finally, which closes the database. Its summary line is plain text, not the
            ' pipe-delimited form that Catch writes.
            If Not importDuplicateVchNo Then
                If dataHelper.checkDuplicateVoucherNumber(resultVchNo, "", True, v_type) Then
                    writeImportSummary($"{resultVchNo} already exists")
                    success = False
                    Return success
                End If
            End If
            ' The number is published before any insert, so a caller sees it even when a later
            ' step fails and the function returns False.
            vch_no = resultVchNo

            ' Everything up to Commit runs in one transaction on dataHelper.con. If the block is
            ' left without Commit, either because success is False or because an exception
            ' propagates, the transaction is disposed and its uncommitted work is rolled back;
            ' that disposal happens before the Catch block runs.
            Using trans As SQLiteTransaction = dataHelper.con.BeginTransaction
                ' Both header accounts must already exist by name in account_detail.aname; a
                ' missing one throws, which aborts the whole import through Catch with a message
                ' such as "Cash doesn't exists".
                If Not dataHelper.checkValueAlreadyExists(CStr(result.Item("debit")), "account_detail", "aname") Then
                    Throw New Exception(result.Item("debit").ToString + " doesn't exists")
                End If
                If Not dataHelper.checkValueAlreadyExists(CStr(result.Item("credit")), "account_detail", "aname") Then
                    Throw New Exception(result.Item("credit").ToString + " doesn't exists")
                End If
                Dim invoice_type As Integer = 0
                If Not IsNothing(result("invoice_type")) Then
                    Integer.TryParse(CStr(result.Item("invoice_type")), invoice_type)
                End If
                ' -1 marks "not supplied" and survives only when the key is absent, because a
                ' present but non-numeric value makes TryParse write 0. For example: no key gives
                ' -1, "x" gives 0, "2" gives 2.
                Dim gstIndiaInvoiceTypeStr As Integer = -1
                If Not IsNothing(result("gstIndiaInvoice_type")) Then
                    Integer.TryParse(CStr(result.Item("gstIndiaInvoice_type")), gstIndiaInvoiceTypeStr)
                End If
                Dim taxation_nature_of_transaction As Integer = 0
                If Not IsNothing(result("nature_of_transaction")) Then
                    Integer.TryParse(CStr(result.Item("nature_of_transaction")), taxation_nature_of_transaction)
                End If

                Dim port_code As String = ""
                If Not IsNothing(result("port_code")) Then
                    port_code = CStr(result.Item("port_code"))
                End If
                Dim shipping_no As String = ""
                If Not IsNothing(result("shipping_no")) Then
                    shipping_no = CStr(result.Item("shipping_no"))
                End If
                Dim shipping_date As String = ""
                If Not IsNothing(result("shipping_date")) Then
                    shipping_date = CStr(result.Item("shipping_date"))
                End If
                Dim payment_mode As String = ""
                If Not IsNothing(result("payment_mode")) Then
                    payment_mode = CStr(result.Item("payment_mode"))
                End If
                Dim card_number As String = ""
                If Not IsNothing(result("card_number")) Then
                    card_number = CStr(result.Item("card_number"))
                End If
                Dim bank_name As String = ""
                If Not IsNothing(result("bank_name")) Then
                    bank_name = CStr(result.Item("bank_name"))
                End If
                Dim transaction_remarks As String = ""
                If Not IsNothing(result("transaction_remarks")) Then
                    transaction_remarks = CStr(result.Item("transaction_remarks"))
                End If
                Dim paid_amount As Decimal = 0
                If Not IsNothing(result("paid_amount")) Then
                    Decimal.TryParse(CStr(result.Item("paid_amount")), paid_amount)
                End If
                Dim return_amount As Decimal = 0
                If Not IsNothing(result("return_amount")) Then
                    Decimal.TryParse(CStr(result.Item("return_amount")), return_amount)
                End If
                Dim detail5 As String = ""
                If Not IsNothing(result("detail5")) Then
                    detail5 = CStr(result.Item("detail5"))
                End If
                Dim detail6 As String = ""
                If Not IsNothing(result("detail6")) Then
                    detail6 = CStr(result.Item("detail6"))
                End If
                Dim detail7 As String = ""
                If Not IsNothing(result("detail7")) Then
                    detail7 = CStr(result.Item("detail7"))
                End If
                ' Unlike detail1 to detail7, detail8 is an integer; a missing key or an unparsable
                ' value leaves 0.
                Dim detail8 As Integer = 0
                If Not IsNothing(result("detail8")) Then
                    Integer.TryParse(CStr(result.Item("detail8")), detail8)
                End If
                ' The JSON key payment_reference is stored in payment_id, which is passed to
                ' insertVoucher.
                Dim payment_id As String = ""
                If Not IsNothing(result("payment_reference")) Then
                    payment_id = CStr(result.Item("payment_reference"))
                End If
                Dim payment_gateway As String = ""
                If Not IsNothing(result("payment_gateway")) Then
                    payment_gateway = CStr(result.Item("payment_gateway"))
                End If
                Dim payment_link As String = ""
                If Not IsNothing(result("payment_link")) Then
                    payment_link = CStr(result.Item("payment_link"))
                End If
                Dim e_invoice_ack_no As String = ""
                If Not IsNothing(result("e_invoice_ack_no")) Then
                    e_invoice_ack_no = CStr(result.Item("e_invoice_ack_no"))
                End If
                Dim e_invoice_ack_date As String = ""
                If Not IsNothing(result("e_invoice_ack_date")) Then
                    e_invoice_ack_date = CStr(result.Item("e_invoice_ack_date"))
                End If
                Dim e_invoice_irn As String = ""
                If Not IsNothing(result("e_invoice_irn")) Then
                    e_invoice_irn = CStr(result.Item("e_invoice_irn"))
                End If

                Dim e_invoice_signed_invoice As String = ""
                If Not IsNothing(result("e_invoice_signed_invoice")) Then
                    e_invoice_signed_invoice = CStr(result.Item("e_invoice_signed_invoice"))
                End If
                Dim e_invoice_signed_qrcode As String = ""
                If Not IsNothing(result("e_invoice_signed_qrcode")) Then
                    e_invoice_signed_qrcode = CStr(result.Item("e_invoice_signed_qrcode"))
                End If
                Dim buyer_city As String = ""
                If Not IsNothing(result("buyer_city")) Then
                    buyer_city = CStr(result.Item("buyer_city"))
                End If
                Dim buyer_pincode As String = ""
                If Not IsNothing(result("buyer_pincode")) Then
                    buyer_pincode = CStr(result.Item("buyer_pincode"))
                End If
                Dim ship_city As String = ""
                If Not IsNothing(result("ship_city")) Then
                    ship_city = CStr(result.Item("ship_city"))
                End If
                Dim ship_pincode As String = ""
                If Not IsNothing(result("ship_pincode")) Then
                    ship_pincode = CStr(result.Item("ship_pincode"))
                End If
                ' remarks defaults to Nothing rather than an empty string, unlike the other
                ' optional text fields, and is assigned from the token without CStr.
                Dim remarks As String = Nothing
                If Not IsNothing(result.Item("remarks")) Then
                    remarks = result.Item("remarks")
                End If
                Dim unique_server_id As String = ""
                If Not IsNothing(result("unique_server_id")) Then
                    unique_server_id = CStr(result.Item("unique_server_id"))
                End If

                ' Inserts the voucher header. debit, credit, amount and narration are read
                ' directly from the JSON here, so a missing or non-numeric amount makes CDec throw
                ' and the whole import fails. Many adjacent parameters share the same type, so the
                ' order must match insertVoucher's parameter list exactly: a swapped pair still
                ' compiles and silently stores values in the wrong columns.
                success = dataHelper.insertVoucher(invoice_type, CStr(result.Item("debit")), CStr(result.Item("credit")), CDec(result.Item("amount")),
                                                   date1, CStr(result.Item("narration")), v_type, True, CStr(result.Item("vch_no")),
                                                   item_mode, ref_no, detail1, detail2, detail3, gstIndiaInvoiceTypeStr, detail4, place_of_supply, "",
                                                   taxation_nature_of_transaction, port_code, shipping_no, shipping_date, latitude, longitude, v_time_stamp,
                                                   buyer_gstin_uin, payment_mode, bank_name, card_number, transaction_remarks,
                                                   paid_amount, return_amount, detail5, detail6,
                                                   detail7, detail8, payment_id, payment_link, payment_gateway,
                                                   e_invoice_ack_no, e_invoice_ack_date, e_invoice_irn, e_invoice_signed_invoice, e_invoice_signed_qrcode,
                                                   buyer_city, buyer_pincode, ship_city, ship_pincode, remarks, Nothing, unique_server_id)

                ' v_id keys every child row below. It is taken as the highest voucher id
                ' immediately after insertVoucher, so nothing else may insert a voucher between
                ' the two calls. It is read even when the insert failed; in that case the audit
                ' log call is its only remaining use, since every other block below first checks
                ' success.
                Dim v_id As Integer = dataHelper.getMaxVoucherID()
                If success Then  ' only for import
                    ' vouchers_all is required: without the key, .Count is called on Nothing and
                    ' the import fails. Each element is parsed again from its string form with
                    ' readJson. A Nothing result stops the loop and leaves the remaining elements
                    ' unprocessed, while an empty object has no values and is skipped. The same
                    ' loop shape is used for every child collection below.
                    For i As Integer = 0 To result.Item("vouchers_all").Count - 1
                        Dim result1 As JObject = readJson(result("vouchers_all")(i).ToString())
                        If IsNothing(result1) Then
                            Exit For
                        End If
                        If result1.HasValues Then
                            ' Each split line's accounts are checked against account_detail before
                            ' its row is inserted; the first missing name throws and rolls back
                            ' everything written so far, including the header.
                            If Not dataHelper.checkValueAlreadyExists(CStr(result1.Item("debit")), "account_detail", "aname") Then
                                Throw New Exception(result1.Item("debit").ToString + " doesn't exists")
                            End If
                            If Not dataHelper.checkValueAlreadyExists(CStr(result1.Item("credit")), "account_detail", "aname") Then
                                Throw New Exception(result1.Item("credit").ToString + " doesn't exists")
                            End If
                            ' And evaluates both operands, so each row's insert is still attempted
                            ' after an earlier one has returned False. success only records that
                            ' at least one failed, which then skips every later block and the
                            ' commit.
                            success = success And dataHelper.insert_vouchers_all(v_id, CStr(result1.Item("debit")), CStr(result1.Item("credit")), CDec(result1.Item("amount")), date1)
                        End If
                    Next
                End If

                If success Then
                    ' bill is a required key; each bill row stores an amount and a due_date
                    ' against v_id, and no account check applies to it.
                    For i As Integer = 0 To result.Item("bill").Count - 1
                        Dim result1 As JObject = readJson(result("bill")(i).ToString())
                        If IsNothing(result1) Then
                            Exit For
                        End If
                        If result1.HasValues Then
                            success = success And dataHelper.insertBillDetails(v_id, CDec(result1.Item("amount")), CStr(result1.Item("due_date")))
                        End If
                    Next
                End If

                ' Combined Vouchers for pruchase/sale order
                If success Then
                    ' combined_vouchers is required and validated like the splits: both accounts
                    ' must exist before insertIntoCombinedVouchersTable stores the pair and
                    ' amount.
                    For i As Integer = 0 To result.Item("combined_vouchers").Count - 1
                        Dim result1 As JObject = readJson(result("combined_vouchers")(i).ToString())
                        If IsNothing(result1) Then
                            Exit For
                        End If
                        If result1.HasValues Then
                            If Not dataHelper.checkValueAlreadyExists(CStr(result1.Item("debit")), "account_detail", "aname") Then
                                Throw New Exception(result1.Item("debit").ToString + " doesn't exists")
                            End If
                            If Not dataHelper.checkValueAlreadyExists(CStr(result1.Item("credit")), "account_detail", "aname") Then
                                Throw New Exception(result1.Item("credit").ToString + " doesn't exists")
                            End If
                            success = success And dataHelper.insertIntoCombinedVouchersTable(v_id, CStr(result1.Item("debit")), CStr(result1.Item("credit")), CDec(result1.Item("amount")))
                        End If
                    Next
                End If

                If success Then
                    ' vIdList and paymentAmountList are filled in step, so index i in both lists
                    ' comes from the same element. Each vchNoString is resolved to a voucher id
                    ' with findVId, and the amount is added as the raw JSON token, not converted
                    ' to Decimal.
                    Dim vIdList As New ArrayList
                    Dim paymentAmountList As New ArrayList
                    For i As Integer = 0 To result.Item("bill_receipt_payment").Count - 1
                        Dim result1 As JObject = readJson(result("bill_receipt_payment")(i).ToString())
                        If IsNothing(result1) Then
                            Exit For
                        End If
                        If result1.HasValues Then
                            vIdList.Add(dataHelper.findVId(CStr(result1.Item("vchNoString")), False))
                            paymentAmountList.Add(result1.Item("amount"))
                        End If
                    Next
                    ' The set-off is applied once, after all elements are collected, and is called
                    ' even when the array is empty. Its result is not combined into success, so it
                    ' cannot prevent the commit.
                    dataHelper.setOffPaymentAgainstUnpaidPurchaseOrSale(vIdList, paymentAmountList, v_id)
                End If


                ' Unlike the other collections, delivery_challan is optional: the IsNothing test
                ' lets a voucher without it skip the block instead of failing on .Count.
                If success AndAlso Not IsNothing(result("delivery_challan")) Then
                    Dim delivery_challanVchList As New ArrayList
                    Dim deliveryChallanAmountList As New ArrayList
                    For i As Integer = 0 To result.Item("delivery_challan").Count - 1
                        Dim result1 As JObject = readJson(result("delivery_challan")(i).ToString())
                        If IsNothing(result1) Then
                            Exit For
                        End If
                        If result1.HasValues Then
                            delivery_challanVchList.Add(dataHelper.findVId(CStr(result1.Item("vchNoString")), False))
                        End If
                    Next
                    ' Only the challan voucher ids are passed on. As with the payment set-off, the
                    ' call's result does not affect success.
                    dataHelper.setOffDeliveryChallanAgainstInvoice(delivery_challanVchList)
                End If


                If success Then ' only for import
                    ' sales is required; each line's item must exist in item_measure.item before
                    ' its command is built, otherwise the import throws and rolls back.
                    For i As Integer = 0 To result.Item("sales").Count - 1
                        Dim result1 As JObject = readJson(result("sales")(i).ToString())
                        If IsNothing(result1) Then
                            Exit For
                        End If
                        If result1.HasValues Then
                            Dim item_name As String = result1.Item("item").ToString
                            If Not dataHelper.checkValueAlreadyExists(item_name, "item_measure", "item") Then
                                Throw New Exception(item_name + " doesn't exists")
                            End If
                            Dim sql As String = ""
                            ' The first statement applies to any item_mode other than 0; mode 0
                            ' replaces it with one that also writes discount, scheme_name and
                            ' qty_type. The parameters bound below follow the same item_mode test,
                            ' so the statement and its bound values stay matched.
                            sql = "INSERT INTO sales (v_id , date, item , sp_per_unit, units, desc, w_name, mrp, batch, brand, mfg_date, exp_date, weight, height, count, srno, rate1, rate_type)" +
                                                " VALUES (@v_id,@date,@item,@sp_per_unit,@units,@desc, @w_name, @mrp, @batch, @brand, @mfg_date, @exp_date, @weight, @height, @count, @srno, @rate1, @rate_type)"
                            If item_mode = 0 Then

                                sql = "INSERT INTO sales (v_id , date, item , sp_per_unit, units, desc, discount, scheme_name, w_name, mrp, batch, brand, mfg_date, exp_date, weight, height, count, srno, rate1, rate_type, qty_type)" +
                                                        " VALUES (@v_id,@date,@item,@sp_per_unit,@units,@desc,@discount,@scheme_name,@w_name, @mrp, @batch, @brand, @mfg_date, @exp_date, @weight, @height, @count, @srno, @rate1, @rate_type, @qty_type)"
                            End If
                            Dim cmd As New SQLiteCommand
                            With cmd
                                .CommandText = sql
                                .Parameters.AddWithValue("@v_id", v_id)
                                .Parameters.AddWithValue("@date", date1)
                                .Parameters.AddWithValue("@item", result1.Item("item"))
                                .Parameters.AddWithValue("@sp_per_unit", result1.Item("sp_per_unit"))
                                .Parameters.AddWithValue("@units", result1.Item("units"))
                                .Parameters.AddWithValue("@desc", result1.Item("desc"))
                                If item_mode = 0 Then
                                    .Parameters.AddWithValue("@discount", result1.Item("discount"))
                                    .Parameters.AddWithValue("@scheme_name", result1.Item("scheme_name"))
                                    .Parameters.AddWithValue("@qty_type", result1.Item("qty_type"))
                                End If
                                ' An optional line field whose key is absent is bound as DBNull,
                                ' so that column is stored as NULL.
                                If Not IsNothing(result1.Item("mrp")) Then
                                    .Parameters.AddWithValue("@mrp", result1.Item("mrp"))
                                Else
                                    .Parameters.AddWithValue("@mrp", DBNull.Value)
                                End If

                                ' isNotNull becomes True as soon as any of batch, brand, mfg_date,
                                ' exp_date, weight, height, count or srno is present; it decides
                                ' how w_name is stored below.
                                Dim isNotNull As Boolean = False
                                If Not IsNothing(result1.Item("batch")) Then
                                    .Parameters.AddWithValue("@batch", result1.Item("batch"))
                                    isNotNull = True
                                Else
                                    .Parameters.AddWithValue("@batch", DBNull.Value)
                                End If
                                If Not IsNothing(result1.Item("brand")) Then
                                    .Parameters.AddWithValue("@brand", result1.Item("brand"))
                                    isNotNull = True
                                Else
                                    .Parameters.AddWithValue("@brand", DBNull.Value)
                                End If
                                If Not IsNothing(result1.Item("mfg_date")) Then
                                    .Parameters.AddWithValue("@mfg_date", result1.Item("mfg_date"))
                                    isNotNull = True
                                Else
                                    .Parameters.AddWithValue("@mfg_date", DBNull.Value)
                                End If
                                If Not IsNothing(result1.Item("exp_date")) Then
                                    .Parameters.AddWithValue("@exp_date", result1.Item("exp_date"))
                                    isNotNull = True
                                Else
                                    .Parameters.AddWithValue("@exp_date", DBNull.Value)
                                End If
                                If Not IsNothing(result1.Item("weight")) Then
                                    .Parameters.AddWithValue("@weight", result1.Item("weight"))
                                    isNotNull = True
                                Else
                                    .Parameters.AddWithValue("@weight", DBNull.Value)
                                End If
                                If Not IsNothing(result1.Item("height")) Then
                                    .Parameters.AddWithValue("@height", result1.Item("height"))
                                    isNotNull = True
                                Else
                                    .Parameters.AddWithValue("@height", DBNull.Value)
                                End If
                                If Not IsNothing(result1.Item("count")) Then
                                    .Parameters.AddWithValue("@count", result1.Item("count"))
                                    isNotNull = True
                                Else
                                    .Parameters.AddWithValue("@count", DBNull.Value)
                                End If
                                If Not IsNothing(result1.Item("srno")) Then
                                    .Parameters.AddWithValue("@srno", result1.Item("srno"))
                                    isNotNull = True
                                Else
                                    .Parameters.AddWithValue("@srno", DBNull.Value)
                                End If
                                ' The warehouse name is kept only for lines that have none of
                                ' those eight fields. A supplied w_name must exist in
                                ' warehouse.w_name or the import throws, and an absent one
                                ' defaults to "Main Location". A line with any of the eight fields
                                ' gets NULL, and its w_name is neither checked nor stored. For
                                ' example, batch "B1" with w_name "Store 2" stores NULL, w_name
                                ' "Store 2" alone is checked and stored, and neither gives "Main
                                ' Location".
                                If Not isNotNull Then
                                    If Not IsNothing(result1.Item("w_name")) Then
                                        If Not dataHelper.checkValueAlreadyExists(CStr(result1.Item("w_name")), "warehouse", "w_name") Then
                                            Throw New Exception(result1.Item("w_name").ToString + " doesn't exists")
                                        End If
                                        .Parameters.AddWithValue("@w_name", result1.Item("w_name"))
                                    Else
                                        .Parameters.AddWithValue("@w_name", "Main Location")
                                    End If
                                Else
                                    .Parameters.AddWithValue("@w_name", DBNull.Value)
                                End If

                                ' rate1 falls back to sp_per_unit when absent; a line with only
                                ' sp_per_unit 12.5 stores 12.5 in both columns.
                                If IsNothing(result1.Item("rate1")) Then
                                    .Parameters.AddWithValue("@rate1", result1.Item("sp_per_unit"))
                                Else
                                    .Parameters.AddWithValue("@rate1", result1.Item("rate1"))
                                End If
                                ' rate_type is reduced to the two known values: an absent key, or
                                ' any value other than SECONDARY_UNIT, becomes PRIMARY_UNIT.
                                ' OrElse keeps CInt from running on a missing key, but a present
                                ' non-numeric rate_type makes CInt throw and fails the import.
                                If IsNothing(result1.Item("rate_type")) OrElse CInt(result1.Item("rate_type")) <> GlobalDefines.RATE_TYPE.SECONDARY_UNIT Then
                                    .Parameters.AddWithValue("@rate_type", GlobalDefines.RATE_TYPE.PRIMARY_UNIT)
                                Else
                                    .Parameters.AddWithValue("@rate_type", GlobalDefines.RATE_TYPE.SECONDARY_UNIT)
                                End If

                            End With
                            ' The prepared command is run through nativeInsertUpdateDelete, and
                            ' its result is ANDed into success like the other inserts.
                            success = success And dataHelper.nativeInsertUpdateDelete("", False, cmd, False)
                        End If
                    Next
                End If

                If success Then
                    ' purchases is required and mirrors sales: the item must exist, the same
                    ' optional fields and warehouse rule apply, and the price column is
                    ' cost_per_unit instead of sp_per_unit.
                    For i As Integer = 0 To result.Item("purchases").Count - 1
                        Dim result1 As JObject = readJson(result("purchases")(i).ToString())
                        If IsNothing(result1) Then
                            Exit For
                        End If
                        If result1.HasValues Then
                            Dim item_name As String = result1.Item("item").ToString
                            If Not dataHelper.checkValueAlreadyExists(item_name, "item_measure", "item") Then
                                Throw New Exception(item_name + " doesn't exists")
                            End If
                            Dim sql As String = "INSERT INTO purchases (v_id, date, item, cost_per_unit, units, desc, w_name, mrp, batch, brand, mfg_date, exp_date, weight, height, count, srno, rate1, rate_type)" +
                                                " values (@v_id, @date, @item, @cost_per_unit, @units, @desc, @w_name, @mrp, @batch, @brand, @mfg_date, @exp_date, @weight, @height, @count, @srno, @rate1, @rate_type);"
                            ' As for sales, mode 0 adds discount, scheme_name and qty_type, and
                            ' the matching parameters are bound under the same test further down.
                            If item_mode = 0 Then
                                sql = "INSERT INTO purchases (v_id, date, item, cost_per_unit, units, desc, discount, scheme_name, w_name, mrp, batch, brand, mfg_date, exp_date, weight, height, count, srno, rate1, rate_type, qty_type)" +
                                                            " values (@v_id, @date, @item, @cost_per_unit, @units, @desc, @discount, @scheme_name, @w_name, @mrp, @batch, @brand, @mfg_date, @exp_date, @weight, @height, @count, @srno, @rate1, @rate_type, @qty_type);"
                            End If
                            Dim cmd As New SQLiteCommand
                            With cmd
                                .CommandText = sql
                                .Parameters.AddWithValue("@v_id", v_id)
                                .Parameters.AddWithValue("@date", date1)
                                .Parameters.AddWithValue("@item", result1.Item("item"))
                                .Parameters.AddWithValue("@cost_per_unit", result1.Item("cost_per_unit"))
                                .Parameters.AddWithValue("@units", result1.Item("units"))
                                .Parameters.AddWithValue("@desc", result1.Item("desc"))
                                If item_mode = 0 Then
                                    .Parameters.AddWithValue("@discount", result1.Item("discount"))
                                    .Parameters.AddWithValue("@scheme_name", result1.Item("scheme_name"))
                                    .Parameters.AddWithValue("@qty_type", result1.Item("qty_type"))
                                End If
                                If Not IsNothing(result1.Item("mrp")) Then
                                    .Parameters.AddWithValue("@mrp", result1.Item("mrp"))
                                Else
                                    .Parameters.AddWithValue("@mrp", DBNull.Value)
                                End If
                                ' The same eight fields decide whether this purchase line keeps a
                                ' warehouse name, exactly as for sales lines.
                                Dim isNotNull As Boolean = False
                                If Not IsNothing(result1.Item("batch")) Then
                                    .Parameters.AddWithValue("@batch", result1.Item("batch"))
                                    isNotNull = True
                                Else
                                    .Parameters.AddWithValue("@batch", DBNull.Value)
                                End If
                                If Not IsNothing(result1.Item("brand")) Then
                                    .Parameters.AddWithValue("@brand", result1.Item("brand"))
                                    isNotNull = True
                                Else
                                    .Parameters.AddWithValue("@brand", DBNull.Value)
                                End If
                                If Not IsNothing(result1.Item("mfg_date")) Then
                                    .Parameters.AddWithValue("@mfg_date", result1.Item("mfg_date"))
                                    isNotNull = True
                                Else
                                    .Parameters.AddWithValue("@mfg_date", DBNull.Value)
                                End If
                                If Not IsNothing(result1.Item("exp_date")) Then
                                    .Parameters.AddWithValue("@exp_date", result1.Item("exp_date"))
                                    isNotNull = True
                                Else
                                    .Parameters.AddWithValue("@exp_date", DBNull.Value)
                                End If
                                If Not IsNothing(result1.Item("weight")) Then
                                    .Parameters.AddWithValue("@weight", result1.Item("weight"))
                                    isNotNull = True
                                Else
                                    .Parameters.AddWithValue("@weight", DBNull.Value)
                                End If
                                If Not IsNothing(result1.Item("height")) Then
                                    .Parameters.AddWithValue("@height", result1.Item("height"))
                                    isNotNull = True
                                Else
                                    .Parameters.AddWithValue("@height", DBNull.Value)
                                End If
                                If Not IsNothing(result1.Item("count")) Then
                                    .Parameters.AddWithValue("@count", result1.Item("count"))
                                    isNotNull = True
                                Else
                                    .Parameters.AddWithValue("@count", DBNull.Value)
                                End If
                                If Not IsNothing(result1.Item("srno")) Then
                                    .Parameters.AddWithValue("@srno", result1.Item("srno"))
                                    isNotNull = True
                                Else
                                    .Parameters.AddWithValue("@srno", DBNull.Value)
                                End If
                                ' rate1 falls back to cost_per_unit when absent, so a purchase
                                ' line priced only by cost_per_unit stores that value in both
                                ' columns.
                                If IsNothing(result1.Item("rate1")) Then
                                    .Parameters.AddWithValue("@rate1", result1.Item("cost_per_unit"))
                                Else
                                    .Parameters.AddWithValue("@rate1", result1.Item("rate1"))
                                End If
                                ' The same normalisation as for sales: anything other than
                                ' SECONDARY_UNIT, including a missing key, is stored as
                                ' PRIMARY_UNIT.
                                If IsNothing(result1.Item("rate_type")) OrElse CInt(result1.Item("rate_type")) <> GlobalDefines.RATE_TYPE.SECONDARY_UNIT Then
                                    .Parameters.AddWithValue("@rate_type", GlobalDefines.RATE_TYPE.PRIMARY_UNIT)
                                Else
                                    .Parameters.AddWithValue("@rate_type", GlobalDefines.RATE_TYPE.SECONDARY_UNIT)
                                End If
                                'check warehouse after adding the primary column
                                If Not isNotNull Then
                                    If Not IsNothing(result1.Item("w_name")) Then
                                        If Not dataHelper.checkValueAlreadyExists(CStr(result1.Item("w_name")), "warehouse", "w_name") Then
                                            Throw New Exception(result1.Item("w_name").ToString + " doesn't exists")
                                        End If
                                        .Parameters.AddWithValue("@w_name", result1.Item("w_name"))
                                    Else
                                        .Parameters.AddWithValue("@w_name", "Main Location")
                                    End If
                                Else
                                    .Parameters.AddWithValue("@w_name", DBNull.Value)
                                End If
                            End With
                            success = success And dataHelper.nativeInsertUpdateDelete("", False, cmd, False)
                        End If
                    Next
                End If

                If success Then
                    ' service_sales is required; each service must exist in service.service_name.
                    ' These rows have no date, warehouse, batch or rate-type columns, and mode 0
                    ' adds only discount and scheme_name, with no qty_type.
                    For i As Integer = 0 To result.Item("service_sales").Count - 1
                        Dim result1 As JObject = readJson(result("service_sales")(i).ToString())
                        If IsNothing(result1) Then
                            Exit For
                        End If
                        If result1.HasValues Then
                            Dim item_name As String = result1.Item("service").ToString
                            If Not dataHelper.checkValueAlreadyExists(item_name, "service", "service_name") Then
                                Throw New Exception(item_name + " doesn't exists")
                            End If
                            Dim sql As String = "INSERT INTO service_sales (v_id, service, rate_per_unit, units, desc, mrp)" +
                                " values (@v_id, @service, @rate_per_unit, @units, @desc, @mrp);"
                            If item_mode = 0 Then
                                sql = "INSERT INTO service_sales (v_id, service, rate_per_unit, units, desc, discount, " +
                                                       "scheme_name, mrp)" +
                                                       " values (@v_id, @service, @rate_per_unit, @units, @desc, " +
                                                       "@discount, @scheme_name, @mrp);"
                            End If

                            Dim cmd As New SQLiteCommand
                            With cmd
                                .CommandText = sql
                                .Parameters.AddWithValue("@v_id", v_id)
                                .Parameters.AddWithValue("@service", result1.Item("service"))
                                .Parameters.AddWithValue("@rate_per_unit", result1.Item("rate_per_unit"))
                                .Parameters.AddWithValue("@units", result1.Item("units"))
                                .Parameters.AddWithValue("@desc", result1.Item("desc"))
                                If item_mode = 0 Then
                                    .Parameters.AddWithValue("@discount", result1.Item("discount"))
                                    .Parameters.AddWithValue("@scheme_name", result1.Item("scheme_name"))
                                End If
                                ' mrp is the only optional service field; it is NULL when absent.
                                If Not IsNothing(result1.Item("mrp")) Then
                                    .Parameters.AddWithValue("@mrp", result1.Item("mrp"))
                                Else
                                    .Parameters.AddWithValue("@mrp", DBNull.Value)
                                End If
                            End With
                            success = success And dataHelper.nativeInsertUpdateDelete("", False, cmd, False)
                        End If
                    Next
                End If

                If success Then  ' only for import
                    ' voucher_tax is required; each tax row stores scheme_name, inc_ex and amount
                    ' against v_id, and a non-numeric amount makes CDec throw and fails the
                    ' import.
                    For i As Integer = 0 To result.Item("voucher_tax").Count - 1
                        Dim result1 As JObject = readJson(result("voucher_tax")(i).ToString())
                        If IsNothing(result1) Then
                            Exit For
                        End If
                        If result1.HasValues Then
                            success = success And dataHelper.insertIntoVoucherTaxTable(v_id, CStr(result1.Item("scheme_name")), CStr(result1.Item("inc_ex")), CDec(result1.Item("amount")))
                        End If
                    Next
                End If

                If success Then  ' only for import
                    ' dispatch_details is required; each element adds a document number, carrier
                    ' and destination for the voucher, and the result is ANDed into success.
                    For i As Integer = 0 To result.Item("dispatch_details").Count - 1
                        Dim result1 As JObject = readJson(result("dispatch_details")(i).ToString())
                        If IsNothing(result1) Then
                            Exit For
                        End If
                        If result1.HasValues Then
                            success = success And dataHelper.addDispatchDetails(v_id, CStr(result1.Item("doc_no")), CStr(result1.Item("dispatched_through")),
                                                                    CStr(result1.Item("destination")))
                        End If
                    Next
                End If

                ' The reference document is optional and is attached only when doc_path is
                ' non-empty. addReferenceDoc's result is not combined into success, so it cannot
                ' block the commit.
                If success Then  ' only for import
                    Dim doc_path As String = ""
                    If Not IsNothing(result("doc_path")) Then
                        doc_path = CStr(result.Item("doc_path"))
                    End If
                    If doc_path <> "" Then
                        dataHelper.addReferenceDoc(v_id, doc_path, True)
                    End If
                End If

                ' The audit entry stores the full incoming JSON text with v_id, number, user,
                ' type, date and timestamp under the action "created". Because And evaluates both
                ' operands, this call is made even when an earlier step already left success
                ' False, and its own result is also required for the commit.
                success = success And dataHelper.writeToAuditLog(result.ToString(), v_id, resultVchNo, username, "", "created", v_type, date1, v_time_stamp)

                ' Commit is the only point that makes the import permanent; any path that skips it
                ' leaves the transaction to roll back when the Using block disposes it.
                If success Then trans.Commit()
            End Using
        Catch ex As Exception
            ' This catches missing required keys, failed conversions and the "doesn't exists"
            ' checks alike. Any transaction begun above has already been disposed by this point.
            ' The line is pipe-delimited, for example "| S-12 failed | Cash doesn't exists |", and
            ' shows an empty number when the failure came before vch_no was read.
            success = False
            writeImportSummary("| " & resultVchNo & " failed | " & CStr(ex.Message.ToString()) + " |")
        Finally
            ' Runs on every exit: the duplicate-number Return, normal completion and exceptions,
            ' so the helper's connection is closed each time.
            dataHelper.closeDatabase()
        End Try
        ' False here covers duplicates, failed inserts and exceptions alike; only the summary
        ' lines tell them apart.
        Return success
    End Function

#End Region
End Module
