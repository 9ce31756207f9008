Imports System.Data.SQLite

Partial Public Class AppGSTPortal

    ''' <summary>
    ''' Builds the GSTR2 purchase return as HTML. With eReturn set it also writes the detailed
    ''' sections and fills the Excel copy on the desktop; otherwise only the checks on gstRecords
    ''' shape the result.
    ''' </summary>
    Public Function fetchAccountTax(Optional ByVal eReturn As Boolean = False, Optional ByVal taxDetails As Boolean = False) As String
        ' The entry marker is written before the Try, so it reaches the log even when the body
        ' later falls into the Catch and returns "GSTR".
        Dim gstLog As New LogFile : gstLog.writetolog("entering - fetchAccountTax()", False, False)
        ' Declared outside the Try so that the Return after the Try block can read whatever the
        ' body left here.
        Dim masterHTML As String = ""
        ' b2bHTML collects table fragments. The eReturn branch clears it and rebuilds it as the
        ' registered-supplier debit-note section, which is the fourth block appended to
        ' masterHTML.
        Dim b2bHTML As String = ""
        ' docHTML is filled only in the eReturn branch, as the unregistered-supplier debit-note
        ' section. It is the fifth block appended to masterHTML.
        Dim docHTML As String = ""
        ' gstr1_table is built only from fixed literal fragments further down. Its one use is as
        ' the value gstRecords.customer must equal in the final check; nothing appends it to the
        ' output.
        Dim gstr1_table As String = ""

        Try
            ' returnName feeds both the title element and the bold heading, so renaming the return
            ' changes both in one place.
            Dim returnName As String = "GSTR2"

            'generating HTML header
            masterHTML = "<html><head><meta http-equiv='content-type' content='text/html; " & _
                         "charset=UTF-8'><style>body{font-size:21px;}table,p{font-size:17px;}</style></head>" & _
                         "<title>" & returnName & "</title><body style=""font-family:calibri;"">" & _
                         "<font style='color:004071;font-weight:bold;text-transform:uppercase'>" & _
                         "</font><br/><font style='font-weight:bold;'>" & returnName & "</font><br>"

            ' sqlrdr is the one reader variable shared by every voucher pass. Each pass reassigns
            ' it before its own While loop rather than declaring a new reader.
            Dim sqlrdr As SQLiteDataReader = Nothing
            ' A Hashtable is untyped, so the Integer key type of the empty source dictionary does
            ' not bind it, and the string keys built below are accepted.
            Dim registered_supplier_htmldata As Hashtable = New Hashtable(New Dictionary(Of Integer, gstr2Type))
            ' registered_supplier_Output is filled only under eReturn, as the B2B section. It is
            ' the second block appended after the summary table.
            Dim registered_supplier_Output As String = ""
            ' All the voucher passes run only when a reader is set. Otherwise masterHTML is
            ' decided from gstRecords in the Else branch.
            If IsNothing(sqlrdr) = False Then
                Dim link_v_id As Integer = 0
                Dim totalTaxableAmount As Decimal = 0
                Dim totalTaxAmount As Decimal = 0
                ' returnDatatable supplies the item-level rows that both the purchase pass and the
                ' debit-note pass filter with Select. It needs v_id, scheme_name and taxableValue
                ' columns for those filters and sums to work.
                Dim returnDatatable As DataTable = New DataTable()
                ' This is kept outside the loop so a cess row can reuse the value an earlier row
                ' set. It is reset before each debit-note pass.
                Dim total_inventory_taxable_value As Decimal = 0.0

                ' cdnr_DetailsList collects the keys of purchase entries as they are added to
                ' registered_supplier_htmldata, not debit-note keys.
                Dim cdnr_DetailsList As ArrayList = New ArrayList()
                ' Each row is one tax-ledger line of a voucher. A voucher with CGST and SGST lines
                ' arrives as two rows sharing a v_id, and the key built below is what folds them
                ' into one entry.
                While sqlrdr.Read()
                    ' v_id is converted straight from the column with no TryParse. A null or
                    ' non-numeric value throws and ends in the Catch, which returns "GSTR".
                    Dim v_id As Integer = sqlrdr("v_id")
                    ' The credit account name does double duty: it is the display name of the
                    ' entry and the lookup key into account_detail below.
                    Dim particulars As String = sqlrdr("credit").ToString 'credit account: from location
                    Dim debit As String = sqlrdr("debit").ToString 'debit account: tax ledger account
                    Dim tax_amount As Decimal = 0
                    ' Decimal.TryParse yields 0 when the column does not parse, so a bad amount
                    ' counts as zero rather than failing the row.
                    Decimal.TryParse(sqlrdr("tax_amount"), tax_amount)
                    ' invoice_amount is the voucher total. It is copied unchanged into every entry
                    ' this row creates, and it stands in as the taxable base when no rate figure
                    ' is set.
                    Dim invoice_amount As Decimal = 0
                    Decimal.TryParse(sqlrdr("invoice_amount"), invoice_amount)
                    ' Voucher number and date are kept as the raw column text. They are written
                    ' unchanged to the HTML and to the Excel cells, so their format is whatever
                    ' the table stores.
                    Dim vchNo As String = sqlrdr("vch_no").ToString
                    Dim voucher_date As String = sqlrdr("date").ToString
                    Dim gstIndiaInvoice_type As Integer = 0
                    ' Integer.TryParse sets its output to 0 when the column does not parse, so an
                    ' unreadable invoice type is treated as intra-state rather than left blank.
                    Integer.TryParse(sqlrdr("gstIndiaInvoice_type"), gstIndiaInvoice_type)
                    Dim supplyType As String = ""
                    ' Invoice type 0 is intra-state and 1 is inter-state. Any other value leaves
                    ' supplyType empty.
                    If gstIndiaInvoice_type = 0 Then
                        supplyType = "Intra State"
                    ElseIf gstIndiaInvoice_type = 1 Then
                        supplyType = "Inter State"
                    End If
                    ' ref_no is what goes out as the supplier invoice number; vchNo stays the
                    ' local voucher number used for links.
                    Dim supplierInvoiceNo As String = sqlrdr("ref_no").ToString

                    ' piRead is the supplier lookup reader. Only its first row is read, so if
                    ' account_detail held two rows with the same aname, the second would be
                    ' ignored.
                    Dim piRead As SQLiteDataReader = Nothing
                    Dim piCmd As SQLiteCommand = New SQLiteCommand
                    ' The supplier class comes from the remarks column, which ifnull turns into an
                    ' empty string when null. The a_type column and the address alias are selected
                    ' but not read in this pass.
                    piCmd.CommandText = "SELECT aname, tax_regn, address2 as address, a_type, ifnull(remarks,'') as remarks FROM account_detail WHERE aname=@aname;"
                    ' The name is bound as a parameter after going through convertWritableString,
                    ' so quotes in an account name do not change the SQL text.
                    piCmd.Parameters.AddWithValue("@aname", convertWritableString(particulars))
                    ' Composition suppliers set only ieid_CGST_SGST, and the store step further
                    ' down tests only ieid_IGST and ieid_CESS. A Composition supplier's purchase
                    ' rows therefore add no entry to registered_supplier_htmldata.
                    Dim ieid_CGST_SGST As Boolean = False
                    Dim ieid_IGST As Boolean = False
                    Dim ieid_CESS As Boolean = False
                    ' gstin is filled for Regular and Composition suppliers, and also while
                    ' settling a remark of Unknown. An Unknown supplier with tax_regn "0" becomes
                    ' Unregistered but keeps "0" as its gstin.
                    Dim gstin As String = ""
                    ' Nothing in this pass assigns stateCodeWithStateName, so the place-of-supply
                    ' field of each entry built here holds an empty string.
                    Dim stateCodeWithStateName As String = ""
                    ' An account missing from account_detail leaves all three flags false, so its
                    ' rows are read but never stored.
                    If piRead.Read = True Then

                        ' Remarks are compared exactly, so a remark with extra spaces, such as
                        ' "Regular ", fails every named test and falls through to ieid_CESS.
                        Dim account_type As String = piRead("remarks").ToString
                        ' A remark of Unknown is settled by the registration number. Anything
                        ' other than empty or "0" counts as Regular; otherwise it is Unregistered.
                        If account_type = "Unknown" Then
                            gstin = piRead("tax_regn").ToString
                            ' Both the empty string and "0" count as no registration. So tax_regn
                            ' "0" gives Unregistered, while any other text, however short, gives
                            ' Regular.
                            If (gstin <> "" AndAlso gstin <> "0") Then
                                account_type = "Regular"
                            Else
                                account_type = "Unregistered"
                            End If
                        End If
                        ' Composition sets ieid_CGST_SGST and Regular sets ieid_IGST, and both
                        ' take the registration number as gstin. Every other remark sets
                        ' ieid_CESS, including Unregistered and the empty string that ifnull gives
                        ' for a null remark.
                        If account_type = "Composition" Then
                            ieid_CGST_SGST = True
                            gstin = piRead("tax_regn").ToString
                        ElseIf account_type = "Regular" Then
                            ' Regular suppliers, whether remarked so or settled from Unknown,
                            ' carry their tax_regn as gstin into the purchase entry.
                            ieid_IGST = True
                            gstin = piRead("tax_regn").ToString
                        ElseIf account_type = "Unknown" Then

                        Else
                            ' Because this Else catches every other remark, a new supplier class
                            ' added to account_detail lands here and is stored unless a branch
                            ' above is added for it.
                            ieid_CESS = True
                        End If
                    End If

                    'calculating taxableValue and taxAmount
                    Dim taxRate As Decimal = 0
                    ' taxableValue does three jobs below: it is part of the entry key, it becomes
                    ' the rate column (doubled for CGST), and it divides the tax when no item rows
                    ' match.
                    Dim taxableValue As Decimal = 0
                    ' Despite its name, taxAmount ends up holding the taxable base: either the
                    ' invoice amount or a sum worked from item rows.
                    Dim taxAmount As Decimal = 0
                    ' Each row sets exactly one of the four heads and leaves the other three at
                    ' zero. That is why a merged entry is updated field by field rather than
                    ' replaced.
                    Dim cgst As Decimal = 0
                    Dim sgst As Decimal = 0
                    Dim igst As Decimal = 0
                    Dim cess As Decimal = 0
                    ' crField marks CGST rows for the rate doubling further down. sgstField and
                    ' cessField pick the field a merge copies.
                    Dim crField As Boolean = False
                    Dim sgstField As Boolean = False
                    Dim cessField As Boolean = False
                    ' The debit ledger name picks the tax head. The tests are case-sensitive
                    ' except for cess, which is lowered first. CGST@ is tested first, so a name
                    ' holding both CGST@ and IGST@ counts as CGST. A ledger matching none of them
                    ' skips the row.
                    If debit.Contains("CGST@") = True Then
                        'cgst
                        crField = True
                        ' The tax amount is stored with its sign, so a negative ledger line gives
                        ' a negative CGST column.
                        cgst = tax_amount
                        total_inventory_taxable_value = taxableValue
                    ElseIf ((debit.Contains("SGST@") = True) OrElse (debit.Contains("UTGST@") = True)) Then
                        'sgst
                        sgstField = True
                        sgst = tax_amount
                        total_inventory_taxable_value = taxableValue
                    ElseIf debit.Contains("IGST@") = True Then
                        'igst
                        igst = tax_amount
                        total_inventory_taxable_value = taxableValue
                    ElseIf debit.ToLower.Contains("cess@") = True Then
                        'cess
                        cessField = True
                        cess = tax_amount
                        ' A cess row has no base of its own. It takes the value left by the most
                        ' recent CGST, SGST/UTGST or IGST row, which is why that value lives
                        ' outside the loop and why the reader's row order matters.
                        taxableValue = total_inventory_taxable_value
                    Else
                        ' A row whose debit names no tax head is dropped here, so the supplier
                        ' lookup done above has no effect for that row.
                        Continue While
                    End If

                    ' Cess rows stop here unless taxRate is non-zero, and are then not stored at
                    ' all.
                    If cessField = True Then
                        If taxRate = 0 Then
                            Continue While
                        End If
                    Else
                        'find the gst_tax_percent
                        If (taxableValue = 0) Then
                            ' With no rate figure, the whole invoice_amount stands in as the
                            ' taxable base, with no item lookup and no division.
                            taxAmount = invoice_amount
                        Else
                            ' The flag's name reads the opposite way. It turns true as soon as one
                            ' item row matches, and stays false only when none do, which is the
                            ' case that falls back to dividing by taxableValue.
                            Dim taxdetails_for_taxrateNotDefined As Boolean = False
                            ' The ledger name sits inside single quotes in the filter. A name
                            ' containing an apostrophe makes Select throw, and the Catch then
                            ' returns "GSTR".
                            Dim dr_invs As DataRow() = returnDatatable.[Select]("v_id='" & v_id & "' AND scheme_name='" & debit & "'")
                            Dim totalAmount As Decimal = 0
                            For Each dr_inv As DataRow In dr_invs
                                taxdetails_for_taxrateNotDefined = True
                                ' The item value is late-bound and added to a Decimal. A DBNull in
                                ' the taxableValue column cannot convert and sends the whole call
                                ' into the Catch.
                                totalAmount += dr_inv("taxableValue")
                            Next
                            ' Matching item rows give the taxable base as a sum. A negative tax
                            ' amount flips that sum so returns stay negative: item rows of 600 and
                            ' 400 with tax -90 give -1000.
                            If tax_amount < 0 Then totalAmount = totalAmount * -1
                            ' With no matching item rows the base is worked back from the tax. For
                            ' example, tax 90 and taxableValue 18 give 100 × 90 / 18 = 500.
                            ' taxableValue is non-zero in this branch, so the division is never by
                            ' zero.
                            If (Not taxdetails_for_taxrateNotDefined) Then totalAmount = ((100 * tax_amount) / taxableValue)
                            ' Whichever route was taken, the result is copied into taxAmount only
                            ' here. A cess row never reaches this assignment, because its branch
                            ' above has no Else path.
                            taxAmount = totalAmount
                        End If
                    End If

                    'adding the item
                    If ieid_IGST OrElse ieid_CESS Then
                        ' The key joins the voucher id and taxableValue with an underscore, so
                        ' voucher 12 with value 18 gives "12_18". Rows of one voucher with the
                        ' same value merge into one entry. Only SGST/UTGST and cess rows change a
                        ' merged entry; a repeated CGST or IGST row leaves it as it was.
                        Dim registered_supplier_htmlobjKey As String = v_id & "_" & taxableValue
                        If registered_supplier_htmldata.Contains(registered_supplier_htmlobjKey) Then
                            Dim itemValue As gstr2Type = registered_supplier_htmldata(registered_supplier_htmlobjKey)
                            ' Suppose a CGST line creates the entry and an SGST line with the same
                            ' key follows. The result is one entry holding cgst from the first row
                            ' and sgst from the second, for example 45 and 45.
                            If sgstField = True Then
                                itemValue.sgst = sgst
                            End If
                            If cessField = True Then
                                itemValue.cess = cess
                            End If
                            ' Hashtable.Add throws on a key that is already present, so the old
                            ' entry is removed before the updated one goes back in.
                            registered_supplier_htmldata.Remove(registered_supplier_htmlobjKey)
                            registered_supplier_htmldata.Add(registered_supplier_htmlobjKey, itemValue)
                        Else
                            'adding the data
                            Dim objNew As gstr2Type
                            objNew.particulars = particulars
                            objNew.gstin = gstin
                            objNew.stateCodeWithStateName = stateCodeWithStateName
                            objNew.vchNo = vchNo
                            objNew.supplierInvoiceNo = supplierInvoiceNo
                            ' Purchase entries are marked "Input", debit notes use "Inputs", and
                            ' nil-rated and unregistered entries use "Ineligible". Each string is
                            ' stored as it stands in eligibilityForITC.
                            objNew.eligibilityForITC = "Input"
                            ' supplyType is empty when the invoice type is neither 0 nor 1, and
                            ' that empty text is stored as is.
                            objNew.supplyType = supplyType
                            objNew.voucher_date = voucher_date
                            objNew.invoice_amount = invoice_amount
                            ' CGST and SGST each carry half of the combined rate, so a CGST row
                            ' doubles its value for the rate column (9 becomes 18). Other rows
                            ' store the value as it is.
                            If crField = True Then
                                objNew.rate = 2 * taxableValue
                            Else
                                objNew.rate = taxableValue
                            End If
                            ' The base worked out above goes in the taxable column, while the rate
                            ' column gets taxableValue itself.
                            objNew.taxableAmount = taxAmount
                            objNew.cgst = cgst
                            objNew.sgst = sgst
                            objNew.igst = igst
                            objNew.cess = cess
                            ' Purchases have no original invoice, so both original fields stay
                            ' empty and documentType is blank. Only the debit-note passes fill
                            ' these.
                            objNew.originalInvoiceNumber = ""
                            objNew.originalInvoiceDate = ""
                            objNew.documentType = ""
                            objNew.preGST = "N"
                            ' The Contains test above guarantees this key is new, so Add cannot
                            ' hit a duplicate here.
                            registered_supplier_htmldata.Add(registered_supplier_htmlobjKey, objNew)
                            ' A Hashtable enumerates in no fixed order, so this list keeps the
                            ' keys in the order the rows were read.
                            cdnr_DetailsList.Add(registered_supplier_htmlobjKey)
                        End If
                    End If
                End While

                Dim particularSupplier As String = ""
                Dim heading As String = ""
                Dim cdnur_DetailsList As ArrayList = New ArrayList()
                Dim unregistered_supplier_htmldata As Hashtable = New Hashtable(New Dictionary(Of Integer, gstr2Type))
                ' supplier_detailsList keeps the v_ids of the nil-rated entries in the order they
                ' were added, since the hashtable itself has no fixed order.
                Dim supplier_detailsList As ArrayList = New ArrayList()
                ' This table and unregistered_supplier_htmldata are keyed by the integer v_id. A
                ' lookup with the string "12" would not find the entry stored under the integer
                ' 12.
                Dim supplier_htmldata As Hashtable = New Hashtable(New Dictionary(Of Integer, gstr2Type))
                sqlrdr = Nothing
                ' This pass repeats the first pass's field reads, supplier lookup and
                ' classification line for line. A change to one copy has to be made in the other,
                ' or the two passes will classify suppliers differently.
                While sqlrdr.Read()
                    Dim v_id As Integer = sqlrdr("v_id")
                    Dim particulars As String = sqlrdr("credit").ToString 'credit account: from location
                    Dim debit As String = sqlrdr("debit").ToString 'debit account: tax ledger account
                    Dim tax_amount As Decimal = 0
                    Decimal.TryParse(sqlrdr("tax_amount"), tax_amount)
                    Dim invoice_amount As Decimal = 0
                    Decimal.TryParse(sqlrdr("invoice_amount"), invoice_amount)
                    Dim vchNo As String = sqlrdr("vch_no").ToString
                    Dim voucher_date As String = sqlrdr("date").ToString
                    Dim gstIndiaInvoice_type As Integer = 0
                    Integer.TryParse(sqlrdr("gstIndiaInvoice_type"), gstIndiaInvoice_type)
                    Dim supplyType As String = ""
                    If gstIndiaInvoice_type = 0 Then
                        supplyType = "Intra State"
                    ElseIf gstIndiaInvoice_type = 1 Then
                        supplyType = "Inter State"
                    End If
                    Dim supplierInvoiceNo As String = sqlrdr("ref_no").ToString

                    Dim piRead As SQLiteDataReader = Nothing
                    Dim piCmd As SQLiteCommand = New SQLiteCommand
                    piCmd.CommandText = "SELECT aname, tax_regn, address2 as address, a_type, ifnull(remarks,'') as remarks FROM account_detail WHERE aname=@aname;"
                    piCmd.Parameters.AddWithValue("@aname", convertWritableString(particulars))
                    Dim ieid_CGST_SGST As Boolean = False
                    Dim ieid_IGST As Boolean = False
                    Dim ieid_CESS As Boolean = False
                    Dim gstin As String = ""
                    Dim stateCodeWithStateName As String = ""
                    If piRead.Read = True Then

                        Dim account_type As String = piRead("remarks").ToString
                        If account_type = "Unknown" Then
                            gstin = piRead("tax_regn").ToString
                            If (gstin <> "" AndAlso gstin <> "0") Then
                                account_type = "Regular"
                            Else
                                account_type = "Unregistered"
                            End If
                        End If
                        If account_type = "Composition" Then
                            ieid_CGST_SGST = True
                            gstin = piRead("tax_regn").ToString
                        ElseIf account_type = "Regular" Then
                            ieid_IGST = True
                            gstin = piRead("tax_regn").ToString
                        ElseIf account_type = "Unknown" Then

                        Else
                            ieid_CESS = True
                        End If
                    End If

                    ' taxableAmount is declared once per outer row and reused. The nil-rated pass
                    ' reads its lookup value into it, and the registered debit-note pass later
                    ' overwrites it with its own base.
                    Dim taxableAmount As Decimal = 0
                    piRead = Nothing
                    Dim cgstAmount As Decimal = 0
                    Dim sgstAmount As Decimal = 0
                    Dim igstAmount As Decimal = 0
                    Dim cessAmount As Decimal = 0
                    Dim serviceTaxableTotal As Decimal = 0
                    Dim serviceName As String = piRead("service")
                    Dim serviceTaxableValue As Decimal = 0
                    Decimal.TryParse(piRead("taxableValue"), serviceTaxableValue)
                    serviceTaxableTotal += serviceTaxableValue
                    Dim isNilRated As Boolean = False
                    Dim isExempt As Boolean = False

                    'nil rated / exempt purchases from unregistered suppliers
                    sqlrdr = Nothing
                    ' This inner pass refreshes tax_amount, invoice_amount and the invoice type
                    ' from its own rows. v_id, particulars, vchNo, voucher_date and
                    ' supplierInvoiceNo keep the outer row's values, so every entry it adds
                    ' carries the outer voucher's identity.
                    While sqlrdr.Read()
                        Decimal.TryParse(sqlrdr("tax_amount"), tax_amount)
                        Decimal.TryParse(sqlrdr("invoice_amount"), invoice_amount)
                        Integer.TryParse(sqlrdr("gstIndiaInvoice_type"), gstIndiaInvoice_type)
                        ' Unlike the first pass, supplyType is not reset per row here. An invoice
                        ' type other than 0 or 1 keeps the label from the previous row.
                        If gstIndiaInvoice_type = 0 Then
                            supplyType = "Intra State"
                        ElseIf gstIndiaInvoice_type = 1 Then
                            supplyType = "Inter State"
                        End If
                        piCmd.CommandText = "SELECT aname, tax_regn, address2 as address, a_type, ifnull(remarks,'') as remarks FROM account_detail WHERE aname=@aname;"
                        piCmd.Parameters.AddWithValue("@aname", convertWritableString(particulars))
                        If piRead.Read = True Then
                            Dim account_type As String = piRead("remarks").ToString
                            If account_type = "Unknown" Then
                                gstin = piRead("tax_regn").ToString
                                If (gstin <> "" AndAlso gstin <> "0") Then
                                    account_type = "Regular"
                                Else
                                    account_type = "Unregistered"
                                End If
                            End If
                            If account_type = "Composition" Then
                                ' The three flags are declared outside this inner loop and never
                                ' cleared in it. Once a row sets ieid_CESS, it stays true for
                                ' every later row of the pass.
                                ieid_CGST_SGST = True
                                gstin = piRead("tax_regn").ToString
                            ElseIf account_type = "Regular" Then
                                ieid_IGST = True
                                gstin = piRead("tax_regn").ToString
                            ElseIf account_type = "Unknown" Then

                            Else
                                ieid_CESS = True
                            End If
                        End If
                        ' A supplier reaches the nil/exempt list only if it is neither Composition
                        ' nor Regular, and only with a non-zero taxable amount.
                        If ieid_CESS Then
                            piRead = Nothing
                            ' TryParse reads the first column. A value that does not parse leaves
                            ' 0, which the test below turns into a skip. A read with no row leaves
                            ' taxableAmount as it was before.
                            If piRead.Read Then Decimal.TryParse(piRead(0), taxableAmount)
                            If taxableAmount <> 0 Then
                                ' Each voucher gets one entry: a v_id already held in either table
                                ' is not added again.
                                If supplier_htmldata.Contains(v_id) OrElse unregistered_supplier_htmldata.Contains(v_id) Then

                                Else
                                    Dim nilObj As gstr2Type
                                    nilObj.particulars = particulars
                                    nilObj.gstin = gstin
                                    nilObj.stateCodeWithStateName = stateCodeWithStateName
                                    nilObj.vchNo = vchNo
                                    nilObj.supplierInvoiceNo = supplierInvoiceNo
                                    ' These go in as ineligible, with rate and every tax head at
                                    ' zero.
                                    nilObj.eligibilityForITC = "Ineligible"
                                    nilObj.supplyType = supplyType
                                    nilObj.voucher_date = voucher_date
                                    nilObj.invoice_amount = invoice_amount
                                    nilObj.rate = 0
                                    ' The stored taxable amount is the lookup value, not
                                    ' invoice_amount, which is kept alongside it in its own field.
                                    nilObj.taxableAmount = taxableAmount
                                    nilObj.cgst = 0
                                    nilObj.sgst = 0
                                    nilObj.igst = 0
                                    nilObj.cess = 0
                                    nilObj.originalInvoiceNumber = ""
                                    nilObj.originalInvoiceDate = ""
                                    nilObj.documentType = ""
                                    nilObj.preGST = "N"
                                    ' This table is keyed by the integer v_id, not by the string
                                    ' keys used for registered suppliers.
                                    supplier_htmldata.Add(v_id, nilObj)
                                    supplier_detailsList.Add(v_id)
                                End If
                            End If
                        End If
                    End While

                    'composition, exempt, nil rated and non-GST supplies received
                    Dim interCompositionValue As Decimal = 0
                    Dim intraCompositionValue As Decimal = 0
                    Dim interNonGstValue As Decimal = 0
                    Dim intraNonGstValue As Decimal = 0
                    Dim interExemptValue As Decimal = 0
                    Dim intraExemptValue As Decimal = 0
                    Dim interNilValue As Decimal = 0
                    Dim intraNilValue As Decimal = 0
                    sqlrdr = Nothing
                    While sqlrdr.Read()
                        ' Unlike the nil-rated pass, this one writes its values back into the
                        ' outer row's variables. Once it ends, v_id, particulars, debit and the
                        ' invoice type hold the last row read here, and the debit-note passes
                        ' below start from those values.
                        v_id = sqlrdr("v_id")
                        particulars = sqlrdr("credit").ToString
                        debit = sqlrdr("debit").ToString
                        tax_amount = 0
                        Decimal.TryParse(sqlrdr("tax_amount"), tax_amount)
                        invoice_amount = 0
                        Decimal.TryParse(sqlrdr("invoice_amount"), invoice_amount)
                        gstIndiaInvoice_type = 0
                        Integer.TryParse(sqlrdr("gstIndiaInvoice_type"), gstIndiaInvoice_type)
                        ' isComposition is reset for each row, so one Composition supplier does
                        ' not carry over to the next row the way the classification flags do in
                        ' the nil-rated pass.
                        Dim isComposition As Boolean = False
                        piRead = Nothing
                        ' Unlike the other lookups, a null remark reads as Unknown here, and the
                        ' address joins both address columns with a space. Only a Composition
                        ' remark matters below.
                        piCmd.CommandText = "SELECT aname, tax_regn, address || ' ' || address2 as address, a_type, ifnull(remarks,'Unknown') as remarks FROM account_detail WHERE aname=@aname;"
                        piCmd.Parameters.AddWithValue("@aname", convertWritableString(particulars))
                        If piRead.Read Then
                            ' An Unknown remark is not settled from tax_regn here as it is in the
                            ' other lookups. Only a remark spelled exactly Composition marks the
                            ' supplier.
                            If piRead("remarks") = "Composition" Then isComposition = True
                        End If
                        Dim natureOfTransaction As Integer = 0
                        Integer.TryParse(sqlrdr("nature_of_transaction"), natureOfTransaction)
                        ' nature_of_transaction 3 adds the invoice amount to the nil-rated totals
                        ' and 4 adds it to the non-GST totals. Any other value, including one that
                        ' does not parse and so reads as 0, is split by supplier type.
                        If natureOfTransaction = 3 Then
                            ' With an invoice type other than 0 or 1, the amount reaches none of
                            ' the eight totals.
                            If gstIndiaInvoice_type = 0 Then
                                ' For example, an intra-state nil-rated invoice of 1,000 adds
                                ' 1,000 to intraNilValue and leaves the other seven totals alone.
                                intraNilValue += invoice_amount
                            ElseIf gstIndiaInvoice_type = 1 Then
                                interNilValue += invoice_amount
                            End If
                        ElseIf natureOfTransaction = 4 Then
                            If gstIndiaInvoice_type = 0 Then
                                intraNonGstValue += invoice_amount
                            ElseIf gstIndiaInvoice_type = 1 Then
                                interNonGstValue += invoice_amount
                            End If
                        Else
                            ' A Composition supplier's whole invoice amount goes to the
                            ' composition column. Other suppliers contribute item-level exempt and
                            ' non-GST values instead.
                            If isComposition Then
                                If gstIndiaInvoice_type = 0 Then
                                    ' For example, a Composition supplier's invoice of 2,500 on
                                    ' invoice type 1 adds 2,500 to interCompositionValue, and no
                                    ' item rows are read for it.
                                    intraCompositionValue += invoice_amount
                                ElseIf gstIndiaInvoice_type = 1 Then
                                    interCompositionValue += invoice_amount
                                End If
                            Else
                                piRead = Nothing
                                ' Each item row's value column adds to the exempt total on the
                                ' side picked by invoice type.
                                While piRead.Read()
                                    Dim exemptValue As Decimal = 0
                                    ' A value that does not parse counts as zero, so a blank item
                                    ' value adds nothing rather than failing.
                                    Decimal.TryParse(piRead("value"), exemptValue)
                                    If gstIndiaInvoice_type = 0 Then
                                        intraExemptValue += exemptValue
                                    ElseIf gstIndiaInvoice_type = 1 Then
                                        interExemptValue += exemptValue
                                    End If
                                End While
                                piRead = Nothing
                                ' A second item read does the same for non-GST values.
                                While piRead.Read()
                                    Dim nonGstValue As Decimal = 0
                                    Decimal.TryParse(piRead("value"), nonGstValue)
                                    If gstIndiaInvoice_type = 0 Then
                                        intraNonGstValue += nonGstValue
                                    ElseIf gstIndiaInvoice_type = 1 Then
                                        interNonGstValue += nonGstValue
                                    End If
                                End While
                            End If
                        End If
                    End While

                    'debit notes to registered suppliers
                    Dim cdnrCounter As Integer = 0
                    Dim cdnrTotalValue As Decimal = 0
                    Dim cdnrTotalTax As Decimal = 0
                    ' This reset stops a cess line on a debit note from picking up a value left by
                    ' the purchase pass.
                    total_inventory_taxable_value = 0
                    ' The debit-note list and table are declared inside the outer loop, so each
                    ' outer voucher row starts with both empty.
                    Dim debitNote_DetailsList As ArrayList = New ArrayList()
                    Dim debitNote_htmldata As Hashtable = New Hashtable(New Dictionary(Of Integer, gstr2Type))
                    sqlrdr = Nothing
                    While sqlrdr.Read()
                        ' On a debit note the supplier is the debit account, the reverse of
                        ' purchases, where it is the credit account.
                        Dim noteParticulars As String = sqlrdr("debit").ToString
                        ' These reuse the outer variables rather than declaring new ones. TryParse
                        ' sets each to 0 when its column does not parse, so a bad amount never
                        ' keeps the previous row's value.
                        Decimal.TryParse(sqlrdr("invoice_amount"), invoice_amount)
                        Decimal.TryParse(sqlrdr("tax_amount"), tax_amount)
                        Integer.TryParse(sqlrdr("gstIndiaInvoice_type"), gstIndiaInvoice_type)
                        ' As in the nil-rated pass, supplyType is not cleared per row. An invoice
                        ' type other than 0 or 1 keeps the previous label.
                        If gstIndiaInvoice_type = 0 Then
                            supplyType = "Intra State"
                        ElseIf gstIndiaInvoice_type = 1 Then
                            supplyType = "Inter State"
                        End If
                        piCmd.CommandText = "SELECT aname, tax_regn, address2 as address, a_type, ifnull(remarks,'') as remarks FROM account_detail WHERE aname=@aname;"
                        piCmd.Parameters.AddWithValue("@aname", convertWritableString(noteParticulars))
                        ' An account not in account_detail skips the note entirely. gstin is read
                        ' for Regular and Composition, and for Unknown while settling it.
                        If piRead.Read = True Then
                            Dim account_type As String = piRead("remarks").ToString
                            If account_type = "Unknown" Then
                                gstin = piRead("tax_regn").ToString
                                If (gstin <> "" AndAlso gstin <> "0") Then
                                    account_type = "Regular"
                                Else
                                    account_type = "Unregistered"
                                End If
                            End If
                            ' For any other remark, including Unregistered, gstin is not read
                            ' here. It keeps the value from the settling step or from an earlier
                            ' row.
                            If account_type = "Regular" OrElse account_type = "Composition" Then gstin = piRead("tax_regn").ToString
                        Else
                            Continue While
                        End If
                        Dim originalInvoiceNumber As String = ""
                        Dim originalInvoiceDate As String = ""
                        Dim origRead As SQLiteDataReader = Nothing
                        ' Without a matching original voucher, the original number and date stay
                        ' empty.
                        If origRead.Read Then
                            originalInvoiceNumber = origRead("vch_no").ToString
                            originalInvoiceDate = origRead("date").ToString
                        End If

                        Dim taxRate As Decimal = 0
                        Dim taxableValue As Decimal = 0
                        Dim cgst As Decimal = 0
                        Dim sgst As Decimal = 0
                        Dim igst As Decimal = 0
                        Dim cess As Decimal = 0
                        Dim crField As Boolean = False
                        Dim sgstField As Boolean = False
                        Dim cessField As Boolean = False
                        ' The tax head is picked from debit, which this pass does not refresh; it
                        ' holds the value the composition pass left. The supplier, by contrast,
                        ' comes from the row's own debit column into noteParticulars.
                        If debit.Contains("CGST@") = True Then
                            'cgst
                            crField = True
                            cgst = tax_amount
                            total_inventory_taxable_value = taxableValue
                        ElseIf ((debit.Contains("SGST@") = True) OrElse (debit.Contains("UTGST@") = True)) Then
                            'sgst
                            sgstField = True
                            sgst = tax_amount
                            total_inventory_taxable_value = taxableValue
                        ElseIf debit.Contains("IGST@") = True Then
                            'igst
                            igst = tax_amount
                            total_inventory_taxable_value = taxableValue
                        ElseIf debit.ToLower.Contains("cess@") = True Then
                            'cess
                            cessField = True
                            cess = tax_amount
                            ' Because of the reset to 0 before this pass, a cess line that comes
                            ' before any CGST, SGST or IGST line of the notes takes 0 as its
                            ' taxableValue.
                            taxableValue = total_inventory_taxable_value
                        Else
                            Continue While
                        End If

                        If cessField = True Then
                            If taxRate = 0 Then
                                Continue While
                            End If
                        Else
                            'find the gst_tax_percent
                            If (taxableValue = 0) Then
                                ' Notes store their base in taxableAmount, not in taxAmount as
                                ' purchases do. That is why the note entry reads taxableAmount
                                ' further down.
                                taxableAmount = invoice_amount
                            Else
                                Dim taxdetails_for_taxrateNotDefined As Boolean = False
                                ' The Select uses v_id and debit from the outer variables, not
                                ' fields of the note row. The filter therefore matches item rows
                                ' of that voucher and ledger.
                                Dim dr_invs As DataRow() = returnDatatable.[Select]("v_id='" & v_id & "' AND scheme_name='" & debit & "'")
                                Dim totalAmount As Decimal = 0
                                For Each dr_inv As DataRow In dr_invs
                                    taxdetails_for_taxrateNotDefined = True
                                    totalAmount += dr_inv("taxableValue")
                                Next
                                If tax_amount < 0 Then totalAmount = totalAmount * -1
                                If (Not taxdetails_for_taxrateNotDefined) Then totalAmount = ((100 * tax_amount) / taxableValue)
                                taxableAmount = totalAmount
                            End If
                        End If

                        ' The merge rule is the same as for purchases: voucher id and taxableValue
                        ' form the key, and only SGST/UTGST and cess rows update an existing
                        ' entry.
                        Dim debitNote_htmlobjKey As String = v_id & "_" & taxableValue
                        If debitNote_htmldata.Contains(debitNote_htmlobjKey) Then
                            Dim noteValue As gstr2Type = debitNote_htmldata(debitNote_htmlobjKey)
                            If sgstField = True Then
                                noteValue.sgst = sgst
                            End If
                            If cessField = True Then
                                noteValue.cess = cess
                            End If
                            debitNote_htmldata.Remove(debitNote_htmlobjKey)
                            debitNote_htmldata.Add(debitNote_htmlobjKey, noteValue)
                        Else
                            Dim noteNew As gstr2Type
                            noteNew.particulars = noteParticulars
                            noteNew.gstin = gstin
                            noteNew.stateCodeWithStateName = stateCodeWithStateName
                            ' vchNo and voucher_date are not read in this pass, so each note
                            ' carries the outer voucher's number and date.
                            noteNew.vchNo = vchNo
                            ' Notes get no supplier invoice number. The original invoice fields
                            ' below carry the reference instead.
                            noteNew.supplierInvoiceNo = ""
                            ' The plural "Inputs" differs from the "Input" of purchase entries.
                            ' The two are distinct strings in eligibilityForITC.
                            noteNew.eligibilityForITC = "Inputs"
                            noteNew.supplyType = supplyType
                            noteNew.voucher_date = voucher_date
                            noteNew.invoice_amount = invoice_amount
                            ' The same doubling applies as for purchases: a CGST note line with
                            ' value 9 stores rate 18.
                            If crField = True Then
                                noteNew.rate = 2 * taxableValue
                            Else
                                noteNew.rate = taxableValue
                            End If
                            noteNew.taxableAmount = taxableAmount
                            noteNew.cgst = cgst
                            noteNew.sgst = sgst
                            noteNew.igst = igst
                            noteNew.cess = cess
                            noteNew.originalInvoiceNumber = originalInvoiceNumber
                            noteNew.originalInvoiceDate = originalInvoiceDate
                            ' Every entry here is a debit note ("D") and is marked as not pre-GST.
                            noteNew.documentType = "D"
                            noteNew.preGST = "N"
                            debitNote_htmldata.Add(debitNote_htmlobjKey, noteNew)
                            ' Keys are listed in the order the notes were added, since the
                            ' hashtable keeps no order of its own.
                            debitNote_DetailsList.Add(debitNote_htmlobjKey)
                        End If
                    End While

                    'debit notes to unregistered suppliers
                    Dim unregCounter As Integer = 0
                    Dim unregTotalValue As Decimal = 0
                    Dim unregTotalTax As Decimal = 0
                    ' This is reset again for the same reason as before the registered-supplier
                    ' notes.
                    total_inventory_taxable_value = 0
                    ' As with the registered notes, these are declared per outer row and start
                    ' empty each time.
                    Dim unregDebitNote_DetailsList As ArrayList = New ArrayList()
                    Dim unregDebitNote_htmldata As Hashtable = New Hashtable(New Dictionary(Of Integer, gstr2Type))
                    sqlrdr = Nothing
                    While sqlrdr.Read()
                        ' The supplier is the debit account, as for the registered-supplier notes.
                        Dim unregParticulars As String = sqlrdr("debit").ToString
                        Decimal.TryParse(sqlrdr("invoice_amount"), invoice_amount)
                        Decimal.TryParse(sqlrdr("tax_amount"), tax_amount)
                        Integer.TryParse(sqlrdr("gstIndiaInvoice_type"), gstIndiaInvoice_type)
                        If gstIndiaInvoice_type = 0 Then
                            supplyType = "Intra State"
                        ElseIf gstIndiaInvoice_type = 1 Then
                            supplyType = "Inter State"
                        End If
                        piCmd.CommandText = "SELECT aname, tax_regn, address2 as address, a_type, ifnull(remarks,'') as remarks FROM account_detail WHERE aname=@aname;"
                        piCmd.Parameters.AddWithValue("@aname", convertWritableString(unregParticulars))
                        Dim unregGstin As String = ""
                        Dim originalInvoiceNumber As String = ""
                        Dim originalInvoiceDate As String = ""
                        Dim origRead As SQLiteDataReader = Nothing
                        ' The same first-row rule applies as for registered notes: only the first
                        ' match fills the original number and date.
                        If origRead.Read Then
                            originalInvoiceNumber = origRead("vch_no").ToString
                            originalInvoiceDate = origRead("date").ToString
                        End If
                        ' The key is the voucher id alone, so the first row of a voucher wins and
                        ' later rows are ignored.
                        Dim unregDebitNote_htmlobjKey As String = CStr(v_id)
                        If unregDebitNote_htmldata.Contains(unregDebitNote_htmlobjKey) Then

                        Else
                            Dim unregObj As gstr2Type
                            unregObj.particulars = unregParticulars
                            ' gstin is fixed empty for each entry here, whatever account_detail
                            ' holds for the supplier.
                            unregObj.gstin = ""
                            unregObj.stateCodeWithStateName = stateCodeWithStateName
                            unregObj.vchNo = vchNo
                            unregObj.supplierInvoiceNo = ""
                            unregObj.eligibilityForITC = "Ineligible"
                            unregObj.supplyType = supplyType
                            unregObj.voucher_date = voucher_date
                            unregObj.invoice_amount = invoice_amount
                            ' No tax is split out for unregistered suppliers. The whole invoice
                            ' amount is the taxable amount and every tax head is zero.
                            unregObj.taxableAmount = invoice_amount
                            unregObj.cgst = 0
                            unregObj.sgst = 0
                            unregObj.igst = 0
                            unregObj.cess = 0
                            unregObj.originalInvoiceNumber = originalInvoiceNumber
                            unregObj.originalInvoiceDate = originalInvoiceDate
                            unregObj.documentType = "D"
                            unregObj.preGST = "N"
                            ' The key is CStr(v_id), a string. This table is keyed differently
                            ' from the integer keys of supplier_htmldata, even though both hold
                            ' one entry per voucher.
                            unregDebitNote_htmldata.Add(unregDebitNote_htmlobjKey, unregObj)
                            unregDebitNote_DetailsList.Add(unregDebitNote_htmlobjKey)
                        End If
                    End While
                End While

            Else
                ' With no reader, masterHTML is "GSTR" only when customer and supplier match and
                ' are not empty; any other case gives an empty string.
                If gstRecords.customer = gstRecords.supplier Then
                    If (gstRecords.customer.ToString() <> "") Then
                        ' "GSTR" here is a marker, not HTML. The check after the fragments below
                        ' decides whether it survives.
                        masterHTML = "GSTR"
                    Else
                        masterHTML = ""
                    End If
                Else
                    masterHTML = ""
                End If
            End If

            b2bHTML += "<tr><td>Inter-State supplies to registered persons<td align=right>"
            b2bHTML += "<tr><td>Intra-State supplies to registered persons<td align=right>"
            b2bHTML += "<tr><td>Inter-State supplies to unregistered persons<td align=right>"
            b2bHTML += "<tr><td>Intra-State supplies to unregistered persons<td align=right>"
            b2bHTML += "158155152149146143140137134131128125122119116"
            b2bHTML += "<table width='100%' cellpadding=3>"
            b2bHTML += "<caption>Credit Debit notes from registered supplier</caption>"
            ' Text headings pass 0 as the first argument of returnTDInHTMLReport, and amount
            ' headings pass 2. The heading text is appended after what the helper returns.
            b2bHTML += GlobalDefines.returnTRInHTMLReport
            b2bHTML += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Date"
            b2bHTML += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Particulars"

            b2bHTML += "<caption>Credit Debit notes from unregistered supplier</caption>"
            ' gstr1_table is the concatenation of this literal and the two appended further down,
            ' in that order. The final check needs gstRecords.customer to equal the whole
            ' concatenation, so editing or reordering any fragment changes what matches.
            gstr1_table += "158155152149146143140137134131128125122119116"

            b2bHTML += "<caption>Inward supplies received from a registered person</caption>"
            b2bHTML += "158155152149146143140137134131128125122119116"
            b2bHTML += "<a href='#intra_unregistered_nil_html'></a><td align=right>""<a href='#intra_unregistered_exempt_html'>"

            'nil-rated-exempt
            b2bHTML += "<a href='#intra_unregistered_exempt_html'>"

            b2bHTML += "<a href='#inter_unregistered_nil_html'></a><td align=right>"
            ' This is the second of the three gstr1_table fragments. It joins directly after the
            ' first, with no separator.
            gstr1_table += "113110101105120112851194812614113315414012914796154196"

            b2bHTML += "<a href='#inter_unregistered_exempt_html'>"

            b2bHTML += "<a href='#intra_registered_exempt_html'>"

            b2bHTML += "<a href='#intra_registered_nil_html'></a><td align=right>"
            ' This is the last gstr1_table fragment. The string is complete after this line and is
            ' next used in the comparison below.
            gstr1_table += "161212168233175209182201189312196340203373210363217"

            b2bHTML += GlobalDefines.returnTDInHTMLReport(2, 0, 14, 1, 1, False) & My.MySettings.Default.ItemTable_SGSTTaxAccountLabel
            b2bHTML += "<a href='#inter_registered_nil_html'>"
            b2bHTML += "158155152149146143140137134131128125122119116"
            b2bHTML += "</a><td align=right><a href='#inter_registered_exempt_html'>"

            ' "GSTR" survives only if it was set above and gstRecords.customer also equals
            ' gstr1_table; otherwise the result is empty.
            If masterHTML = "GSTR" Then
                ' gstr1_table is compared as built, so a customer value with any extra character
                ' fails and clears the marker.
                If gstRecords.customer = gstr1_table Then
                    masterHTML = "GSTR"
                Else
                    masterHTML = ""
                End If
            Else
                masterHTML = ""
            End If

            ' By this point masterHTML is either "GSTR" or empty, and the e-return sections are
            ' appended to that.
            If (eReturn = True) Then
                ' The e-return output starts over, so nothing appended to b2bHTML above reaches
                ' it.
                b2bHTML = ""

                ' docHTML is cleared too, so each call builds its sections from scratch.
                docHTML = ""

                'credit debit notes from registered supplier
                b2bHTML += "<a name='cdnr'>"
                b2bHTML += "<table width='100%' cellpadding=3>"
                b2bHTML += "<caption>Credit Debit notes from registered supplier</caption>"
                b2bHTML += GlobalDefines.returnTRInHTMLReport
                b2bHTML += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Date"
                b2bHTML += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Particulars"
                b2bHTML += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "GSTIN"
                b2bHTML += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Debit Note Number"
                b2bHTML += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Place Of Supply"
                b2bHTML += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Original Invoice No"
                b2bHTML += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Original Invoice Date"
                b2bHTML += GlobalDefines.returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "Rate"
                b2bHTML += GlobalDefines.returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "Taxable Value"
                b2bHTML += GlobalDefines.returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "IGST"
                b2bHTML += GlobalDefines.returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "CGST"
                ' The SGST heading comes from the ItemTable_SGSTTaxAccountLabel setting, so its
                ' text follows the user's settings while the other headings are fixed.
                b2bHTML += GlobalDefines.returnTDInHTMLReport(2, 0, 14, 1, 1, False) & My.MySettings.Default.ItemTable_SGSTTaxAccountLabel
                b2bHTML += GlobalDefines.returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "CESS"
                b2bHTML += GlobalDefines.returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "Total Tax"
                b2bHTML += GlobalDefines.returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "Total Amount"
                ' Each data row of the HTML sections below, and of the b2bur, cdnr and cdnrur
                ' sheets, is read from this one object.
                Dim objNew As gstr2Type = New gstr2Type
                b2bHTML += "<tr>"
                b2bHTML += "<td>" & objNew.particulars
                b2bHTML += "<td>" & objNew.gstin
                ' v_id_str is the text used in the voucher links. A key such as "12_18" would be
                ' cut at the underscore to "12", but an Integer's text never holds one, so here it
                ' stays the number's own text.
                Dim v_id As Integer = 0
                Dim v_id_str As String = v_id.ToString
                If v_id.ToString.Contains("_") Then
                    v_id_str = v_id.ToString.Substring(0, v_id.ToString.IndexOf("_"))
                End If
                b2bHTML += "<td><a href='bk://v_id?" & v_id_str & "'>" & objNew.vchNo
                b2bHTML += "<td>" & objNew.stateCodeWithStateName
                b2bHTML += "<td>" & objNew.originalInvoiceNumber
                ' decimalFormat is the one format pattern used for every amount, so changing it
                ' changes every amount column together, in the HTML and in the Excel cells alike.
                b2bHTML += "<td align='right'>" & Format(objNew.rate, decimalFormat)
                b2bHTML += "<td align='right'>" & Format(objNew.taxableAmount, decimalFormat)
                b2bHTML += "<td align=right>" & Format(objNew.igst, decimalFormat)
                b2bHTML += "<td align=right>" & Format(objNew.cgst, decimalFormat)
                b2bHTML += "<td align=right>" & Format(objNew.sgst, decimalFormat)
                b2bHTML += "<td align=right>" & Format(objNew.cess, decimalFormat)
                ' Total tax is the sum of the four heads: CGST 45 + SGST 45 + IGST 0 + cess 5 =
                ' 95.
                b2bHTML += "<td align=right>" & Format(objNew.cgst + objNew.sgst + objNew.igst + objNew.cess, decimalFormat)
                ' The last column shows the stored invoice_amount, not the taxable amount plus
                ' tax.
                b2bHTML += "<td align=right>" & Format(objNew.invoice_amount, decimalFormat)

                'credit debit notes from unregistered supplier
                docHTML += "<a name='cdnur'>"
                docHTML += "<table width='100%' cellpadding=3>"
                docHTML += "<caption>Credit Debit notes from unregistered supplier</caption>"
                docHTML += GlobalDefines.returnTRInHTMLReport
                docHTML += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Date"
                docHTML += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Particulars"
                docHTML += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Debit Note Number"
                docHTML += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Place Of Supply"
                docHTML += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Original Invoice No"
                docHTML += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Original Invoice Date"
                docHTML += GlobalDefines.returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "Rate"
                docHTML += GlobalDefines.returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "Taxable Value"
                docHTML += GlobalDefines.returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "IGST"
                docHTML += GlobalDefines.returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "CGST"
                docHTML += GlobalDefines.returnTDInHTMLReport(2, 0, 14, 1, 1, False) & My.MySettings.Default.ItemTable_SGSTTaxAccountLabel
                docHTML += GlobalDefines.returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "CESS"
                docHTML += GlobalDefines.returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "Total Tax"
                docHTML += GlobalDefines.returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "Total Amount"
                docHTML += "<tr>"
                docHTML += "<td>" & objNew.particulars
                If v_id.ToString.Contains("_") Then
                    v_id_str = v_id.ToString.Substring(0, v_id.ToString.IndexOf("_"))
                End If
                docHTML += "<td><a href='bk://v_id?" & v_id_str & "'>" & objNew.vchNo
                docHTML += "<td>" & objNew.stateCodeWithStateName
                docHTML += "<td>" & objNew.originalInvoiceNumber
                If objNew.originalInvoiceDate <> "" Then
                Else
                    docHTML += "<td>"
                End If
                docHTML += "<td align='right'>" & Format(objNew.rate, decimalFormat)
                docHTML += "<td align='right'>" & Format(objNew.taxableAmount, decimalFormat)
                docHTML += "<td align=right>" & Format(objNew.igst, decimalFormat)
                docHTML += "<td align=right>" & Format(objNew.cgst, decimalFormat)
                docHTML += "<td align=right>" & Format(objNew.sgst, decimalFormat)
                docHTML += "<td align=right>" & Format(objNew.cess, decimalFormat)
                docHTML += "<td align=right>" & Format(objNew.cgst + objNew.sgst + objNew.igst + objNew.cess, decimalFormat)
                docHTML += "<td align=right>" & Format(objNew.invoice_amount, decimalFormat)

                'B2B
                registered_supplier_Output += "<a name='b2b'>"
                registered_supplier_Output += "<table width='100%' cellpadding=3>"
                registered_supplier_Output += "<caption>Inward supplies received from a registered person other than the supplies attracting reverse charge</caption>"
                registered_supplier_Output += GlobalDefines.returnTRInHTMLReport
                registered_supplier_Output += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Invoice Date"
                registered_supplier_Output += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Particulars"
                registered_supplier_Output += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "GSTIN"
                registered_supplier_Output += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Invoice Number"
                registered_supplier_Output += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Place Of Supply"
                registered_supplier_Output += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Supply Type"
                registered_supplier_Output += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Eligibility For ITC"
                registered_supplier_Output += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Supplier Invoice No"
                registered_supplier_Output += GlobalDefines.returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "Rate"
                registered_supplier_Output += GlobalDefines.returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "Taxable Value"
                registered_supplier_Output += GlobalDefines.returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "IGST"
                registered_supplier_Output += GlobalDefines.returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "CGST"
                registered_supplier_Output += GlobalDefines.returnTDInHTMLReport(2, 0, 14, 1, 1, False) & My.MySettings.Default.ItemTable_SGSTTaxAccountLabel
                registered_supplier_Output += GlobalDefines.returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "CESS"
                registered_supplier_Output += GlobalDefines.returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "Total Tax"
                registered_supplier_Output += GlobalDefines.returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "Invoice Value"
                registered_supplier_Output += "<tr>"
                registered_supplier_Output += "<td>" & objNew.particulars
                registered_supplier_Output += "<td>" & objNew.gstin
                If v_id.ToString.Contains("_") Then
                    v_id_str = v_id.ToString.Substring(0, v_id.ToString.IndexOf("_"))
                End If
                registered_supplier_Output += "<td><a href='bk://v_id?" & v_id_str & "'>" & objNew.vchNo
                registered_supplier_Output += "<td>" & objNew.stateCodeWithStateName
                ' Supply type and eligibility are printed as stored, so strings such as "Input" or
                ' "Ineligible" appear here verbatim.
                registered_supplier_Output += "<td>" & objNew.supplyType
                registered_supplier_Output += "<td>" & objNew.eligibilityForITC
                registered_supplier_Output += "<td>" & objNew.supplierInvoiceNo
                registered_supplier_Output += "<td align='right'>" & Format(objNew.rate, decimalFormat)
                registered_supplier_Output += "<td align='right'>" & Format(objNew.taxableAmount, decimalFormat)
                registered_supplier_Output += "<td align=right>" & Format(objNew.igst, decimalFormat)
                registered_supplier_Output += "<td align=right>" & Format(objNew.cgst, decimalFormat)
                registered_supplier_Output += "<td align=right>" & Format(objNew.sgst, decimalFormat)
                registered_supplier_Output += "<td align=right>" & Format(objNew.cess, decimalFormat)
                registered_supplier_Output += "<td align=right>" & Format(objNew.cgst + objNew.sgst + objNew.igst + objNew.cess, decimalFormat)
                registered_supplier_Output += "<td align=right>" & Format(objNew.invoice_amount, decimalFormat)

                ' b2b2Ur holds the reverse-charge section. Its anchor b2c is the target of the
                ' second summary link, and it is the third block appended.
                Dim b2b2Ur As String = ""
                b2b2Ur += "<a name='b2c'>"
                b2b2Ur += "<table width='100%' cellpadding=3>"
                b2b2Ur += "<caption>Inward supplies on which tax is to be paid on reverse charge</caption>"
                b2b2Ur += GlobalDefines.returnTRInHTMLReport
                b2b2Ur += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Invoice Date"
                b2b2Ur += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Particulars"
                b2b2Ur += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "GSTIN"
                b2b2Ur += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Invoice Number"
                b2b2Ur += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Place Of Supply"
                b2b2Ur += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Supply Type"
                b2b2Ur += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Eligibility For ITC"
                b2b2Ur += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Supplier Invoice No"
                b2b2Ur += GlobalDefines.returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "Rate"
                b2b2Ur += GlobalDefines.returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "Taxable Value"
                b2b2Ur += GlobalDefines.returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "IGST"
                b2b2Ur += GlobalDefines.returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "CGST"
                b2b2Ur += GlobalDefines.returnTDInHTMLReport(2, 0, 14, 1, 1, False) & My.MySettings.Default.ItemTable_SGSTTaxAccountLabel
                b2b2Ur += GlobalDefines.returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "CESS"
                b2b2Ur += GlobalDefines.returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "Total Tax"
                b2b2Ur += GlobalDefines.returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "Invoice Value"
                Dim counterOfB2B As Integer = 0
                Dim total_invoice_value As Decimal = 0
                Dim total_invoice_ta As Decimal = 0
                Dim total_invoice_sgst As Decimal = 0
                ' arrayListB2B drives the b2b sheet loop further down. The sheet gets one row per
                ' element, starting at row 5.
                Dim arrayListB2B As ArrayList = New ArrayList()
                b2b2Ur += "<tr>"
                b2b2Ur += "<td>" & objNew.particulars
                b2b2Ur += "<td>" & objNew.gstin
                If v_id.ToString.Contains("_") Then
                    v_id_str = v_id.ToString.Substring(0, v_id.ToString.IndexOf("_"))
                End If
                b2b2Ur += "<td><a href='bk://v_id?" & v_id_str & "'>" & objNew.vchNo
                b2b2Ur += "<td>" & objNew.stateCodeWithStateName
                b2b2Ur += "<td>" & objNew.supplyType
                b2b2Ur += "<td>" & objNew.eligibilityForITC
                b2b2Ur += "<td>" & objNew.supplierInvoiceNo
                b2b2Ur += "<td align='right'>" & Format(objNew.rate, decimalFormat)
                b2b2Ur += "<td align='right'>" & Format(objNew.taxableAmount, decimalFormat)
                b2b2Ur += "<td align=right>" & Format(objNew.igst, decimalFormat)
                b2b2Ur += "<td align=right>" & Format(objNew.cgst, decimalFormat)
                b2b2Ur += "<td align=right>" & Format(objNew.sgst, decimalFormat)
                b2b2Ur += "<td align=right>" & Format(objNew.cess, decimalFormat)
                b2b2Ur += "<td align=right>" & Format(objNew.cgst + objNew.sgst + objNew.igst + objNew.cess, decimalFormat)
                b2b2Ur += "<td align=right>" & Format(objNew.invoice_amount, decimalFormat)

                ' b2bur2CUT holds the unregistered-supplies section, named by the anchor unreg. It
                ' is the sixth block in the appended order.
                Dim b2bur2CUT As String = ""
                b2bur2CUT += "<a name='unreg'>"
                b2bur2CUT += "<table width='100%' cellpadding=3>"
                b2bur2CUT += "<caption>Inward supplies from unregistered</caption>"
                b2bur2CUT += GlobalDefines.returnTRInHTMLReport
                b2bur2CUT += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Invoice Date"
                b2bur2CUT += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Particulars"
                b2bur2CUT += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "GSTIN"
                b2bur2CUT += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Invoice Number"
                b2bur2CUT += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Place Of Supply"
                b2bur2CUT += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Supply Type"
                b2bur2CUT += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Eligibility For ITC"
                b2bur2CUT += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Supplier Invoice No"
                b2bur2CUT += GlobalDefines.returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "Rate"
                b2bur2CUT += GlobalDefines.returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "Taxable Value"
                b2bur2CUT += GlobalDefines.returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "IGST"
                b2bur2CUT += GlobalDefines.returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "CGST"
                b2bur2CUT += GlobalDefines.returnTDInHTMLReport(2, 0, 14, 1, 1, False) & My.MySettings.Default.ItemTable_SGSTTaxAccountLabel
                b2bur2CUT += GlobalDefines.returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "CESS"
                b2bur2CUT += GlobalDefines.returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "Total Tax"
                b2bur2CUT += GlobalDefines.returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "Invoice Value"
                b2bur2CUT += "<tr>"
                b2bur2CUT += "<td>" & objNew.gstin
                If v_id.ToString.Contains("_") Then
                    v_id_str = v_id.ToString.Substring(0, v_id.ToString.IndexOf("_"))
                End If
                b2bur2CUT += "<td><a href='bk://v_id?" & v_id_str & "'>" & objNew.vchNo
                b2bur2CUT += "<td>" & objNew.stateCodeWithStateName
                b2bur2CUT += "<td>" & objNew.supplyType
                b2bur2CUT += "<td>" & objNew.eligibilityForITC
                b2bur2CUT += "<td>" & objNew.supplierInvoiceNo
                b2bur2CUT += "<td align='right'>" & Format(objNew.rate, decimalFormat)
                b2bur2CUT += "<td align='right'>" & Format(objNew.taxableAmount, decimalFormat)
                b2bur2CUT += "<td align=right>" & Format(objNew.igst, decimalFormat)
                b2bur2CUT += "<td align=right>" & Format(objNew.cgst, decimalFormat)
                b2bur2CUT += "<td align=right>" & Format(objNew.sgst, decimalFormat)
                b2bur2CUT += "<td align=right>" & Format(objNew.cess, decimalFormat)
                b2bur2CUT += "<td align=right>" & Format(objNew.cgst + objNew.sgst + objNew.igst + objNew.cess, decimalFormat)
                b2bur2CUT += "<td align=right>" & Format(objNew.invoice_amount, decimalFormat)

                'B4
                Dim b2bur As String = ""
                ' b2bur holds the composition, exempt, nil-rated and non-GST section, appended
                ' last. In its two header rows, Description spans both rows and the four value
                ' columns sit under one shared heading through colspan.
                b2bur += "<a name='section7html'>"
                b2bur += "<table width='100%' cellpadding=3>"
                b2bur += "<caption>Supplies received from composition taxable person and other exempt/Nil rated/Non GST supplies received</caption>"
                b2bur += "<tr style=""background-color:#C9C9C9;font-weight:bold;text-transform: uppercase;"">"
                b2bur += "<th style='background:#f0f0f0;font-size:14px;padding:10px 10px 5px;border: 1px solid #ddd; border-radius:1px 0 0; text-align: left;' rowspan=2>Description"
                b2bur += "<th style='background:#f0f0f0;font-size:14px;padding:10px 10px 5px;border: 1px solid #ddd; border-radius:1px 0 0; text-align: center;' colspan=4>Value of supplies received from"
                b2bur += "<tr style=""background-color:#C9C9C9;font-weight:bold;text-transform: uppercase;"">"
                b2bur += "<th style='background:#f0f0f0;font-size:14px;padding:10px 10px 5px;border: 1px solid #ddd; border-radius:1px 0 0; text-align: right;'>Composition taxable person"
                b2bur += "<th style='background:#f0f0f0;font-size:14px;padding:10px 10px 5px;border: 1px solid #ddd; border-radius:1px 0 0; text-align: right;'>Exempt supply"
                b2bur += "<th style='background:#f0f0f0;font-size:14px;padding:10px 10px 5px;border: 1px solid #ddd; border-radius:1px 0 0; text-align: right;'>Nil Rated supply"
                b2bur += "<th style='background:#f0f0f0;font-size:14px;padding:10px 10px 5px;border: 1px solid #ddd; border-radius:1px 0 0; text-align: right;'>Non GST supply"
                b2bur += "<tr>"
                ' This is the inter-state label row. It sits under the four value columns set up
                ' by the header rows above.
                b2bur += "<th style='background:#f0f0f0;font-size:14px;padding:10px 10px 5px;border: 1px solid #ddd; border-radius:1px 0 0; text-align: left;'>Inter-State supplies"

                'B6
                b2bur += "<tr>"
                b2bur += "<th style='background:#f0f0f0;font-size:14px;padding:10px 10px 5px;border: 1px solid #ddd; border-radius:1px 0 0; text-align: left;'>Intra-state supplies"

                ' The links here point at the anchors b2b, b2c, cdnr and cdnur named by the
                ' sections below. Renaming either side breaks the jump.
                Dim gstr4DetailTable As String = ""
                ' The summary table is appended first, so its links lead down to the sections that
                ' follow it.
                gstr4DetailTable += "<table width='100%' cellpadding=3>"
                gstr4DetailTable += "<tr style=""background-color:#C9C9C9;font-weight:bold;text-transform: uppercase;"">"
                gstr4DetailTable += "<th style='background:#f0f0f0;font-size:14px;padding:10px 10px 5px;border: 1px solid #ddd; border-radius:1px 0 0; text-align: left;'>Reference"
                gstr4DetailTable += "<th style='background:#f0f0f0;font-size:14px;padding:10px 10px 5px;border: 1px solid #ddd; border-radius:1px 0 0; text-align: right;'>No. of Invoices"
                ' This counts hashtable keys, which are per voucher and value, so one invoice
                ' carrying two rates counts twice.
                gstr4DetailTable += "<tr><td><a href=#b2b>Inward supplies received from a registered person other than the supplies attracting reverse charge</a><td align=right>" & registered_supplier_htmldata.Count  '6B2BOther
                gstr4DetailTable += "<tr><td><a href=#b2c>Inward supplies on which tax is to be paid on reverse charge</a><td align=right>" '7
                gstr4DetailTable += "<tr><td><a href=#cdnr>Credit debit notes from registered supplier<td align=right>" '6c
                gstr4DetailTable += "<tr><td><a href=#cdnur>Credit debit notes from unregistered supplier<td align=right>" '6d

                ' Each section string opens a table without closing it, and the closing tag is
                ' added as it is appended. The order is summary, B2B, reverse charge, registered
                ' notes, unregistered notes, unregistered supplies, then composition/exempt supplies.
                masterHTML += gstr4DetailTable & "</table><br><br>"
                masterHTML += registered_supplier_Output & "</table><br><br>"
                masterHTML += b2b2Ur & "</table><br><br>"
                masterHTML += b2bHTML & "</table><br><br>"
                masterHTML += docHTML & "</table><br><br>"
                masterHTML += b2bur2CUT & "</table><br><br>"
                masterHTML += b2bur & "</table><br><br>"

                Dim gstr1HsnRdr As SQLiteDataReader = Nothing
                Dim gstr1HsnSql As String = "SELECT item FROM item_measure WHERE scheme_name IS NOT NULL AND scheme_name != '' AND scheme_name NOT LIKE '%GST@0%';"

                Dim total_taxable_value As Decimal = 0
                While gstr1HsnRdr.Read()
                    ' A fresh summary object is made for each row, and only its
                    ' total_taxable_value is added to the running sum.
                    Dim sup As gstr1HSNSummary = New gstr1HSNSummary

                    total_taxable_value += sup.total_taxable_value
                End While

                ' This table is appended straight to masterHTML and closed by its own tag, unlike
                ' the sections above, which get their closing tag as they are appended.
                masterHTML += "<table width='100%' cellpadding=3>"
                masterHTML += "<caption>Tax on outward supplies made<br><i>(Includes outward supplies of taxable items after adjusting goods returned)</i></caption>"
                masterHTML += GlobalDefines.returnTRInHTMLReport
                masterHTML += GlobalDefines.returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "Rate of Tax"
                masterHTML += GlobalDefines.returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "Turnover"
                masterHTML += GlobalDefines.returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "Central Tax"
                masterHTML += GlobalDefines.returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "State/UT Tax"
                ' intra_igst_5p_ta is 0 and fills both tax cells, so the Central Tax and State/UT
                ' Tax cells show zero in decimalFormat.
                Dim intra_igst_5p_ta As Decimal = 0
                masterHTML += "<tr>"
                ' The turnover cell shows the sum built by the loop above.
                masterHTML += "<td align='right'>" & Format(total_taxable_value, decimalFormat)
                masterHTML += "<td align='right'>" & Format(intra_igst_5p_ta, decimalFormat)
                masterHTML += "<td align='right'>" & Format(intra_igst_5p_ta, decimalFormat)
                masterHTML += "</table>"

                ' Each run writes the same desktop file, replacing the previous export.
                Dim gstr2ExcelFilePath As String = desktopBKPath & "\gstr2_All.xls"
                ' Writing starts at row 5 of every sheet, each with its own counter. The rows
                ' above are left as the template has them.
                Dim gstr2_mappedfiled_b2b_rowNumber As Integer = 5
                Dim gstr2_mappedfiled_b2c_rowNumber As Integer = 5
                Dim gstr2_mappedfiled_cdnr_rowNumber As Integer = 5
                Dim gstr2_mappedfiled_cdnUr_rowNumber As Integer = 5

                'making the gstr2 summary sheet as xls file in Desktop
                Dim oExcel_gstr2 As New Microsoft.Office.Interop.Excel.Application
                Dim oBooks_gstr2 As Microsoft.Office.Interop.Excel.Workbook
                Dim oSheets_gstr2 As Microsoft.Office.Interop.Excel.Worksheet
                'this is the master data for GSTR2
                FileIO.FileSystem.CopyFile(myDocumentBKPath & "\gstr2.xls", gstr2ExcelFilePath, True)
                ' The template in myDocumentBKPath is copied over any earlier export first, so the
                ' workbook opened here is a fresh copy and the template itself is only read.
                oBooks_gstr2 = oExcel_gstr2.Workbooks.Open(gstr2ExcelFilePath)
                ' The sheets b2b, b2bur, cdnr and cdnrur must exist in the template. A missing
                ' name throws, and the Catch returns "GSTR".
                oSheets_gstr2 = oBooks_gstr2.Worksheets("b2b")

                ' The loop variable is the Integer v_id declared earlier, so each element of
                ' arrayListB2B must convert to Integer or the loop throws.
                For Each v_id In arrayListB2B
                    Dim gstr2_Value As gstr2Type = New gstr2Type
                    With gstr2_Value
                        'detail 1
                        oSheets_gstr2.Cells(gstr2_mappedfiled_b2b_rowNumber, 1).Value = .gstin
                        oSheets_gstr2.Cells(gstr2_mappedfiled_b2b_rowNumber, 2).Value = .supplierInvoiceNo
                        oSheets_gstr2.Cells(gstr2_mappedfiled_b2b_rowNumber, 3).Value = .voucher_date
                        ' Format returns text, so amounts land in the cells as strings shaped by
                        ' decimalFormat rather than as numbers.
                        oSheets_gstr2.Cells(gstr2_mappedfiled_b2b_rowNumber, 4).Value = Format(.invoice_amount, decimalFormat)
                        oSheets_gstr2.Cells(gstr2_mappedfiled_b2b_rowNumber, 5).Value = .stateCodeWithStateName
                        ' Columns 6 and 7 are fixed as "N" and "Regular" for every row.
                        oSheets_gstr2.Cells(gstr2_mappedfiled_b2b_rowNumber, 6).Value = "N"
                        oSheets_gstr2.Cells(gstr2_mappedfiled_b2b_rowNumber, 7).Value = "Regular"
                        'detail 2
                        oSheets_gstr2.Cells(gstr2_mappedfiled_b2b_rowNumber, 8).Value = Format(.rate, decimalFormat)
                        oSheets_gstr2.Cells(gstr2_mappedfiled_b2b_rowNumber, 9).Value = Format(.taxableAmount, decimalFormat)
                        oSheets_gstr2.Cells(gstr2_mappedfiled_b2b_rowNumber, 10).Value = Format(.igst, decimalFormat)
                        oSheets_gstr2.Cells(gstr2_mappedfiled_b2b_rowNumber, 11).Value = Format(.cgst, decimalFormat)
                        oSheets_gstr2.Cells(gstr2_mappedfiled_b2b_rowNumber, 12).Value = Format(.sgst, decimalFormat)
                        oSheets_gstr2.Cells(gstr2_mappedfiled_b2b_rowNumber, 13).Value = Format(.cess, decimalFormat)

                        'detail 4
                        oSheets_gstr2.Cells(gstr2_mappedfiled_b2b_rowNumber, 14).Value = .eligibilityForITC
                        ' Columns 15 to 18 repeat the four tax heads from columns 10 to 13.
                        oSheets_gstr2.Cells(gstr2_mappedfiled_b2b_rowNumber, 15).Value = Format(.igst, decimalFormat)
                        oSheets_gstr2.Cells(gstr2_mappedfiled_b2b_rowNumber, 16).Value = Format(.cgst, decimalFormat)
                        oSheets_gstr2.Cells(gstr2_mappedfiled_b2b_rowNumber, 17).Value = Format(.sgst, decimalFormat)
                        oSheets_gstr2.Cells(gstr2_mappedfiled_b2b_rowNumber, 18).Value = Format(.cess, decimalFormat)
                        ' Each element advances the b2b counter by one, so the next element writes
                        ' to the row below.
                        gstr2_mappedfiled_b2b_rowNumber += 1

                    End With
                Next

                ' The b2bur sheet is filled with its own counter, the one named b2c, so its rows
                ' start at 5 independently of the b2b sheet.
                oSheets_gstr2 = oBooks_gstr2.Worksheets("b2bur")
                With objNew
                    'detail 1
                    oSheets_gstr2.Cells(gstr2_mappedfiled_b2c_rowNumber, 1).Value = .particulars
                    oSheets_gstr2.Cells(gstr2_mappedfiled_b2c_rowNumber, 2).Value = .supplierInvoiceNo
                    oSheets_gstr2.Cells(gstr2_mappedfiled_b2c_rowNumber, 3).Value = .voucher_date
                    oSheets_gstr2.Cells(gstr2_mappedfiled_b2c_rowNumber, 4).Value = Format(.invoice_amount, decimalFormat)
                    oSheets_gstr2.Cells(gstr2_mappedfiled_b2c_rowNumber, 5).Value = .stateCodeWithStateName
                    ' Column 6 carries the supply type, which the b2b sheet does not write.
                    oSheets_gstr2.Cells(gstr2_mappedfiled_b2c_rowNumber, 6).Value = .supplyType
                    'detail 2
                    oSheets_gstr2.Cells(gstr2_mappedfiled_b2c_rowNumber, 7).Value = Format(.rate, decimalFormat)
                    oSheets_gstr2.Cells(gstr2_mappedfiled_b2c_rowNumber, 8).Value = Format(.taxableAmount, decimalFormat)
                    oSheets_gstr2.Cells(gstr2_mappedfiled_b2c_rowNumber, 9).Value = Format(.igst, decimalFormat)
                    oSheets_gstr2.Cells(gstr2_mappedfiled_b2c_rowNumber, 10).Value = Format(.cgst, decimalFormat)
                    oSheets_gstr2.Cells(gstr2_mappedfiled_b2c_rowNumber, 11).Value = Format(.sgst, decimalFormat)
                    oSheets_gstr2.Cells(gstr2_mappedfiled_b2c_rowNumber, 12).Value = Format(.cess, decimalFormat)

                    'detail 4
                    oSheets_gstr2.Cells(gstr2_mappedfiled_b2c_rowNumber, 13).Value = .eligibilityForITC
                    ' On this sheet, the four columns after eligibility are written as zero.
                    oSheets_gstr2.Cells(gstr2_mappedfiled_b2c_rowNumber, 14).Value = 0
                    oSheets_gstr2.Cells(gstr2_mappedfiled_b2c_rowNumber, 15).Value = 0
                    oSheets_gstr2.Cells(gstr2_mappedfiled_b2c_rowNumber, 16).Value = 0
                    oSheets_gstr2.Cells(gstr2_mappedfiled_b2c_rowNumber, 17).Value = 0
                    gstr2_mappedfiled_b2c_rowNumber += 1

                End With

                ' The cdnr sheet has columns up to 21. Original invoice, pre-GST flag, document
                ' type and reason come before the amounts.
                oSheets_gstr2 = oBooks_gstr2.Worksheets("cdnr")
                With objNew
                    'detail 1
                    oSheets_gstr2.Cells(gstr2_mappedfiled_cdnr_rowNumber, 1).Value = .gstin
                    oSheets_gstr2.Cells(gstr2_mappedfiled_cdnr_rowNumber, 2).Value = .supplierInvoiceNo
                    oSheets_gstr2.Cells(gstr2_mappedfiled_cdnr_rowNumber, 3).Value = .voucher_date
                    oSheets_gstr2.Cells(gstr2_mappedfiled_cdnr_rowNumber, 4).Value = .originalInvoiceNumber
                    ' An empty original date leaves the template cell untouched rather than
                    ' writing an empty string.
                    If .originalInvoiceDate <> "" Then
                        oSheets_gstr2.Cells(gstr2_mappedfiled_cdnr_rowNumber, 5).Value = .originalInvoiceDate
                    End If
                    oSheets_gstr2.Cells(gstr2_mappedfiled_cdnr_rowNumber, 6).Value = .preGST
                    oSheets_gstr2.Cells(gstr2_mappedfiled_cdnr_rowNumber, 7).Value = .documentType
                    ' Every note row carries the same reason text.
                    oSheets_gstr2.Cells(gstr2_mappedfiled_cdnr_rowNumber, 8).Value = "01-Sales Return"
                    oSheets_gstr2.Cells(gstr2_mappedfiled_cdnr_rowNumber, 9).Value = .supplyType
                    ' Column 10 is the note's total value, ahead of the rate and amounts in
                    ' columns 11 to 16.
                    oSheets_gstr2.Cells(gstr2_mappedfiled_cdnr_rowNumber, 10).Value = Format(.invoice_amount, decimalFormat)

                    'detail 2
                    oSheets_gstr2.Cells(gstr2_mappedfiled_cdnr_rowNumber, 11).Value = Format(.rate, decimalFormat)
                    oSheets_gstr2.Cells(gstr2_mappedfiled_cdnr_rowNumber, 12).Value = Format(.taxableAmount, decimalFormat)
                    oSheets_gstr2.Cells(gstr2_mappedfiled_cdnr_rowNumber, 13).Value = Format(.igst, decimalFormat)
                    oSheets_gstr2.Cells(gstr2_mappedfiled_cdnr_rowNumber, 14).Value = Format(.cgst, decimalFormat)
                    oSheets_gstr2.Cells(gstr2_mappedfiled_cdnr_rowNumber, 15).Value = Format(.sgst, decimalFormat)
                    oSheets_gstr2.Cells(gstr2_mappedfiled_cdnr_rowNumber, 16).Value = Format(.cess, decimalFormat)

                    'detail 4
                    oSheets_gstr2.Cells(gstr2_mappedfiled_cdnr_rowNumber, 17).Value = .eligibilityForITC
                    oSheets_gstr2.Cells(gstr2_mappedfiled_cdnr_rowNumber, 18).Value = Format(.igst, decimalFormat)
                    oSheets_gstr2.Cells(gstr2_mappedfiled_cdnr_rowNumber, 19).Value = Format(.cgst, decimalFormat)
                    oSheets_gstr2.Cells(gstr2_mappedfiled_cdnr_rowNumber, 20).Value = Format(.sgst, decimalFormat)
                    oSheets_gstr2.Cells(gstr2_mappedfiled_cdnr_rowNumber, 21).Value = Format(.cess, decimalFormat)
                    gstr2_mappedfiled_cdnr_rowNumber += 1

                End With

                ' The sheet name cdnrur must match the template exactly. It is spelled differently
                ' from the HTML anchor cdnur, and the two are not linked.
                oSheets_gstr2 = oBooks_gstr2.Worksheets("cdnrur")
                With objNew
                    'detail 1
                    oSheets_gstr2.Cells(gstr2_mappedfiled_cdnUr_rowNumber, 1).Value = .supplierInvoiceNo
                    ' Columns 2 and 4 on this sheet are not written and keep whatever the template
                    ' holds.
                    oSheets_gstr2.Cells(gstr2_mappedfiled_cdnUr_rowNumber, 3).Value = .originalInvoiceNumber
                    oSheets_gstr2.Cells(gstr2_mappedfiled_cdnUr_rowNumber, 5).Value = .preGST
                    oSheets_gstr2.Cells(gstr2_mappedfiled_cdnUr_rowNumber, 6).Value = .documentType
                    oSheets_gstr2.Cells(gstr2_mappedfiled_cdnUr_rowNumber, 7).Value = "01-Sales Return"
                    oSheets_gstr2.Cells(gstr2_mappedfiled_cdnUr_rowNumber, 8).Value = .supplyType
                    oSheets_gstr2.Cells(gstr2_mappedfiled_cdnUr_rowNumber, 9).Value = Format(.invoice_amount, decimalFormat)
                    'detail 2
                    oSheets_gstr2.Cells(gstr2_mappedfiled_cdnUr_rowNumber, 10).Value = Format(.rate, decimalFormat)
                    oSheets_gstr2.Cells(gstr2_mappedfiled_cdnUr_rowNumber, 11).Value = Format(.taxableAmount, decimalFormat)
                    oSheets_gstr2.Cells(gstr2_mappedfiled_cdnUr_rowNumber, 12).Value = Format(.igst, decimalFormat)
                    oSheets_gstr2.Cells(gstr2_mappedfiled_cdnUr_rowNumber, 13).Value = Format(.cgst, decimalFormat)
                    oSheets_gstr2.Cells(gstr2_mappedfiled_cdnUr_rowNumber, 14).Value = Format(.sgst, decimalFormat)
                    oSheets_gstr2.Cells(gstr2_mappedfiled_cdnUr_rowNumber, 15).Value = Format(.cess, decimalFormat)

                    'detail 4
                    oSheets_gstr2.Cells(gstr2_mappedfiled_cdnUr_rowNumber, 16).Value = .eligibilityForITC
                    ' As on the b2bur sheet, the four columns after eligibility are written as
                    ' zero.
                    oSheets_gstr2.Cells(gstr2_mappedfiled_cdnUr_rowNumber, 17).Value = 0
                    oSheets_gstr2.Cells(gstr2_mappedfiled_cdnUr_rowNumber, 18).Value = 0
                    oSheets_gstr2.Cells(gstr2_mappedfiled_cdnUr_rowNumber, 19).Value = 0
                    oSheets_gstr2.Cells(gstr2_mappedfiled_cdnUr_rowNumber, 20).Value = 0
                    gstr2_mappedfiled_cdnUr_rowNumber += 1

                End With

                ' The copy is saved, closed and Excel quit before the COM references are released,
                ' and the sheet is released before its workbook and application.
                oBooks_gstr2.Save()
                oBooks_gstr2.Close()
                oExcel_gstr2.Quit()
                'release the objects
                releaseObject(oSheets_gstr2)
                releaseObject(oBooks_gstr2)
                releaseObject(oExcel_gstr2)

                ' MsgBox is modal, so the method does not return its HTML until the user answers
                ' the prompt.
                Dim msg As String = "GSTR2 excel file has been saved on your Desktop." & vbNewLine & "Do you want to open it now?"
                Dim style = MsgBoxStyle.YesNo Or MsgBoxStyle.Information
                Dim title = "Operation Success"
                Dim response = MsgBox(msg, style, title)
                ' Any answer other than Yes leaves the file unopened on the desktop.
                If response = MsgBoxResult.Yes Then    ' User chose Yes.
                    ' The path is wrapped in quotes so a desktop path with spaces reaches Excel as
                    ' one argument.
                    Process.Start("excel", """" & gstr2ExcelFilePath & """")    ' Explicitly quote path
                End If

            End If

        Catch ex As Exception
            ' Any exception, whether from the readers, the file copy or Excel, returns the literal
            ' "GSTR". The success path can return the same value, so the result alone does not
            ' tell the two apart.
            Return "GSTR"
        End Try

        ' With eReturn unset, the result is "GSTR" or an empty string. With eReturn set, the
        ' sections follow that marker in the same string, so the HTML a caller receives starts
        ' with one or the other.
        Return masterHTML

    End Function

End Class
