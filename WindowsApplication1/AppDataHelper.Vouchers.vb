Imports System.Data.SQLite

''' <summary>
''' Vouchers, bills, orders, stock, reference documents, cheques and reconciliation on the company
''' ledger held in con (opened by the caller). A voucher is one vouchers row (header) whose ledger
''' legs are in vouchers_all: the main leg, one leg per tax and one per charge or discount.
''' Charges, discounts and round off are also kept in combined_vouchers, where the voucher form
''' reads them back. Items go to purchases (stock in) or sales (stock out), services to
''' service_sales. Opening stock is a purchases row with v_id -1. An account's balance is its
''' op_bal plus its movements, signed in the direction of its type ('d' debit, 'c' credit).
''' </summary>
Partial Public Class AppDataHelper

#Region "Shared voucher parts"

    ''' <summary>
    ''' A command for sql with its values given as name, value pairs; Nothing is bound as NULL.
    ''' </summary>
    Private Function vchCommand(sql As String, ParamArray nameValues() As Object) As SQLiteCommand
        Dim cmd As New SQLiteCommand(sql)
        For i As Integer = 0 To nameValues.Length - 2 Step 2
            cmd.Parameters.AddWithValue(CStr(nameValues(i)), If(nameValues(i + 1), DBNull.Value))
        Next
        Return cmd
    End Function

    Private Function vchExecute(sql As String, ParamArray nameValues() As Object) As Boolean
        Return nativeInsertUpdateDelete("", False, vchCommand(sql, nameValues))
    End Function

    Private Function vchReader(sql As String, ParamArray nameValues() As Object) As SQLiteDataReader
        Dim rs As SQLiteDataReader = Nothing
        selectFromDatabase("", rs, vchCommand(sql, nameValues))
        Return rs
    End Function

    ''' <summary>
    ''' First column of the first row, or Nothing when there is no row or it is NULL.
    ''' </summary>
    Private Function vchValue(sql As String, ParamArray nameValues() As Object) As Object
        Dim value As Object = Nothing
        Using rs As SQLiteDataReader = vchReader(sql, nameValues)
            If rs IsNot Nothing AndAlso rs.Read() AndAlso Not IsDBNull(rs(0)) Then value = rs(0)
        End Using
        Return value
    End Function

    Private Function vchDecimal(value As Object) As Decimal
        Dim result As Decimal = 0
        If value IsNot Nothing AndAlso Not IsDBNull(value) Then Decimal.TryParse(value.ToString(), result)
        Return result
    End Function

    ''' <summary>
    ''' "(@id0,@id1,…)" for the ids, whose values are added to nameValues.
    ''' </summary>
    Private Function vchInList(ids As IEnumerable, nameValues As List(Of Object)) As String
        Dim names As New List(Of String)
        For Each id As Object In ids
            names.Add("@id" & names.Count)
            nameValues.Add(names(names.Count - 1))
            nameValues.Add(id)
        Next
        Return "(" & String.Join(",", names) & ")"
    End Function

    ''' <summary>
    ''' Rows of a voucher's line table: all ids in idList when it has entries, else v_id.
    ''' </summary>
    Private Function vchLines(columns As String, tableName As String, v_id As Object, idList As IEnumerable, orderBy As String) As SQLiteDataReader
        Dim nameValues As New List(Of Object)
        Dim condition As String = "v_id = @v_id"
        If idList IsNot Nothing AndAlso idList.Cast(Of Object).Any() Then
            condition = "v_id IN " & vchInList(idList, nameValues)
        Else
            nameValues.AddRange({"@v_id", v_id})
        End If
        Return vchReader("SELECT " & columns & " FROM " & tableName & " WHERE " & condition & " ORDER BY " & orderBy & ";", nameValues.ToArray())
    End Function

    ''' <summary>
    ''' Item line columns of sales or purchases, with NULLs the voucher form cannot read replaced.
    ''' </summary>
    Private Function vchItemColumns(priceColumn As String) As String
        Return "v_id, date, item, " & priceColumn & ", units, IFNULL(discount,0) AS discount, IFNULL(scheme_name,'') AS scheme_name, IFNULL(desc,'') AS desc, " &
            "IFNULL(w_name,'') AS w_name, mrp, IFNULL(batch,'') AS batch, brand, mfg_date, exp_date, size, IFNULL(srno,'') AS srno, weight, height, count, " &
            "IFNULL(qty_type,'') AS multiDiscount, IFNULL(rate1," & priceColumn & ") AS rate1, IFNULL(rate_type,0) AS rate_type"
    End Function

    ''' <summary>
    ''' Removes a voucher's rows from the tables keyed by it, except the vouchers row itself, its
    ''' dispatch details and reference documents, and payments made against it by other vouchers.
    ''' </summary>
    Private Function deleteVoucherLines(v_id As Object, Optional silent As Boolean = False) As Boolean
        Dim status As Boolean = True
        For Each sql As String In {"DELETE FROM vouchers_all WHERE v_id = @v_id;", "DELETE FROM combined_vouchers WHERE v_id = @v_id;",
                                   "DELETE FROM voucher_tax WHERE voucher_id = @v_id;", "DELETE FROM sales WHERE v_id = @v_id;",
                                   "DELETE FROM purchases WHERE v_id = @v_id;", "DELETE FROM service_sales WHERE v_id = @v_id;",
                                   "DELETE FROM bill WHERE v_id = @v_id;", "DELETE FROM bill_receipt_payment WHERE r_p_v_id = @v_id;"}
            status = status And nativeInsertUpdateDelete("", silent, vchCommand(sql, "@v_id", v_id))
        Next
        Return status
    End Function

    ''' <summary>
    ''' Gives the voucher fromId the id toId in every table keyed by voucher id.
    ''' </summary>
    Private Function renumberVoucher(fromId As Object, toId As Object) As Boolean
        Dim status As Boolean = True
        For Each sql As String In {"UPDATE vouchers SET v_id = @to WHERE v_id = @from;", "UPDATE vouchers_all SET v_id = @to WHERE v_id = @from;",
                                   "UPDATE combined_vouchers SET v_id = @to WHERE v_id = @from;", "UPDATE voucher_tax SET voucher_id = @to WHERE voucher_id = @from;",
                                   "UPDATE sales SET v_id = @to WHERE v_id = @from;", "UPDATE purchases SET v_id = @to WHERE v_id = @from;",
                                   "UPDATE service_sales SET v_id = @to WHERE v_id = @from;", "UPDATE bill SET v_id = @to WHERE v_id = @from;",
                                   "UPDATE bill_receipt_payment SET r_p_v_id = @to WHERE r_p_v_id = @from;", "UPDATE bill_receipt_payment SET b_v_id = @to WHERE b_v_id = @from;",
                                   "UPDATE disptach_details SET v_id = @to WHERE v_id = @from;", "UPDATE reference_docs SET v_id = @to WHERE v_id = @from;",
                                   "UPDATE recurring_vouchers SET v_id = @to WHERE v_id = @from;", "UPDATE audit_log SET v_id = @to WHERE v_id = @from;"}
            status = status And vchExecute(sql, "@to", toId, "@from", fromId)
        Next
        Return status
    End Function

    ''' <summary>
    ''' Splits a voucher number into its prefix and trailing digits and returns the number after
    ''' it, keeping the width: "INV009" gives "INV010". resultSet receives "prefix;digits".
    ''' </summary>
    Private Function nextVchNo(vchNo As String, ByRef resultSet As String) As String
        Dim digits As String = Text.RegularExpressions.Regex.Match(vchNo, "\d*$").Value
        Dim prefix As String = vchNo.Substring(0, vchNo.Length - digits.Length)
        resultSet = prefix & ";" & digits
        Return prefix & (CLng(Val(digits)) + 1).ToString().PadLeft(digits.Length, "0"c)
    End Function

#End Region

#Region "Voucher rows from positional values"

    ''' <summary>
    ''' The voucher header as positional values; the new row takes the next v_id.
    ''' </summary>
    Public Function insertVoucher(invoice_type As Integer, debit As String, credit As String, amount As Decimal, v_date As String, narration As String,
                                  v_type As String, silent As Boolean, vch_no As String, item_mode As Integer, ref_no As String, detail1 As String,
                                  detail2 As String, detail3 As String, gstIndiaInvoice_type As Integer, detail4 As String, place_of_supply As String,
                                  ecom_gstin As String, nature_of_transaction As Integer, port_code As String, shipping_no As String, shipping_date As String,
                                  latitude As Decimal, longitude As Decimal, v_time_stamp As Long, taxRegNo As String, payment_mode As String,
                                  bank_name As String, card_number As String, transaction_remarks As String, paid_amount As Decimal, return_amount As Decimal,
                                  detail5 As String, detail6 As String, detail7 As String, detail8 As Integer, payment_reference As String,
                                  payment_link As String, payment_gateway As String, e_invoice_ack_no As String, e_invoice_ack_date As String,
                                  e_invoice_irn As String, e_invoice_signed_invoice As String, e_invoice_signed_qrcode As String, buyer_city As String,
                                  buyer_pincode As String, ship_city As String, ship_pincode As String, remarks As String,
                                  voucherTransaction As SQLiteTransaction, unique_server_id As String) As Boolean
        Dim cmd As SQLiteCommand = vchCommand("INSERT INTO vouchers (debit, credit, amount, date, narration, v_type, vch_no, item_mode, invoice_type, ref_no, remarks, detail1, detail2, detail3, detail4, gstIndiaInvoice_type, place_of_supply, ecom_gstin, nature_of_transaction, port_code, shipping_no, shipping_date, latitude, longitude, v_time_stamp, taxRegNo, payment_mode, paid_amount, return_amount, payment_reference, bank_name, card_number, transaction_remarks, payment_link, payment_gateway, detail5, detail6, detail7, detail8, e_invoice_ack_no, e_invoice_ack_date, e_invoice_irn, e_invoice_signed_invoice, e_invoice_signed_qrcode, buyer_city, buyer_pincode, ship_city, ship_pincode, unique_server_id) " &
            "VALUES (@debit, @credit, @amount, @date, @narration, @v_type, @vch_no, @item_mode, @invoice_type, @ref_no, @remarks, @detail1, @detail2, @detail3, @detail4, @gstIndiaInvoice_type, @place_of_supply, @ecom_gstin, @nature_of_transaction, @port_code, @shipping_no, @shipping_date, @latitude, @longitude, @v_time_stamp, @taxRegNo, @payment_mode, @paid_amount, @return_amount, @payment_reference, @bank_name, @card_number, @transaction_remarks, @payment_link, @payment_gateway, @detail5, @detail6, @detail7, @detail8, @e_invoice_ack_no, @e_invoice_ack_date, @e_invoice_irn, @e_invoice_signed_invoice, @e_invoice_signed_qrcode, @buyer_city, @buyer_pincode, @ship_city, @ship_pincode, @unique_server_id);",
            "@debit", debit, "@credit", credit, "@amount", amount, "@date", v_date, "@narration", narration, "@v_type", v_type, "@vch_no", vch_no,
            "@item_mode", item_mode, "@invoice_type", invoice_type, "@ref_no", ref_no, "@remarks", remarks, "@detail1", detail1, "@detail2", detail2,
            "@detail3", detail3, "@detail4", detail4, "@gstIndiaInvoice_type", gstIndiaInvoice_type, "@place_of_supply", place_of_supply,
            "@ecom_gstin", ecom_gstin, "@nature_of_transaction", nature_of_transaction, "@port_code", port_code, "@shipping_no", shipping_no,
            "@shipping_date", shipping_date, "@latitude", latitude, "@longitude", longitude, "@v_time_stamp", v_time_stamp, "@taxRegNo", taxRegNo,
            "@payment_mode", payment_mode, "@paid_amount", paid_amount, "@return_amount", return_amount, "@payment_reference", payment_reference,
            "@bank_name", bank_name, "@card_number", card_number, "@transaction_remarks", transaction_remarks, "@payment_link", payment_link,
            "@payment_gateway", payment_gateway, "@detail5", detail5, "@detail6", detail6, "@detail7", detail7, "@detail8", detail8,
            "@e_invoice_ack_no", e_invoice_ack_no, "@e_invoice_ack_date", e_invoice_ack_date, "@e_invoice_irn", e_invoice_irn,
            "@e_invoice_signed_invoice", e_invoice_signed_invoice, "@e_invoice_signed_qrcode", e_invoice_signed_qrcode, "@buyer_city", buyer_city,
            "@buyer_pincode", buyer_pincode, "@ship_city", ship_city, "@ship_pincode", ship_pincode, "@unique_server_id", unique_server_id)
        cmd.Transaction = voucherTransaction
        Return nativeInsertUpdateDelete("", silent, cmd)
    End Function

    Public Function insert_vouchers_all(v_id As Integer, debit As String, credit As String, amount As Decimal, v_date As String) As Boolean
        Return vchExecute("INSERT INTO vouchers_all (v_id, debit, credit, amount, date) VALUES (@v_id, @debit, @credit, @amount, @date);",
                          "@v_id", v_id, "@debit", debit, "@credit", credit, "@amount", amount, "@date", v_date)
    End Function

    Public Function insertIntoCombinedVouchersTable(v_id As Integer, debit As String, credit As String, amount As Decimal) As Boolean
        Return vchExecute("INSERT INTO combined_vouchers (v_id, debit, credit, amount) VALUES (@v_id, @debit, @credit, @amount);",
                          "@v_id", v_id, "@debit", debit, "@credit", credit, "@amount", amount)
    End Function

    Public Function insertIntoVoucherTaxTable(v_id As Integer, scheme_name As String, inc_ex As String, amount As Decimal) As Boolean
        Return vchExecute("INSERT INTO voucher_tax (voucher_id, scheme_name, inc_ex, amount) VALUES (@v_id, @scheme_name, @inc_ex, @amount);",
                          "@v_id", v_id, "@scheme_name", scheme_name, "@inc_ex", inc_ex, "@amount", amount)
    End Function

    Public Function insertBillDetails(v_id As Integer, amount As Decimal, due_date As String) As Boolean
        Return vchExecute("INSERT INTO bill (v_id, amount, due_date) VALUES (@v_id, @amount, @due_date);", "@v_id", v_id, "@amount", amount, "@due_date", due_date)
    End Function

    Public Function addDispatchDetails(v_id As String, doc_no As String, dispatched_through As String, destination As String) As Boolean
        Return vchExecute("INSERT INTO disptach_details (v_id, doc_no, dispatched_through, destination) VALUES (@v_id, @doc_no, @dispatched_through, @destination);",
                          "@v_id", v_id, "@doc_no", doc_no, "@dispatched_through", dispatched_through, "@destination", destination)
    End Function

    ''' <summary>
    ''' A new order header (status 0, open); the row takes the next order id (getMaxPoSoId).
    ''' </summary>
    Public Function insertIntoPoSoVouchersTable(aname As String, o_date As String, amount As Decimal, narration As String, terms As String, vch_no As String,
                                                v_type As String, item_mode As Integer, discount As Decimal, round_off As Decimal) As Boolean
        Return vchExecute("INSERT INTO po_so_vouchers (aname, date, amount, narration, terms, vch_no, v_type, status, item_mode, discount, round_off) " &
                          "VALUES (@aname, @date, @amount, @narration, @terms, @vch_no, @v_type, 0, @item_mode, @discount, @round_off);",
                          "@aname", aname, "@date", o_date, "@amount", amount, "@narration", narration, "@terms", terms, "@vch_no", vch_no,
                          "@v_type", v_type, "@item_mode", item_mode, "@discount", discount, "@round_off", round_off)
    End Function

    ''' <summary>
    ''' An order line. Discount and tax scheme belong to the line only when item_mode is 0.
    ''' </summary>
    Public Function insertIntoPoSoItemTable(v_id As Integer, item As String, rate_per_unit As Decimal, units As Decimal, discount As Decimal,
                                            scheme_name As String, item_mode As Integer, desc As String) As Boolean
        Return vchExecute("INSERT INTO po_so_item (v_id, item, rate_per_unit, units, discount, scheme_name, desc) VALUES (@v_id, @item, @rate, @units, @discount, @scheme_name, @desc);",
                          "@v_id", v_id, "@item", item, "@rate", rate_per_unit, "@units", units, "@discount", If(item_mode = 0, discount, 0D),
                          "@scheme_name", If(item_mode = 0, scheme_name, ""), "@desc", desc)
    End Function

#End Region

#Region "Saving a voucher"

    Public Function getMaxVoucherID() As Integer
        Return CInt(vchDecimal(vchValue("SELECT MAX(v_id) FROM vouchers;")))
    End Function

    Public Function getMaxPoSoId() As Integer
        Return CInt(vchDecimal(vchValue("SELECT MAX(v_id) FROM po_so_vouchers;")))
    End Function

    ''' <summary>
    ''' The item lines of a grid for the voucher just inserted (the highest v_id). Rows whose item
    ''' is a service go to service_sales when addServices is set. In the manufacturing journal the
    ''' produced grid names its columns with the prefix "mfg". With batches, a row carries a
    ''' batchHashKey into hashBatch and is written once per batch with that key as srno.
    ''' </summary>
    Private Function addGridLines(dg As DataGridView, v_date As String, tableName As String, priceColumn As String, isManufacturing As Boolean,
                                  w_name As String, addServices As Boolean, hashBatch As Hashtable) As Boolean
        Dim v_id As Integer = getMaxVoucherID()
        Dim prefix As String = If(isManufacturing AndAlso dg.Columns.Contains("mfgitem"), "mfg", "")
        Dim status As Boolean = True
        Dim cell = Function(row As DataGridViewRow, name As String) If(dg.Columns.Contains(prefix & name), row.Cells(prefix & name).Value, Nothing)
        For Each row As DataGridViewRow In dg.Rows
            Dim item As String = If(cell(row, "item"), "").ToString()
            If item = "" Then Continue For
            Dim scheme As String = If(cell(row, "tax"), "").ToString()
            If scheme <> "" Then scheme = getTaxSchemeNameOnly(scheme)
            Dim rate As Decimal = vchDecimal(cell(row, "rate"))
            Dim qty As Decimal = vchDecimal(cell(row, "qty"))
            If itemIsService(item) Then
                If addServices Then
                    status = status And vchExecute("INSERT INTO service_sales (v_id, service, rate_per_unit, units, discount, scheme_name, desc, mrp) VALUES (@v_id, @item, @rate, @units, @discount, @scheme, @desc, @mrp);",
                                                   "@v_id", v_id, "@item", item, "@rate", rate, "@units", qty, "@discount", vchDecimal(cell(row, "discount")),
                                                   "@scheme", scheme, "@desc", cell(row, "desc"), "@mrp", vchDecimal(cell(row, "mrp")))
                End If
                Continue For
            End If
            Dim perCell = TryCast(If(dg.Columns.Contains("ratePer"), row.Cells("ratePer"), Nothing), DataGridViewComboBoxCell)
            Dim rateType As Integer = If(perCell IsNot Nothing AndAlso perCell.Items.Count > 1 AndAlso Equals(perCell.Value, perCell.Items(1)), RATE_TYPE.SECONDARY_UNIT, RATE_TYPE.PRIMARY_UNIT)
            Dim warehouse As Object = If(cell(row, "warehouse"), If(w_name = "", Nothing, w_name))
            Dim batches As New ArrayList
            Dim srno As Object = cell(row, "batchHashKey")
            If hashBatch IsNot Nothing AndAlso srno IsNot Nothing AndAlso hashBatch.ContainsKey(srno) Then
                batches = CType(hashBatch(srno), ArrayList)
            Else
                Dim oneBatch As New batchDetailStruct
                oneBatch.batch = CStr(cell(row, "batch"))
                oneBatch.brand = CStr(cell(row, "brand"))
                oneBatch.mfgDate = CStr(cell(row, "mfgDate"))
                oneBatch.expDate = CStr(cell(row, "expDate"))
                oneBatch.weight = vchDecimal(cell(row, "weight"))
                oneBatch.height = vchDecimal(cell(row, "height"))
                oneBatch.count = CInt(vchDecimal(cell(row, "count")))
                oneBatch.qty = qty
                batches.Add(oneBatch)
            End If
            For Each batch As batchDetailStruct In batches
                status = status And vchExecute("INSERT INTO " & tableName & " (v_id, date, item, " & priceColumn & ", units, discount, scheme_name, desc, w_name, mrp, batch, brand, mfg_date, exp_date, weight, height, count, srno, qty_type, rate1, rate_type) " &
                                               "VALUES (@v_id, @date, @item, @rate, @units, @discount, @scheme, @desc, @w_name, @mrp, @batch, @brand, @mfg_date, @exp_date, @weight, @height, @count, @srno, @qty_type, @rate1, @rate_type);",
                                               "@v_id", v_id, "@date", v_date, "@item", item, "@rate", rate, "@units", batch.qty, "@discount", vchDecimal(cell(row, "discount")),
                                               "@scheme", scheme, "@desc", cell(row, "desc"), "@w_name", warehouse, "@mrp", cell(row, "mrp"), "@batch", batch.batch,
                                               "@brand", batch.brand, "@mfg_date", batch.mfgDate, "@exp_date", batch.expDate, "@weight", batch.weight,
                                               "@height", batch.height, "@count", batch.count, "@srno", srno, "@qty_type", cell(row, "multiDiscount"),
                                               "@rate1", If(cell(row, "displayRate"), rate), "@rate_type", rateType)
            Next
        Next
        Return status
    End Function

    ''' <summary>
    ''' Stock in (purchase, sales return, manufactured goods) from the grid.
    ''' </summary>
    Public Function inventoryPurchasesAddMultipleDisc(dg As DataGridView, v_date As String, isManufacturing As Boolean, w_name As String,
                                                      addServices As Boolean, hashBatch As Hashtable) As Boolean
        Return addGridLines(dg, v_date, "purchases", "cost_per_unit", isManufacturing, w_name, addServices, hashBatch)
    End Function

    ''' <summary>
    ''' Stock out (sales, purchases return, delivery challan, goods consumed) from the grid.
    ''' </summary>
    Public Function inventorySalesAddMultipleDisc(dg As DataGridView, v_date As String, isManufacturing As Boolean, addServices As Boolean, hashBatch As Hashtable) As Boolean
        Return addGridLines(dg, v_date, "sales", "sp_per_unit", isManufacturing, "", addServices, hashBatch)
    End Function

    ''' <summary>
    ''' A charge or round off of the voucher: the party pays it (partyIsDebit, sales side) or is
    ''' paid it (purchase side). It is a ledger leg and is kept in combined_vouchers for the form.
    ''' </summary>
    Public Function handleOtherChargeAmount(v_id As Integer, amount As Decimal, partyAccount As String, chargeAccount As String, partyIsDebit As Boolean) As Boolean
        If partyIsDebit Then Return handleDiscountAmount(v_id, amount, partyAccount, chargeAccount)
        Return handleDiscountAmount(v_id, amount, chargeAccount, partyAccount)
    End Function

    ''' <summary>
    ''' A discount or TDS leg of the voucher, dated as the voucher; a delivery challan keeps it out of
    ''' the ledger. A zero amount adds nothing.
    ''' </summary>
    Public Function handleDiscountAmount(v_id As Integer, amount As Decimal, debitAccount As String, creditAccount As String) As Boolean
        If amount = 0 Then Return True
        Return insertIntoCombinedVouchersTable(v_id, debitAccount, creditAccount, amount) And
            vchExecute("INSERT INTO vouchers_all (v_id, debit, credit, amount, date) SELECT v_id, @debit, @credit, @amount, date FROM vouchers WHERE v_id = @v_id AND NOT (v_type = 'Sales' AND invoice_type = 2);",
                       "@v_id", v_id, "@debit", debitAccount, "@credit", creditAccount, "@amount", amount)
    End Function

    ''' <summary>
    ''' The main ledger leg of the voucher: its amount less the taxes (when taxIncluded) and less
    ''' the charges already posted against the party, which have legs of their own. A delivery
    ''' challan posts nothing to the ledger.
    ''' </summary>
    Public Function insertIntoAllVouchersTable(v_id As Integer, taxIncluded As Boolean, totalTax As Decimal, Optional isDeliveryChallan As Boolean = False) As Boolean
        If isDeliveryChallan Then Return True
        Return vchExecute("INSERT INTO vouchers_all (v_id, debit, credit, amount, date) SELECT v.v_id, v.debit, v.credit, v.amount - @tax - IFNULL((SELECT SUM(c.amount) FROM combined_vouchers c WHERE c.v_id = v.v_id AND " &
                          "((v.v_type IN ('Sales','Purchases Return') AND c.debit = v.debit) OR (v.v_type IN ('Purchase','Sales Return') AND c.credit = v.credit))),0), v.date FROM vouchers v WHERE v.v_id = @v_id;",
                          "@tax", If(taxIncluded, totalTax, 0D), "@v_id", v_id)
    End Function

    Public Function insertIntoAllVoucherTable(v_id As Integer, taxIncluded As Boolean, totalTax As Decimal) As Boolean
        Return insertIntoAllVouchersTable(v_id, taxIncluded, totalTax)
    End Function

    ''' <summary>
    ''' After an edit the form's data was saved as the newest voucher; the old voucher's lines are
    ''' removed and the new one takes the old id.
    ''' </summary>
    Public Function updateVoucherNumberAfterEdit(oldVoucherId As Integer) As Boolean
        Dim newId As Integer = getMaxVoucherID()
        If newId = oldVoucherId Then Return True
        Return deleteVoucherLines(oldVoucherId) And renumberVoucher(newId, oldVoucherId)
    End Function

    ''' <summary>
    ''' In web mode the server's id (and number, when given) replace the local ones.
    ''' </summary>
    Public Function updateServerV_IdforVoucher(serverVId As String, localVId As String, v_type As String, serverVchNo As String) As Boolean
        Dim status As Boolean = renumberVoucher(localVId, serverVId)
        If serverVchNo <> "" Then status = status And vchExecute("UPDATE vouchers SET vch_no = @vch_no WHERE v_id = @v_id AND (@v_type = '' OR v_type = @v_type);",
                                                                 "@vch_no", serverVchNo, "@v_id", serverVId, "@v_type", v_type)
        Return status
    End Function

    Public Function updateServerV_IdforPOSOVoucher(serverVId As String, localVId As String, serverVchNo As String) As Boolean
        Dim status As Boolean = True
        For Each tableName As String In {"po_so_vouchers", "po_so_item", "po_so_tax"}
            status = status And vchExecute("UPDATE " & tableName & " SET v_id = @to WHERE v_id = @from;", "@to", serverVId, "@from", localVId)
        Next
        If serverVchNo <> "" Then status = status And vchExecute("UPDATE po_so_vouchers SET vch_no = @vch_no WHERE v_id = @v_id;", "@vch_no", serverVchNo, "@v_id", serverVId)
        Return status
    End Function

    Public Function updateEwayBillNoInVoucher(v_id As String, ewayBillNo As String) As Boolean
        Return vchExecute("UPDATE vouchers SET ecom_gstin = @eway WHERE v_id = @v_id;", "@eway", ewayBillNo, "@v_id", v_id)
    End Function

    Friend Function updateEInvoiceDetailsInVoucher(v_id As String, details As eInvoiceStruct) As Boolean
        Return vchExecute("UPDATE vouchers SET e_invoice_ack_no = @ack_no, e_invoice_ack_date = @ack_date, e_invoice_irn = @irn, e_invoice_signed_invoice = @invoice, e_invoice_signed_qrcode = @qrcode WHERE v_id = @v_id;",
            "@ack_no", details.e_invoice_ack_no, "@ack_date", details.e_invoice_ack_date, "@irn", details.e_invoice_irn, "@invoice", details.e_invoice_signed_invoice, "@qrcode", details.e_invoice_signed_qrcode, "@v_id", v_id)
    End Function

    ''' <summary>
    ''' Sets off each bill in vidList by the amount at the same index in amountList against the
    ''' receipt, payment or return rpVId (-1 and -2 stand for advance and opening balance).
    ''' </summary>
    Public Function setOffPaymentAgainstUnpaidPurchaseOrSale(vidList As ArrayList, amountList As ArrayList, rpVId As Integer) As Boolean
        Dim status As Boolean = True
        For i As Integer = 0 To vidList.Count - 1
            status = status And vchExecute("INSERT INTO bill_receipt_payment (r_p_v_id, b_v_id, amount) VALUES (@r_p_v_id, @b_v_id, @amount);",
                                           "@r_p_v_id", rpVId, "@b_v_id", vidList(i), "@amount", vchDecimal(amountList(i)))
        Next
        Return status
    End Function

    ''' <summary>
    ''' Delivery challans turned into an invoice are removed: the invoice now carries their goods.
    ''' </summary>
    Public Function setOffDeliveryChallanAgainstInvoice(challanIdList As ArrayList) As Boolean
        Dim status As Boolean = True
        For Each challanId As Object In challanIdList
            status = status And callDeleteVoucher(CInt(challanId), False)
        Next
        Return status
    End Function

    ''' <summary>
    ''' Writes one audit_log row. A zero timestamp is taken as now.
    ''' </summary>
    Public Function writeToAuditLog(json As String, v_id As String, vch_no As String, username As String, reason As String, task As String,
                                    v_type As String, v_date As String, unixTimeStamp As Long) As Boolean
        If unixTimeStamp = 0 Then unixTimeStamp = DateTimeOffset.UtcNow.ToUnixTimeSeconds()
        Return vchExecute("INSERT INTO audit_log (v_id, vch_no, username, deviceid, task, unixtimestamp, reason, json, v_type, v_date) VALUES (@v_id, @vch_no, @username, @deviceid, @task, @ts, @reason, @json, @v_type, @v_date);",
                          "@v_id", v_id, "@vch_no", vch_no, "@username", username, "@deviceid", GlobalDefines.deviceId, "@task", task, "@ts", unixTimeStamp,
                          "@reason", reason, "@json", json, "@v_type", v_type, "@v_date", v_date)
    End Function

#End Region

#Region "Reading a voucher"

    Public Function getVoucherDetails(v_id As Object, ByRef rdr As SQLiteDataReader, idList As IEnumerable) As Boolean
        rdr = vchLines("*", "vouchers", v_id, idList, "v_id")
        Return rdr IsNot Nothing
    End Function

    ''' <summary>
    ''' Sales lines of the voucher, or of every delivery challan in challanIdList.
    ''' </summary>
    Public Function getVoucherDetailsFromSales(v_id As Object, ByRef rdr As SQLiteDataReader, latestFirst As Boolean, challanIdList As IEnumerable) As Boolean
        rdr = vchLines("s_v_id, " & vchItemColumns("sp_per_unit"), "sales", v_id, challanIdList, "v_id, s_v_id" & If(latestFirst, " DESC", ""))
        Return rdr IsNot Nothing
    End Function

    Public Function getDetailsFromPurchasesGivenVoucherID(v_id As Object, ByRef rdr As SQLiteDataReader, latestFirst As Boolean) As Boolean
        rdr = vchLines(vchItemColumns("cost_per_unit"), "purchases", v_id, Nothing, "rowid" & If(latestFirst, " DESC", ""))
        Return rdr IsNot Nothing
    End Function

    Public Function getVoucherDetailsFromServiceSales(v_id As Object, ByRef rdr As SQLiteDataReader) As Boolean
        rdr = vchLines("v_id, service, rate_per_unit, units, IFNULL(desc,'') AS desc, IFNULL(discount,0) AS discount, IFNULL(scheme_name,'') AS scheme_name, mrp",
                       "service_sales", v_id, Nothing, "rowid")
        Return rdr IsNot Nothing
    End Function

    Public Function getDetailsFromVoucherTaxGivenVchID(v_id As Object, ByRef rdr As SQLiteDataReader) As Boolean
        rdr = vchReader("SELECT voucher_id, scheme_name, inc_ex, amount FROM voucher_tax WHERE voucher_id = @v_id;", "@v_id", v_id)
        Return rdr IsNot Nothing
    End Function

    Public Function getDetailsFromAllVouchersTableGivenVoucherId(v_id As Object, ByRef rdr As SQLiteDataReader) As Boolean
        rdr = vchLines("*", "vouchers_all", v_id, Nothing, "rowid")
        Return rdr IsNot Nothing
    End Function

    ''' <summary>
    ''' Charge, discount and round-off legs of the voucher, or of every delivery challan in
    ''' challanIdList. A delivery challan keeps them only here, as it has no ledger legs.
    ''' </summary>
    Public Function getDetailsFromCombinedVoucherTableGivenVoucherId(v_id As Object, isDeliveryChallan As Boolean, challanIdList As IEnumerable) As SQLiteDataReader
        Return vchLines("v_id, debit, credit, amount", "combined_vouchers", v_id, challanIdList, "v_id, rowid")
    End Function

    Public Function getBillDetails(v_id As Object, ByRef rdr As SQLiteDataReader) As Boolean
        rdr = vchLines("v_id, amount, due_date", "bill", v_id, Nothing, "rowid")
        Return rdr IsNot Nothing
    End Function

    Public Function getDispatchDetails(v_id As Object, ByRef rdr As SQLiteDataReader) As Boolean
        rdr = vchLines("v_id, doc_no, dispatched_through, destination", "disptach_details", v_id, Nothing, "rowid")
        Return rdr IsNot Nothing
    End Function

    Public Function fetchDispatchDetails(v_id As String, ByRef docNo As String, ByRef dispatchedThrough As String, ByRef destination As String) As Boolean
        Dim rdr As SQLiteDataReader = Nothing
        getDispatchDetails(v_id, rdr)
        If rdr Is Nothing OrElse Not rdr.Read() Then Return False
        docNo = rdr("doc_no").ToString()
        dispatchedThrough = rdr("dispatched_through").ToString()
        destination = rdr("destination").ToString()
        Return True
    End Function

    ''' <summary>
    ''' Bills set off by a receipt, payment or return: column 1 is the bill (b_v_id), column 2 the
    ''' amount set off.
    ''' </summary>
    Public Function getInvoiceDetailsGivenReceiptNo(v_id As Object, ByRef rdr As SQLiteDataReader) As Boolean
        rdr = vchReader("SELECT r_p_v_id, b_v_id, amount FROM bill_receipt_payment WHERE r_p_v_id = @v_id ORDER BY rowid;", "@v_id", v_id)
        Return rdr IsNot Nothing
    End Function

    Public Function getVoucherDate(v_id As Integer) As String
        Return If(vchValue("SELECT date FROM vouchers WHERE v_id = @v_id;", "@v_id", v_id), "").ToString()
    End Function

    Public Function getVoucherType(v_id As Object) As String
        Return If(vchValue("SELECT v_type FROM vouchers WHERE v_id = @v_id;", "@v_id", v_id), "").ToString()
    End Function

    Public Function getSerialVoucherNo(v_id As Object) As String
        Return If(vchValue("SELECT vch_no FROM vouchers WHERE v_id = @v_id;", "@v_id", v_id), "").ToString()
    End Function

    ''' <summary>
    ''' The bill's due date, or the voucher date when the voucher has no bill.
    ''' </summary>
    Public Function getVoucherDueDate(v_id As String) As String
        Return If(vchValue("SELECT IFNULL((SELECT due_date FROM bill WHERE v_id = @v_id), date) FROM vouchers WHERE v_id = @v_id;", "@v_id", v_id), "").ToString()
    End Function

    Public Function getMaxVoucherDate() As String
        Return If(vchValue("SELECT MAX(date) FROM vouchers;"), "").ToString()
    End Function

    ''' <summary>
    ''' The latest date of any voucher or order, or today when there is none.
    ''' </summary>
    Public Function getMaxVoucherDateFromTransactions() As String
        Return If(vchValue("SELECT MAX(date) FROM (SELECT date FROM vouchers UNION ALL SELECT date FROM po_so_vouchers);"),
                  convertDateFromDisplayToSqliteFormat(Now)).ToString()
    End Function

    Public Function countNumberOfTransactionsFromVouchers() As Integer
        Return CInt(vchDecimal(vchValue("SELECT COUNT(*) FROM vouchers;")))
    End Function

    ''' <summary>
    ''' tableName is one of the code's fixed table names holding a v_id column.
    ''' </summary>
    Public Function vIdExistsInTable(v_id As String, tableName As String) As Boolean
        Return vchValue("SELECT 1 FROM " & tableName & " WHERE v_id = @v_id;", "@v_id", v_id) IsNot Nothing
    End Function

    ''' <summary>
    ''' The voucher types of the voucher form: the standard ones and any other type stored in
    ''' vouchers, except manufacturing and stock entries, which have forms of their own.
    ''' </summary>
    Public Function getVoucherTypeList() As String()
        Dim types As New List(Of String) From {_v_type_sales, _v_type_purchase, _v_type_receipt, _v_type_payment, _v_type_journal, _v_type_contra, _v_type_sr, _v_type_pr}
        Using rdr As SQLiteDataReader = vchReader("SELECT DISTINCT v_type FROM vouchers WHERE v_type NOT IN (@m, @sj, @sa);",
                                                  "@m", _manufacturing, "@sj", _stock_journal, "@sa", _stock_adjustment)
            While rdr IsNot Nothing AndAlso rdr.Read()
                If Not types.Contains(rdr(0).ToString()) AndAlso rdr(0).ToString() <> "" Then types.Add(rdr(0).ToString())
            End While
        End Using
        Return types.ToArray()
    End Function

    ''' <summary>
    ''' Sets the voucher form's type and sub type for editing the voucher (sub type 2 for a receipt
    ''' and 5 for a payment settling bills) and tells whether it is a multiple-expense voucher: a
    ''' payment, receipt or journal whose legs are in combined_vouchers and which settles no bill.
    ''' </summary>
    Public Function setValuesForCreateVoucherGivenVoucherNo(v_id As String) As Boolean
        Dim vType As String = getVoucherType(v_id)
        Dim againstBill As Boolean = isVoucherAgainstBill(v_id)
        setValuesForCreateVoucher(vType, If(againstBill AndAlso vType = _v_type_receipt, CStr(RECEIPT_FROM_CUSTOMER), If(againstBill AndAlso vType = _v_type_payment, CStr(PAYMENT_TO_SUPPLIER), "-1")))
        Return (vType = _v_type_payment OrElse vType = _v_type_receipt OrElse vType = _v_type_journal) AndAlso Not againstBill AndAlso
            vchValue("SELECT 1 FROM combined_vouchers WHERE v_id = @v_id;", "@v_id", v_id) IsNot Nothing
    End Function

    Public Function isVoucherAgainstBill(v_id As String) As Boolean
        Return vchValue("SELECT 1 FROM bill_receipt_payment WHERE r_p_v_id = @v_id;", "@v_id", v_id) IsNot Nothing
    End Function

    ''' <summary>
    ''' A voucher is settled once a receipt, payment or return has been set off against it.
    ''' </summary>
    Public Function isVoucherAlreadySettled(v_id As String) As Boolean
        Return vchValue("SELECT 1 FROM bill_receipt_payment WHERE b_v_id = @v_id AND r_p_v_id > 0;", "@v_id", v_id) IsNot Nothing
    End Function

    Public Function isVoucherPayRoll(v_id As String) As Boolean
        Return vchValue("SELECT 1 FROM salaryTransaction WHERE s_v_id = @v_id;", "@v_id", v_id) IsNot Nothing
    End Function

    Public Function isEInvoiceForVoucherAlreadyGenerated(v_id As String) As Boolean
        Return vchValue("SELECT 1 FROM vouchers WHERE v_id = @v_id AND IFNULL(e_invoice_irn,'') <> '';", "@v_id", v_id) IsNot Nothing
    End Function

    ''' <summary>
    ''' What is still due on a bill: its amount (the voucher amount when it has no bill row) less
    ''' everything set off against it.
    ''' </summary>
    Public Function getOutstandingAmountGivenVchNo(v_id As String) As Decimal
        Return vchDecimal(vchValue("SELECT IFNULL((SELECT SUM(amount) FROM bill WHERE v_id = @v_id), amount) - IFNULL((SELECT SUM(amount) FROM bill_receipt_payment WHERE b_v_id = @v_id),0) FROM vouchers WHERE v_id = @v_id;", "@v_id", v_id))
    End Function

    ''' <summary>
    ''' A voucher's identity across devices: its type, number and date, "#"-separated (the number
    ''' may itself hold "#"). Orders are read from po_so_vouchers.
    ''' </summary>
    Public Function makeVchNoString(v_id As Integer, isOrder As Boolean) As String
        Using rdr As SQLiteDataReader = vchReader("SELECT v_type, vch_no, date FROM " & If(isOrder, "po_so_vouchers", "vouchers") & " WHERE v_id = @v_id;", "@v_id", v_id)
            If rdr Is Nothing OrElse Not rdr.Read() Then Return ""
            Return rdr("v_type").ToString() & "#" & rdr("vch_no").ToString() & "#" & rdr("date").ToString()
        End Using
    End Function

    ''' <summary>
    ''' The id of the voucher (or order) named by makeVchNoString, or -1.
    ''' </summary>
    Public Function findVId(vchNoString As String, isOrder As Boolean) As Integer
        Dim parts As String() = vchNoString.Split("#"c)
        If parts.Length < 3 Then Return -1
        Dim found As Object = vchValue("SELECT v_id FROM " & If(isOrder, "po_so_vouchers", "vouchers") & " WHERE v_type = @v_type AND vch_no = @vch_no AND date = @date ORDER BY v_id DESC;",
                                       "@v_type", parts(0), "@vch_no", String.Join("#", parts, 1, parts.Length - 2), "@date", parts(parts.Length - 1))
        Return If(found Is Nothing, -1, CInt(found))
    End Function

    ''' <summary>
    ''' True when another voucher (or order, when isVoucher is False) of the type already has the
    ''' number; editVId is the voucher being edited, "" for a new one.
    ''' </summary>
    Public Function checkDuplicateVoucherNumber(vch_no As String, editVId As String, isVoucher As Boolean, v_type As String) As Boolean
        Return vchValue("SELECT 1 FROM " & If(isVoucher, "vouchers", "po_so_vouchers") & " WHERE vch_no = @vch_no AND v_type = @v_type AND v_id <> @edit;",
                        "@vch_no", vch_no, "@v_type", v_type, "@edit", If(editVId = "", -1, CObj(editVId))) IsNot Nothing
    End Function

    ''' <summary>
    ''' The same check for the reference number; an empty one never clashes. With anyVoucherType
    ''' every type is searched.
    ''' </summary>
    Public Function checkDuplicateRefNumber(ref_no As String, editVId As String, isVoucher As Boolean, v_type As String, anyVoucherType As Boolean) As Boolean
        If ref_no = "" Then Return False
        Return vchValue("SELECT 1 FROM " & If(isVoucher, "vouchers", "po_so_vouchers") & " WHERE ref_no = @ref_no AND (v_type = @v_type OR @any = 1) AND v_id <> @edit;",
                        "@ref_no", ref_no, "@v_type", v_type, "@any", If(anyVoucherType, 1, 0), "@edit", If(editVId = "", -1, CObj(editVId))) IsNot Nothing
    End Function

    ''' <summary>
    ''' The number after the latest one of the voucher type (for sales, delivery challans, invoice
    ''' type 2, have their own series), or "" when there is none. resultSet receives
    ''' "prefix;digits" of that latest number.
    ''' </summary>
    Public Function getMaxSerialVchNoGivenVchType(v_type As String, invoice_type As Integer, ByRef resultSet As String) As String
        Dim lastNo As Object = vchValue("SELECT vch_no FROM vouchers WHERE v_type = @v_type AND IFNULL(vch_no,'') <> '' AND (v_type <> 'Sales' OR (IFNULL(invoice_type,0) = 2) = (@invoice_type = 2)) ORDER BY v_id DESC;",
                                        "@v_type", v_type, "@invoice_type", invoice_type)
        If lastNo Is Nothing Then Return ""
        Return nextVchNo(lastNo.ToString(), resultSet)
    End Function

    Public Function getNextSerialVchNo(vch_no As String, ByRef resultSet As String) As String
        Return nextVchNo(vch_no, resultSet)
    End Function

    ''' <summary>
    ''' The numbers of the delivery challans turned into one invoice, comma-separated.
    ''' </summary>
    Public Function getAllVchNoOfConvertChalanToInvoice(challanIdList As ArrayList) As String
        Dim numbers As New List(Of String)
        Using rdr As SQLiteDataReader = vchLines("vch_no", "vouchers", Nothing, challanIdList, "v_id")
            While rdr IsNot Nothing AndAlso rdr.Read()
                numbers.Add(rdr(0).ToString())
            End While
        End Using
        Return String.Join(", ", numbers)
    End Function

    ''' <summary>
    ''' For each challan of challanIdList with one discount and tax for the whole challan (item_mode
    ''' 1), keyed by its v_id as read: the discount as a percentage of its goods, its tax scheme
    ''' and whether the tax is inclusive.
    ''' </summary>
    Public Sub fillHashMapToConvertChalanToInvoice(challanIdList As ArrayList, ByRef hashDiscountScheme As Hashtable)
        Dim nameValues As New List(Of Object)
        Dim sql As String = "SELECT v.v_id, IFNULL(IFNULL((SELECT SUM(amount) FROM combined_vouchers c WHERE c.v_id = v.v_id AND c.debit = 'Discount On Sale'),0) * 100.0 / " &
            "NULLIF((SELECT SUM(units * sp_per_unit) FROM sales s WHERE s.v_id = v.v_id),0),0), IFNULL(t.scheme_name,''), IFNULL(t.inc_ex,'') " &
            "FROM vouchers v LEFT JOIN voucher_tax t ON t.voucher_id = v.v_id WHERE v.item_mode = 1 AND v.v_id IN " & vchInList(challanIdList, nameValues) & ";"
        Using rdr As SQLiteDataReader = vchReader(sql, nameValues.ToArray())
            While rdr IsNot Nothing AndAlso rdr.Read()
                Dim scheme As New discountAndTaxSchemeStructure
                scheme.discountPercentage = Format(vchDecimal(rdr(1)), decimalFormat)
                scheme.taxScheme = rdr(2).ToString()
                scheme.inc_ex = rdr(3).ToString()
                If Not hashDiscountScheme.ContainsKey(rdr(0)) Then hashDiscountScheme.Add(rdr(0), scheme)
            End While
        End Using
    End Sub

#End Region

#Region "Orders"

    Public Function getPoSoDetails(v_id As Object, ByRef rdr As SQLiteDataReader) As Boolean
        rdr = vchLines("*", "po_so_vouchers", v_id, Nothing, "v_id")
        Return rdr IsNot Nothing
    End Function

    ''' <summary>
    ''' Lines of the order, or of every order in orderIdList (an order turned into one voucher).
    ''' </summary>
    Public Function getDetailsFromPoSoItemTable(v_id As Object, ByRef rdr As SQLiteDataReader, orderIdList As IEnumerable) As Boolean
        rdr = vchLines("v_id, item, rate_per_unit, units, IFNULL(discount,0) AS discount, IFNULL(scheme_name,'') AS scheme_name, IFNULL(desc,'') AS desc",
                       "po_so_item", v_id, orderIdList, "v_id, rowid")
        Return rdr IsNot Nothing
    End Function

    Public Function getDetailsFromPoSoTaxTable(v_id As Object, ByRef rdr As SQLiteDataReader) As Boolean
        rdr = vchLines("v_id, scheme_name, amount", "po_so_tax", v_id, Nothing, "rowid")
        Return rdr IsNot Nothing
    End Function

    Public Function getAllPurchaseSalesOrderForDateRange(startDate As String, endDate As String, ByRef rdr As SQLiteDataReader) As Boolean
        rdr = vchReader("SELECT * FROM po_so_vouchers WHERE date BETWEEN @start AND @end ORDER BY date, v_id;", "@start", startDate, "@end", endDate)
        Return rdr IsNot Nothing
    End Function

    Public Function deletePurchaseSaleOrder(v_id As String) As Boolean
        Return deletePurchaseSaleOrderItem(v_id) And deletePurchaseSaleOrderTax(v_id) And deletePurchaseSaleOrderVouchers(v_id)
    End Function

#End Region

#Region "Delete, cancel, paid, recurring"

    ''' <summary>
    ''' Deletes the voucher with every row keyed by it (its reference documents are the caller's)
    ''' and the set-offs made against it.
    ''' </summary>
    Public Function callDeleteVoucher(v_id As Integer, silent As Boolean) As Boolean
        Dim status As Boolean = deleteVoucherLines(v_id, silent)
        For Each sql As String In {"DELETE FROM bill_receipt_payment WHERE b_v_id = @v_id;", "DELETE FROM disptach_details WHERE v_id = @v_id;",
                                   "DELETE FROM recurring_vouchers WHERE v_id = @v_id;", "DELETE FROM bank_reconcile WHERE v_id = @v_id;",
                                   "DELETE FROM salaryTransaction WHERE s_v_id = @v_id;", "DELETE FROM vouchers WHERE v_id = @v_id;"}
            status = status And nativeInsertUpdateDelete("", silent, vchCommand(sql, "@v_id", v_id))
        Next
        Return status
    End Function

    ''' <summary>
    ''' A cancelled voucher keeps its number and date with amount 0 and the reason in remarks; its
    ''' ledger, stock, tax and bill rows are removed.
    ''' </summary>
    Public Function cancelVoucher(v_id As Integer, reason As String) As Boolean
        Return deleteVoucherLines(v_id) And vchExecute("DELETE FROM recurring_vouchers WHERE v_id = @v_id;", "@v_id", v_id) And
            vchExecute("UPDATE vouchers SET amount = 0, paid_amount = 0, return_amount = 0, remarks = @reason WHERE v_id = @v_id;", "@reason", reason, "@v_id", v_id)
    End Function

    ''' <summary>
    ''' Marks a bill paid by setting off what is due against -1 (paid outside the books).
    ''' </summary>
    Public Function markVoucherAsPaid(v_id As Integer) As Boolean
        Dim due As Decimal = getOutstandingAmountGivenVchNo(CStr(v_id))
        If due = 0 Then Return True
        Return vchExecute("INSERT INTO bill_receipt_payment (r_p_v_id, b_v_id, amount) VALUES (-1, @v_id, @amount);", "@v_id", v_id, "@amount", due)
    End Function

    Public Function markVoucherAsUnpaid(v_id As Integer) As Boolean
        Return vchExecute("DELETE FROM bill_receipt_payment WHERE b_v_id = @v_id AND r_p_v_id = -1;", "@v_id", v_id)
    End Function

    Public Function removeRecurringTransactionsDetails(v_id As Integer) As Boolean
        Return vchExecute("DELETE FROM recurring_vouchers WHERE v_id = @v_id;", "@v_id", v_id)
    End Function

    ''' <summary>
    ''' Makes the voucher recur; recurringType 1 to 10 is daily, weekly, monthly, quarterly,
    ''' half-yearly, yearly, every 2, 4 or 6 weeks, every 2 months.
    ''' </summary>
    Public Function updateRecurringTransactionsDetails(v_id As Integer, nextDate As String, recurringType As Integer) As Boolean
        Return removeRecurringTransactionsDetails(v_id) And
            vchExecute("INSERT INTO recurring_vouchers (v_id, next_date, recurring_type) VALUES (@v_id, @next_date, @type);", "@v_id", v_id, "@next_date", nextDate, "@type", recurringType)
    End Function

    Public Function getNextDateForRecurringTransaction(v_id As String) As String
        Return If(vchValue("SELECT next_date FROM recurring_vouchers WHERE v_id = @v_id;", "@v_id", v_id), "").ToString()
    End Function

    ''' <summary>
    ''' Once the recurring voucher has been entered again as newVId, the recurrence moves to the
    ''' new voucher and its next date moves on by one period.
    ''' </summary>
    Public Function updateRecurringTransactionsAfterEntry(oldVId As String, newVId As Integer) As Boolean
        Dim units As String() = {"", "date", "date", "month", "month", "month", "year", "date", "date", "date", "month"}
        Dim counts As Integer() = {0, 1, 7, 1, 3, 6, 1, 14, 28, 42, 2}
        Dim nextDate As String = ""
        Dim recurringType As Integer = 0
        Using rdr As SQLiteDataReader = vchReader("SELECT next_date, recurring_type FROM recurring_vouchers WHERE v_id = @v_id;", "@v_id", oldVId)
            If rdr IsNot Nothing AndAlso rdr.Read() Then
                nextDate = rdr("next_date").ToString()
                recurringType = CInt(vchDecimal(rdr("recurring_type")))
            End If
        End Using
        If recurringType < 1 OrElse recurringType > 10 Then Return False
        Return vchExecute("UPDATE recurring_vouchers SET v_id = @new, next_date = @next_date WHERE v_id = @old;", "@new", newVId,
                          "@next_date", addAPeriod(nextDate, units(recurringType), counts(recurringType)), "@old", oldVId)
    End Function

#End Region

#Region "Balances"

    ''' <summary>
    ''' Whether an account's opening balance counts: not for the trading and profit and loss groups
    ''' (g_post t_d, t_c, pl_d, pl_c), which start every year at nil. accType "" is looked up.
    ''' </summary>
    Public Function includeOpeningBalanceOfExpenseAccounts(accName As String, accType As String) As Boolean
        Return vchValue("SELECT 1 FROM groups WHERE g_name = IFNULL(NULLIF(@a_type,''), (SELECT a_type FROM account_detail WHERE aname = @aname)) AND g_post IN ('t_d','t_c','pl_d','pl_c');",
                        "@a_type", accType, "@aname", accName) Is Nothing
    End Function

    ''' <summary>
    ''' The account's balance from its ledger legs, in the direction of its type: debits less
    ''' credits for type 'd', credits less debits otherwise. As opening, the legs before startDate;
    ''' otherwise those from startDate (when given) to endDate (when given). includeOpeningBalance
    ''' adds op_bal.
    ''' </summary>
    Public Function getOpeningOrClosingBalanceGivenDate(accName As String, startDate As String, endDate As String, isOpening As Boolean, includeOpeningBalance As Boolean) As Decimal
        Dim period As String = If(isOpening, " AND date < @start", If(startDate = "", "", " AND date >= @start") & If(endDate = "", "", " AND date <= @end"))
        Return vchDecimal(vchValue("SELECT (CASE WHEN IFNULL(type,'d') = 'd' THEN 1 ELSE -1 END) * (IFNULL((SELECT SUM(amount) FROM vouchers_all WHERE debit = @aname" & period & "),0)" &
                                   " - IFNULL((SELECT SUM(amount) FROM vouchers_all WHERE credit = @aname" & period & "),0)) + (CASE WHEN @withOpening = 1 THEN IFNULL(op_bal,0) ELSE 0 END)" &
                                   " FROM account_detail WHERE aname = @aname;", "@aname", accName, "@start", startDate, "@end", endDate, "@withOpening", If(includeOpeningBalance, 1, 0)))
    End Function

#End Region

#Region "Stock and items"

    ''' <summary>
    ''' Units of the item in stock (optionally in one warehouse): stock in less stock out dated up
    ''' to asOn, or before it when beforeDate is set (the opening stock of that day).
    ''' </summary>
    Public Function getItemUnitsLeft(itemName As String, asOn As String, Optional beforeDate As Boolean = False, Optional w_name As String = "") As Decimal
        Dim condition As String = "item = @item AND date " & If(beforeDate, "<", "<=") & " @date AND (@w_name = '' OR IFNULL(w_name,'') = @w_name)"
        Return vchDecimal(vchValue("SELECT IFNULL((SELECT SUM(units) FROM purchases WHERE " & condition & "),0) - IFNULL((SELECT SUM(units) FROM sales WHERE " & condition & "),0);",
                                   "@item", itemName, "@date", asOn, "@w_name", w_name))
    End Function

    ''' <summary>
    ''' Value of the item's stock at its average cost: the units left times the cost of all stock
    ''' taken in over the units taken in, within the same dates.
    ''' </summary>
    Public Function getItemInvValue(itemName As String, asOn As String, beforeDate As Boolean) As Decimal
        Using rdr As SQLiteDataReader = vchReader("SELECT SUM(units), SUM(units * cost_per_unit) FROM purchases WHERE item = @item AND date " & If(beforeDate, "<", "<=") & " @date;", "@item", itemName, "@date", asOn)
            If rdr Is Nothing OrElse Not rdr.Read() OrElse vchDecimal(rdr(0)) = 0 Then Return 0
            Return getItemUnitsLeft(itemName, asOn, beforeDate) * vchDecimal(rdr(1)) / vchDecimal(rdr(0))
        End Using
    End Function

    ''' <summary>
    ''' Value of the stock of every item.
    ''' </summary>
    Public Function getInvValue(asOn As String, beforeDate As Boolean) As Decimal
        Dim items As New List(Of String)
        Using rdr As SQLiteDataReader = vchReader("SELECT item FROM item_measure;")
            While rdr IsNot Nothing AndAlso rdr.Read()
                items.Add(rdr(0).ToString())
            End While
        End Using
        Return items.Sum(Function(item) getItemInvValue(item, asOn, beforeDate))
    End Function

    ''' <summary>
    ''' Stock per item and batch (stockAvl) with the batch details of its stock in; item, batch,
    ''' brand and w_name filter when not "".
    ''' </summary>
    Public Function getItemUnitsLeftBatchWise(asOn As String, beforeDate As Boolean, itemName As String, batch As String, brand As String, w_name As String) As SQLiteDataReader
        Dim op As String = If(beforeDate, "<", "<=")
        Return vchReader("SELECT p.item, p.batch, p.brand, p.mfg_date, p.exp_date, p.size, p.srno, p.weight, p.height, p.count, SUM(p.units) - IFNULL((SELECT SUM(s.units) FROM sales s WHERE s.item = p.item AND IFNULL(s.batch,'') = IFNULL(p.batch,'') AND s.date " & op & " @date),0) AS stockAvl " &
                         "FROM purchases p WHERE p.date " & op & " @date AND (@item = '' OR p.item = @item) AND (@batch = '' OR p.batch = @batch) AND (@brand = '' OR p.brand = @brand) AND (@w_name = '' OR p.w_name = @w_name) " &
                         "GROUP BY p.item, IFNULL(p.batch,'') HAVING stockAvl <> 0 ORDER BY p.item;", "@date", asOn, "@item", itemName, "@batch", batch, "@brand", brand, "@w_name", w_name)
    End Function

    ''' <summary>
    ''' Item name to the list of its batches taken into stock.
    ''' </summary>
    Public Function getItemBatchHashMap() As Hashtable
        Return purchaseValuesByItem("batch")
    End Function

    ''' <summary>
    ''' SQL condition (after " AND " or " WHERE ") leaving out the lines p of estimates and of
    ''' purchase orders.
    ''' </summary>
    Public Function returnVIDNotInEstimatePO(startsWhere As Boolean, excludeEstimates As Boolean, excludePurchaseOrders As Boolean) As String
        Dim types As New List(Of String)
        If excludeEstimates Then types.Add("'Estimate'")
        If excludePurchaseOrders Then types.Add("'" & _purchase_order & "'")
        If types.Count = 0 Then Return ""
        Return If(startsWhere, " WHERE ", " AND ") & "p.v_id NOT IN (SELECT v_id FROM vouchers WHERE v_type IN (" & String.Join(",", types) & "))"
    End Function

    ''' <summary>
    ''' Last price the item was bought at (from the supplier when given); with useDefaultPrice the
    ''' item's default purchase price when it was never bought.
    ''' </summary>
    Public Function getPreviousPurchasePriceGivenItemName(itemName As String, supplier As String, useDefaultPrice As Boolean) As Decimal
        Dim price As Object = vchValue("SELECT p.cost_per_unit FROM purchases p JOIN vouchers v ON v.v_id = p.v_id WHERE p.item = @item AND v.v_type = 'Purchase' AND (@party = '' OR v.credit = @party) ORDER BY p.date DESC, p.v_id DESC;",
                                       "@item", itemName, "@party", supplier)
        If price Is Nothing AndAlso useDefaultPrice Then price = vchValue("SELECT defaultpurchaseprice FROM item_measure WHERE item = @item;", "@item", itemName)
        Return vchDecimal(price)
    End Function

    Public Function getPreviousSalePriceGivenItemName(itemName As String, customer As String, useDefaultPrice As Boolean) As Decimal
        Dim price As Object = vchValue("SELECT s.sp_per_unit FROM sales s JOIN vouchers v ON v.v_id = s.v_id WHERE s.item = @item AND v.v_type = 'Sales' AND (@party = '' OR v.debit = @party) ORDER BY s.date DESC, s.v_id DESC;",
                                       "@item", itemName, "@party", customer)
        If price Is Nothing AndAlso useDefaultPrice Then price = vchValue("SELECT defaultsellingprice FROM item_measure WHERE item = @item;", "@item", itemName)
        Return vchDecimal(price)
    End Function

    ''' <summary>
    ''' Discount of the item's last sale (from the customer when given); multiDiscount receives its
    ''' multiple-discount text.
    ''' </summary>
    Public Function getPreviousSaleDiscountGivenItemName(itemName As String, customer As String, ByRef multiDiscount As String) As Decimal
        Using rdr As SQLiteDataReader = vchReader("SELECT IFNULL(s.discount,0), IFNULL(s.qty_type,'') FROM sales s JOIN vouchers v ON v.v_id = s.v_id WHERE s.item = @item AND v.v_type = 'Sales' AND (@party = '' OR v.debit = @party) ORDER BY s.date DESC, s.v_id DESC;",
                                                  "@item", itemName, "@party", customer)
            If rdr Is Nothing OrElse Not rdr.Read() Then Return 0
            multiDiscount = rdr(1).ToString()
            Return vchDecimal(rdr(0))
        End Using
    End Function

    Public Function getPreviousSalePriceGivenServiceName(serviceName As String, customer As String) As Decimal
        Return vchDecimal(vchValue("SELECT s.rate_per_unit FROM service_sales s JOIN vouchers v ON v.v_id = s.v_id WHERE s.service = @service AND v.v_type = 'Sales' AND (@party = '' OR v.debit = @party) ORDER BY v.date DESC, s.v_id DESC;",
                                   "@service", serviceName, "@party", customer))
    End Function

    ''' <summary>
    ''' Opening stock of the item (purchases rows with v_id -1) at cost per unit.
    ''' </summary>
    Public Function insertItemIntoPurchases(p_date As String, itemName As String, costPerUnit As Decimal, units As Decimal, silent As Boolean) As Boolean
        Return nativeInsertUpdateDelete("", silent, vchCommand("INSERT INTO purchases (v_id, date, item, cost_per_unit, units) VALUES (-1, @date, @item, @cost, @units);",
                                                              "@date", p_date, "@item", itemName, "@cost", costPerUnit, "@units", units))
    End Function

    ''' <summary>
    ''' Opening stock split by warehouse (w_names) or by batch (batches and the lists beside it);
    ''' entry i of each list belongs to units(i). replaceOpening first removes the item's opening
    ''' stock.
    ''' </summary>
    Public Function insertItemIntoPurchasesWithWarehouseOrBatchExpiry(p_date As String, itemName As String, costPerUnit As Decimal, w_names As IList, units As IList,
                                                                      batches As IList, brands As IList, mfgDates As IList, expDates As IList, weights As IList,
                                                                      heights As IList, counts As IList, srnos As IList, silent As Boolean, replaceOpening As Boolean) As Boolean
        Dim status As Boolean = Not replaceOpening OrElse deleteOldItemFromPurchases(itemName)
        Dim entry = Function(list As IList, i As Integer) If(list IsNot Nothing AndAlso i < list.Count, list(i), Nothing)
        For i As Integer = 0 To units.Count - 1
            status = status And nativeInsertUpdateDelete("", silent, vchCommand("INSERT INTO purchases (v_id, date, item, cost_per_unit, units, w_name, batch, brand, mfg_date, exp_date, weight, height, count, srno) " &
                                                                               "VALUES (-1, @date, @item, @cost, @units, @w_name, @batch, @brand, @mfg_date, @exp_date, @weight, @height, @count, @srno);",
                                                                               "@date", p_date, "@item", itemName, "@cost", costPerUnit, "@units", vchDecimal(units(i)), "@w_name", entry(w_names, i),
                                                                               "@batch", entry(batches, i), "@brand", entry(brands, i), "@mfg_date", entry(mfgDates, i), "@exp_date", entry(expDates, i),
                                                                               "@weight", entry(weights, i), "@height", entry(heights, i), "@count", entry(counts, i), "@srno", entry(srnos, i)))
        Next
        Return status
    End Function

    Public Function deleteOldItemFromPurchases(itemName As String) As Boolean
        Return vchExecute("DELETE FROM purchases WHERE item = @item AND v_id = -1;", "@item", itemName)
    End Function

    ''' <summary>
    ''' New cost, quantity and date of the item's opening stock; added when it had none.
    ''' </summary>
    Public Function changeItemDetailsInPurchases(itemName As String, costPerUnit As String, units As String, p_date As String) As Boolean
        Dim changed As Integer = 0
        Dim status As Boolean = nativeInsertUpdateDelete("", False, vchCommand("UPDATE purchases SET cost_per_unit = @cost, units = @units, date = @date WHERE item = @item AND v_id = -1;",
                                                                              "@cost", vchDecimal(costPerUnit), "@units", vchDecimal(units), "@date", p_date, "@item", itemName), False, changed)
        If status AndAlso changed = 0 Then status = insertItemIntoPurchases(p_date, itemName, vchDecimal(costPerUnit), vchDecimal(units), False)
        Return status
    End Function

    Public Function changeItemDateInPurchases(itemName As String, p_date As String) As Boolean
        Return vchExecute("UPDATE purchases SET date = @date WHERE item = @item AND v_id = -1;", "@date", p_date, "@item", itemName)
    End Function

    ''' <summary>
    ''' Opening stock rows of the item: those of its first opening date, or all of them for an
    ''' item being edited.
    ''' </summary>
    Public Function getOpeningDetailsFromPurchasesGivenItemName(itemName As String, ByRef rdr As SQLiteDataReader, allOpeningRows As Boolean) As Boolean
        rdr = vchReader("SELECT * FROM purchases WHERE item = @item AND v_id = -1 AND (@all = 1 OR date = (SELECT MIN(date) FROM purchases WHERE item = @item AND v_id = -1)) ORDER BY rowid;",
                        "@item", itemName, "@all", If(allOpeningRows, 1, 0))
        Return rdr IsNot Nothing
    End Function

    ''' <summary>
    ''' The item's opening stock date (first column); the item exists from the day after.
    ''' </summary>
    Public Function getItemDetailsFromPurchasesForCreationDate(itemName As String, ByRef rdr As SQLiteDataReader) As Boolean
        rdr = vchReader("SELECT MIN(date) AS date FROM purchases WHERE item = @item AND v_id = -1 HAVING MIN(date) IS NOT NULL;", "@item", itemName)
        Return rdr IsNot Nothing
    End Function

    ''' <summary>
    ''' The stock (closing-stock value) entries, or only their names when allEntries is False.
    ''' </summary>
    Public Function getStockTable(allEntries As Boolean, ByRef rdr As SQLiteDataReader) As Boolean
        rdr = vchReader(If(allEntries, "SELECT rowid AS stock_id, stock_name, date, cl_bal FROM stock ORDER BY date, stock_name;", "SELECT DISTINCT stock_name FROM stock ORDER BY stock_name;"))
        Return rdr IsNot Nothing
    End Function

    ''' <summary>
    ''' Deletes the stock entry with the id (its rowid), as frmStockAccount does before saving an edit.
    ''' </summary>
    Public Function deleteStockEntry(stockId As Integer, silent As Boolean) As Boolean
        Dim cmd As New SQLiteCommand("DELETE FROM stock WHERE rowid = @id;")
        cmd.Parameters.AddWithValue("@id", stockId)
        Return nativeInsertUpdateDelete("", silent, cmd)
    End Function

    Public Function checkStockEntryExists(stockName As String, s_date As String) As Boolean
        Return vchValue("SELECT 1 FROM stock WHERE stock_name = @name AND date = @date;", "@name", stockName, "@date", s_date) IsNot Nothing
    End Function

    ''' <summary>
    ''' The stock entry with the id (its rowid), already positioned on its row.
    ''' </summary>
    Public Function fetchStockEntryDetails(stockId As Integer, ByRef rdr As SQLiteDataReader) As Boolean
        rdr = vchReader("SELECT rowid AS stock_id, stock_name, date, cl_bal FROM stock WHERE rowid = @id;", "@id", stockId)
        Return rdr IsNot Nothing AndAlso rdr.Read()
    End Function

#End Region

#Region "Reference documents"

    ''' <summary>
    ''' The document of a voucher, item ("item name") or employee ("empId_N"). A path stored with
    ''' os_type 0 is relative to the company folder and comes back in full. With withMode the
    ''' result is {path, os_type} ({"", -1} when there is none), else the path ("" when none).
    ''' </summary>
    Public Function fetchReferenceDoc(refKey As String, Optional withMode As Boolean = False) As Object
        Dim docPath As String = ""
        Dim osType As Integer = -1
        Using rdr As SQLiteDataReader = vchReader("SELECT doc_path, IFNULL(os_type,-1) FROM reference_docs WHERE v_id = @key;", "@key", refKey)
            If rdr IsNot Nothing AndAlso rdr.Read() Then
                docPath = rdr(0).ToString()
                osType = CInt(vchDecimal(rdr(1)))
            End If
        End Using
        If withMode Then Return New Object() {docPath, osType}
        Return If(osType = 0 AndAlso docPath <> "", IO.Path.Combine(returnCompanyFolderPath, docPath), docPath)
    End Function

    ''' <summary>
    ''' Attaches a document and returns the stored path. A path picked on this computer is kept as
    ''' it is (os_type of Windows); an imported one is relative to the company folder (os_type 0).
    ''' An empty path attaches nothing.
    ''' </summary>
    Public Function addReferenceDoc(refKey As String, docPath As String, Optional isImported As Boolean = False) As String
        If Trim(docPath) = "" Then Return ""
        vchExecute("INSERT INTO reference_docs (v_id, doc_path, os_type, unique_server_id) VALUES (@key, @path, @os_type, @usid);", "@key", refKey, "@path", docPath,
                   "@os_type", If(isImported, 0, AppAPIs.WindowsDeviceType), "@usid", If(isBKWebModeEnabled, getUniqueServerID(), ""))
        Return docPath
    End Function

    ''' <summary>
    ''' Detaches the documents of refKey (only docPath when given); a document kept in the company
    ''' folder (os_type 0) is deleted from it as well.
    ''' </summary>
    Public Function deleteReferenceDoc(refKey As String, Optional docPath As String = "", Optional osType As Integer = -1) As Boolean
        If osType = 0 AndAlso docPath <> "" AndAlso IO.File.Exists(IO.Path.Combine(returnCompanyFolderPath, docPath)) Then IO.File.Delete(IO.Path.Combine(returnCompanyFolderPath, docPath))
        Return vchExecute("DELETE FROM reference_docs WHERE v_id = @key AND (@path = '' OR doc_path = @path);", "@key", refKey, "@path", docPath)
    End Function

#End Region

#Region "Cheques and bank reconciliation"

    ''' <summary>
    ''' Cheque receipts (inward) or cheque payments (outward) with their status (kept in
    ''' port_code: New, Deposited, Cleared, Bounced); chequeStatus "ALL" lists every status.
    ''' </summary>
    Public Function getChequeStatus(isInward As Boolean, ByRef rdr As SQLiteDataReader, chequeStatus As String) As Boolean
        rdr = vchReader("SELECT v_id, date, vch_no, " & If(isInward, "credit", "debit") & " AS party_name, bank_name, card_number AS cheque_number, amount, IFNULL(port_code,'New') AS cheque_status " &
                        "FROM vouchers WHERE v_type = @v_type AND payment_mode = 'Cheque' AND (@status = 'ALL' OR IFNULL(port_code,'New') = @status) ORDER BY date, v_id;",
                        "@v_type", If(isInward, _v_type_receipt, _v_type_payment), "@status", chequeStatus)
        Return rdr IsNot Nothing
    End Function

    ''' <summary>
    ''' Gives the cheque a new status unless it is already Cleared or Bounced, which are final.
    ''' </summary>
    Public Function checkAndUpdateChequeStatus(v_id As Integer, newStatus As String) As Boolean
        Dim changed As Integer = 0
        Return nativeInsertUpdateDelete("", False, vchCommand("UPDATE vouchers SET port_code = @status WHERE v_id = @v_id AND IFNULL(port_code,'New') NOT IN ('Cleared','Bounced');",
                                                             "@status", newStatus, "@v_id", v_id), False, changed) AndAlso changed > 0
    End Function

    ''' <summary>
    ''' Fills the reconciliation grids with the account's unreconciled vouchers up to the statement
    ''' date: money paid out of it in dgPayments, money paid in in dgDeposits. Columns: tick,
    ''' date, number, other account, amount, voucher id.
    ''' </summary>
    Public Sub getReconTrans(statementDate As Date, accName As String, dgPayments As DataGridView, dgDeposits As DataGridView)
        Using rdr As SQLiteDataReader = vchReader("SELECT v_id, date, vch_no, debit, credit, amount FROM vouchers WHERE (debit = @acc OR credit = @acc) AND date <= @date AND amount <> 0 " &
                                                  "AND v_id NOT IN (SELECT v_id FROM bank_reconcile) ORDER BY date, v_id;", "@acc", accName, "@date", convertDateFromDisplayToSqliteFormat(statementDate))
            While rdr IsNot Nothing AndAlso rdr.Read()
                Dim isDeposit As Boolean = rdr("debit").ToString() = accName
                Dim grid As DataGridView = If(isDeposit, dgDeposits, dgPayments)
                grid.Rows.Add(False, convertDateFromSqliteToDisplayFormat(rdr("date").ToString()).ToString(frmNewMainMenu.cmbDateFormat.Text), rdr("vch_no").ToString(),
                              If(isDeposit, rdr("credit"), rdr("debit")).ToString(), Format(vchDecimal(rdr("amount")), decimalFormat), rdr("v_id").ToString())
            End While
        End Using
    End Sub

    ''' <summary>
    ''' Records the ticked vouchers (comma-separated ids) as reconciled on the statement date with
    ''' its ending balance; the unticked ones stay or become unreconciled.
    ''' </summary>
    Public Function insertReconTransactions(statementDate As String, endingBalance As String, checkedIds As String, uncheckedIds As String, accName As String) As Boolean
        Dim status As Boolean = True
        For Each id As String In (checkedIds & "," & uncheckedIds).Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries)
            status = status And vchExecute("DELETE FROM bank_reconcile WHERE v_id = @v_id;", "@v_id", id)
        Next
        For Each id As String In checkedIds.Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries)
            status = status And vchExecute("INSERT INTO bank_reconcile (v_id, aname, recon_date, ending_balance) VALUES (@v_id, @aname, @date, @balance);",
                                           "@v_id", id, "@aname", accName, "@date", statementDate, "@balance", vchDecimal(endingBalance))
        Next
        Return status
    End Function

#End Region

End Class
