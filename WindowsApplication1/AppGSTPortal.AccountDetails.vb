Imports System.IO
Imports System.Data.SQLite
Imports Newtonsoft.Json

Partial Public Class AppGSTPortal
    ''' <summary>
    ''' Runs fetchAccountDetails for the period without writing the JSON return, with the subject
    ''' of the certificate the program's executable is signed with as gstDetails. An unsigned
    ''' executable throws here, and the caller's handler takes it.
    ''' </summary>
    Public Function computeAccountDetails(ByVal startDate As DateTime, ByVal endDate As DateTime) As String
        ' Application.ExecutablePath is the running program's own file, so the subject describes
        ' whichever certificate signed the executable being run.
        Dim signer As System.Security.Cryptography.X509Certificates.X509Certificate =
            System.Security.Cryptography.X509Certificates.X509Certificate.CreateFromSignedFile(Application.ExecutablePath)
        ' Subject is the signer's distinguished name in the comma-separated NAME=value form (CN=,
        ' O=, L=, C= and so on) that fetchAccountDetails splits. Passing False stops the JSON file
        ' from being written.
        Return fetchAccountDetails(startDate, endDate, signer.Subject, False)
    End Function

    ''' <summary>
    ''' Builds the HTML for the monthly summary return and, when eReturn is True, also writes the
    ''' return as JSON to the Desktop. startDate supplies ret_period. gstDetails is read as
    ''' comma-separated name=value parts. gstr9_struc is ByRef, so the caller's variable receives
    ''' the nil-rated and exempt totals and their HTML. Returns "" only when the outer handler
    ''' fires; a failure inside the inner block still returns the HTML built so far.
    ''' </summary>
    Private Function fetchAccountDetails(ByVal startDate As DateTime, ByVal endDate As DateTime, ByVal gstDetails As String, Optional ByVal eReturn As Boolean = True, Optional ByRef gstr9_struc As gstr9FromGSTR3B = Nothing) As String
        Try
            ' logger is declared inside the outer Try, so the outer Catch cannot see it; a failure
            ' caught there returns "" with no log entry.
            Dim logger As New LogFile : logger.writetolog("entering - fetchAccountDetails()", False, False)

            ' reportHtml is the only string returned. Every other *_html string built below is
            ' separate and reaches the caller only where it is appended to reportHtml or stored in
            ' gstr9_struc.
            Dim reportHtml As String = "" : Dim nongstIntraState_html As String = "" : Dim nongstInterState_html As String = ""
            ' A Hashtable built from an empty Dictionary starts empty. The generic type arguments
            ' do not limit what it stores, so keys and values are plain Object and each read is
            ' converted back where it is used.
            Dim intrastate_assesseSales As New Hashtable(New Dictionary(Of String, AppGSTPortal.StructITC))
            ' Filled only in the last voucher loop, with nature 3 rows of invoice type 0;
            ' intrastate_assesseSales takes the type 1 rows.
            Dim intrastate_unregisteredSales As New Hashtable(New Dictionary(Of String, AppGSTPortal.StructITC))
            Dim gstInterState As String = "" : Dim gstIntraState As String = ""
            ' nongstIntraState and nongstInterState are keyed by v_id and filled in two places:
            ' the all-other ITC loop and the last voucher loop.
            Dim nongstIntraState As New Hashtable(New Dictionary(Of String, AppGSTPortal.StructITC))
            Dim nongstInterState As New Hashtable(New Dictionary(Of String, AppGSTPortal.StructITC))
            ' Starts empty and receives the composition table built from vchDetailsAcrossPos.
            Dim compositionSupplies_html As String = ""
            ' Keyed by place of supply. Each value is a Hashtable of Struct32DetailSection lines,
            ' shown under supplies made to composition taxable persons.
            Dim vchDetailsAcrossPos As New Hashtable(New Dictionary(Of String, Hashtable))
            ' Root of the JSON return. Hashtable.Add throws on a duplicate key, so each top-level
            ' key can be added only once per call; a second Add ends in the inner Catch.
            Dim gstr3b_json As New Hashtable
            ' Read only by the empty check in the no-reader branch. While it is "", that branch
            ' rewrites GlobalDefines.gstRecords from gstDetails and returns early.
            Dim abatementList As String = ""

            Try
                ' Both start empty. They are written as they stand into the header table, and the
                ' GSTIN also goes into the gstin JSON key.
                Dim gstinNumber As String = ""
                Dim legalName As String = ""
                ' Every query section reads its rows through this one variable, which is set back
                ' to Nothing before each later section.
                Dim sqlReader As SQLiteDataReader = Nothing

                ' Two halves joined by UNION ALL. Sales rows take lines whose credit is a tax
                ' scheme account. For nature 8 or 6 they also take lines crediting a sales
                ' account, except where the debit is Discount On Sale. Sales Return rows take
                ' lines whose debit is a tax scheme account and negate the amount, so returns
                ' reduce every total they reach. A missing nature or invoice type reads as 0. On
                ' sales, particulars prefer detail1 and fall back to the debit account; on returns
                ' they are the credited party.
                Dim sqlQuery As String = String.Format("SELECT 
	                                                a.v_id as v_id, v.vch_no as vch_no, case when IFNULL(v.detail1,'')='' then IFNULL(v.debit,'') else v.detail1 end as particulars, v.place_of_supply as place_of_supply, v.amount as vchAmount, v.date as vchDate, a.debit as debit, a.credit as credit, a.amount as tax_amount, ifnull(v.gstIndiaInvoice_type,0) as gstIndiaInvoice_type, v.detail3 as buyer_address, v_type, ifnull(nature_of_transaction,0) as nature_of_transaction 
                                                FROM 
	                                                vouchers as v 
                                                JOIN 
	                                                vouchers_all as a 
                                                on 
	                                                v.v_id=a.v_id 
                                                WHERE 
	                                                (a.credit IN (select scheme_name from tax join account_detail on scheme_name=aname) 
or (
				                                                (ifnull(nature_of_transaction,0)={2} or ifnull(nature_of_transaction,0)={3}) 
				                                                AND a.credit IN (SELECT aname FROM account_detail WHERE a_type='Sales A/C') 
AND a.debit != 'Discount On Sale'
) 
	                                                ) AND v.v_type='Sales' AND v.date BETWEEN '{0}' AND '{1}' 
UNION ALL
SELECT 
	                                                a.v_id as v_id, v.vch_no as vch_no, v.credit as particulars, v.place_of_supply as place_of_supply, v.amount as vchAmount, v.date as vchDate, a.debit as debit, a.credit as credit, -1*a.amount as tax_amount, ifnull(v.gstIndiaInvoice_type,0) as gstIndiaInvoice_type, v.detail3 as buyer_address, v_type, ifnull(nature_of_transaction,0) as nature_of_transaction 
                                                FROM 
	                                                vouchers as v 
                                                JOIN 
	                                                vouchers_all as a 
                                                on 
	                                                v.v_id=a.v_id 
                                                WHERE 
	                                                (a.debit IN (select scheme_name from tax join account_detail on scheme_name=aname) 
or (
			                                                (ifnull(nature_of_transaction,0)={2} or ifnull(nature_of_transaction,0)={3}) 
			                                                AND a.credit IN (SELECT aname FROM account_detail WHERE a_type='Sales A/C') 
 And a.debit != 'Discount On Sale'
) 
	                                                ) AND v.v_type='Sales Return' AND v.date BETWEEN '{0}' AND '{1}';
", "", "", 8, 6)

                ' With a reader, the whole report and the JSON are built here. Without one, the
                ' Else branch works on gstDetails and GlobalDefines.gstRecords instead.
                If Not IsNothing(sqlReader) Then
                    Dim ctin_html As String = ""
                    Dim zeroSupply_html As String = ""
                    Dim nilExempt_html As String = ""
                    Dim rcmInward_html As String = ""
                    Dim unregisterSupplies_html As String = ""
                    Dim importGoods_html As String = ""
                    Dim rcmItc_html As String = ""
                    Dim allOtherItc_html As String = ""
                    ' The first table carries only the GSTIN and the legal name. It is closed at
                    ' once, before section 3.1 starts.
                    reportHtml += "<table id=itemTable width='100%' cellpadding=3>"
                    reportHtml += "<tr><th style='text-align:left'>GSTIN<th>" & gstinNumber
                    reportHtml += "<tr><th style='text-align:left'>Legal name of the registered person<th>" & legalName
                    reportHtml += "</table>"
                    gstr3b_json.Add("gstin", gstinNumber)
                    ' Two-digit month followed by the four-digit year. For example, month 7 gives
                    ' "07" and then the year, so single-digit months keep their leading zero.
                    Dim ret_period As String = startDate.ToString("MM") & startDate.Year
                    gstr3b_json.Add("ret_period", ret_period)
                    reportHtml += "<br><br>"
                    ' The vbTab between the number and the title is ordinary whitespace in HTML
                    ' and renders as a single space.
                    reportHtml += "3.1" & vbTab & "Detail of Outward Supplies and Inward supplies liable to reverse charges<br>"
                    ' This table opens here and closes only after rows (d) and (e). Rows (a), (b)
                    ' and (c) are added to it after the sales loop, so anything appended to
                    ' reportHtml in between lands inside it.
                    reportHtml += "<table id=itemTable width='100%' cellpadding=3 border=1>"
                    reportHtml += "<tr style='background:#e3edff; color:black;'>"
                    reportHtml += "<th>Nature of Supplies"
                    reportHtml += "<th>Total Taxable Value"
                    reportHtml += "<th>Integrated Tax"
                    reportHtml += "<th>Central Tax"
                    reportHtml += "<th>State/ UT Tax"
                    reportHtml += "<th>Cess"
                    ' The second header row numbers the six columns 1 to 6.
                    reportHtml += "<tr style='background:#DDD9c4; color:black;'>"
                    reportHtml += "<th>1"
                    reportHtml += "<th>2"
                    reportHtml += "<th>3"
                    reportHtml += "<th>4"
                    reportHtml += "<th>5"
                    reportHtml += "<th>6"

                    ' Per-voucher tables keyed by v_id as a boxed Integer. A key of another
                    ' numeric type with the same value, such as a Long, does not match. Each entry
                    ' sums all the tax lines of one voucher.
                    Dim ctin As New Hashtable(New Dictionary(Of String, AppGSTPortal.StructITC))
                    Dim zeroRated As New Hashtable(New Dictionary(Of String, AppGSTPortal.StructITC))
                    Dim unreg As New Hashtable(New Dictionary(Of String, AppGSTPortal.StructITC))
                    Dim uinHolders As New Hashtable(New Dictionary(Of String, AppGSTPortal.StructITC))
                    ' Keyed by place of supply. Each value is a Hashtable keyed by the running
                    ' counter i, so every listed tax line gets its own row.
                    Dim unregDetailsAcrossPos As New Hashtable(New Dictionary(Of String, Hashtable))
                    ' importGoods, rcmInward and otherItc are filled by the later inward-supply
                    ' loops, one entry per v_id. They feed the import, reverse-charge and
                    ' all-other ITC tables.
                    Dim importGoods As New Hashtable(New Dictionary(Of String, AppGSTPortal.StructITC))
                    Dim rcmInward As New Hashtable(New Dictionary(Of String, AppGSTPortal.StructITC))
                    Dim otherItc As New Hashtable(New Dictionary(Of String, AppGSTPortal.StructITC))

                    ' row1_* feed the 3.1(a) summary row and the osup_det JSON block; row2_* feed
                    ' the 3.1(b) row and osup_zero.
                    Dim row2_TaxableSum As Decimal = 0
                    Dim row2_IgstSum As Decimal = 0
                    Dim row1_TaxableSum As Decimal = 0
                    Dim row1_CgstSum As Decimal = 0
                    Dim row1_SgstSum As Decimal = 0
                    Dim row1_IgstSum As Decimal = 0
                    Dim row1_CessSum As Decimal = 0
                    Dim outwardRows_html As String = ""
                    Dim unregisterRows_html As String = ""
                    Dim compositionRows_html As String = ""
                    Dim uin_items As New ArrayList
                    Dim rcmUnRegisterItems As New ArrayList
                    Dim compSupplies As New ArrayList
                    ' Starts at 0, so the first listed line is stored under key 0.
                    Dim i As Integer = 0

                    ' Each reader row is one tax or sales-account line of a voucher, so a voucher
                    ' can span several rows. The per-voucher tables merge those rows by v_id.
                    While sqlReader.Read
                        ' Converting a NULL v_type, v_id or vch_no to String or Integer throws.
                        ' The inner Catch then ends the report with whatever HTML already exists.
                        Dim vchType As String = sqlReader("v_type")
                        ' The v_id is converted to Integer here, and that Integer is the key every
                        ' per-voucher table in this loop uses.
                        Dim vchId As Integer = sqlReader("v_id")
                        Dim vchNo As String = sqlReader("vch_no")
                        Dim vchAmount As Decimal = 0
                        ' TryParse leaves 0 when the value does not parse, so an unreadable amount
                        ' counts as zero instead of failing the report.
                        Decimal.TryParse((sqlReader("vchAmount")), vchAmount)
                        Dim VchDate As String = ""
                        ' The date text is kept as stored and printed unchanged in every detail
                        ' table. A NULL date throws here, like the NULL cases above.
                        VchDate = sqlReader("vchDate")

                        Dim vchAcc As String = ""
                        Dim VchType_account As String = ""

                        ' On a sale the tax account is credited and the party is debited. A return
                        ' reverses the sides, so in both cases vchAcc ends up as the party and
                        ' VchType_account as the tax account.
                        If vchType = "Sales" Then
                            vchAcc = sqlReader("debit").ToString
                            VchType_account = sqlReader("credit").ToString
                        Else
                            vchAcc = sqlReader("credit").ToString
                            VchType_account = sqlReader("debit").ToString
                        End If

                        Dim vchTaxAmt As Decimal = 0
                        ' Negative for Sales Return rows, because the query negates their amount.
                        Decimal.TryParse((sqlReader("tax_amount")), vchTaxAmt)

                        Dim voucherGstIndiaType As Integer = 0
                        ' The query's ifnull keeps this column and nature_of_transaction from
                        ' being NULL. A NULL passed to TryParse would otherwise fail in the String
                        ' conversion and throw.
                        Integer.TryParse((sqlReader("gstIndiaInvoice_type")), voucherGstIndiaType)
                        Dim nature_of_transaction As Integer = 0
                        Integer.TryParse((sqlReader("nature_of_transaction")), nature_of_transaction)
                        ' Set only in the integrated-tax branch. It decides whether the line is
                        ' also listed under supplies to unregistered persons.
                        Dim isRcmUnregister As Boolean = False

                        ' vchTaxableValue stays 0 unless a rate-based value is derived. It is the
                        ' value that later reaches row1_TaxableSum, the ctin entry and the
                        ' unregistered listing.
                        Dim vchTaxableValue As Decimal = 0 : Dim vchTaxableAmount As Decimal = 0 : Dim vchGstRate As Decimal = 0
                        ' While this is False, the taxable value is worked back from the tax and
                        ' the rate. When it is True, the derived amount is left as it was.
                        Dim isRateInclusiveOfTax As Boolean = False
                        vchTaxableAmount = 0
                        If vchTaxAmt < 0 Then vchTaxableAmount *= -1

                        ' Account names are matched with String.Contains, which is ordinal and
                        ' case-sensitive, on the "CGST@", "SGST@", "UTGST@" and "IGST@" markers.
                        ' Only cess is lower-cased first, so "Cess@" and "CESS@" both match but
                        ' "cgst@" does not.
                        If VchType_account.Contains("CGST@") Then
                            ' Without a rate no taxable value is derived, but the line's tax is
                            ' still added to the central-tax sum below.
                            If vchGstRate <> 0 Then
                                If isRateInclusiveOfTax = False Then
                                    ' Works the taxable value back from the tax: 100 × tax ÷ rate.
                                    ' For example, 90 of tax at rate 18 gives 500. When
                                    ' isRateInclusiveOfTax is True, the amount is left as it
                                    ' stands.
                                    vchTaxableAmount = (100 * vchTaxAmt) / vchGstRate
                                End If
                                ' Only inside the rate test does the derived amount become the
                                ' line's taxable value.
                                vchTaxableValue = vchTaxableAmount
                            End If
                            ' Central tax always counts in the 3.1(a) total. Only integrated tax
                            ' of natures 9 and 7 is moved to zero-rated.
                            row1_CgstSum += CDec(Format(vchTaxAmt, GlobalDefines.decimalFormat))
                        ElseIf VchType_account.Contains("SGST@") OrElse VchType_account.Contains("UTGST@") Then
                            ' State and UT tax share one column and one sum, and neither derives a
                            ' taxable value.
                            row1_SgstSum += CDec(Format(vchTaxAmt, GlobalDefines.decimalFormat))
                        ElseIf VchType_account.Contains("IGST@") Then
                            If vchGstRate <> 0 Then
                                If isRateInclusiveOfTax = False Then
                                    ' Same derivation as for central tax. A return line has
                                    ' negative tax, so its taxable value is negative too: -90 at
                                    ' rate 18 gives -500, which lowers every total it reaches.
                                    vchTaxableAmount = (100 * vchTaxAmt) / vchGstRate
                                End If
                                ' Natures 9 and 7 are reported as zero-rated: their integrated tax
                                ' goes to 3.1(b) and to its voucher table. Continue While keeps
                                ' them out of the 3.1(a) totals and out of the unregistered
                                ' listing.
                                If nature_of_transaction = 9 OrElse nature_of_transaction = 7 Then
                                    ' Each amount is formatted with GlobalDefines.decimalFormat
                                    ' and converted back before it is added. The sums therefore
                                    ' add the per-line values as that format renders them.
                                    row2_TaxableSum += CDec(Format(vchTaxableAmount, GlobalDefines.decimalFormat))
                                    row2_IgstSum += CDec(Format(vchTaxAmt, GlobalDefines.decimalFormat))

                                    ' The first line of a voucher creates its entry; later
                                    ' integrated-tax lines of the same voucher add to it.
                                    If zeroRated.Contains(vchId) Then
                                        ' The entry is read into a local, updated, and stored back
                                        ' under the same key, so the table holds the updated
                                        ' entry.
                                        Dim vchDetails As AppGSTPortal.StructITC = zeroRated(vchId)
                                        vchDetails.vchTaxableValue += CDec(Format(vchTaxableAmount, GlobalDefines.decimalFormat))
                                        vchDetails.vchIGST += CDec(Format(vchTaxAmt, GlobalDefines.decimalFormat))
                                        zeroRated(vchId) = vchDetails
                                    Else
                                        ' vchValue is set once, from the voucher amount of the
                                        ' first line seen. Later lines of the same voucher add
                                        ' only tax and taxable value.
                                        Dim vchDetails As New AppGSTPortal.StructITC
                                        vchDetails.vchNo = vchNo
                                        vchDetails.vchDate = VchDate
                                        vchDetails.vchValue = CDec(Format(vchAmount, GlobalDefines.decimalFormat))
                                        vchDetails.vchTaxableValue = CDec(Format(vchTaxableAmount, GlobalDefines.decimalFormat))
                                        vchDetails.vchIGST = CDec(Format(vchTaxAmt, GlobalDefines.decimalFormat))
                                        vchDetails.vchCGST = 0
                                        vchDetails.vchSGST = 0
                                        vchDetails.vchCESS = 0
                                        vchDetails.Particulars = sqlReader("particulars")
                                        vchDetails.vchId = vchId
                                        zeroRated.Add(vchId, vchDetails)
                                    End If
                                    Continue While
                                End If
                                vchTaxableValue = vchTaxableAmount
                            End If
                            ' Reached by integrated lines of every nature other than 9 and 7, with
                            ' or without a rate.
                            row1_IgstSum += CDec(Format(vchTaxAmt, GlobalDefines.decimalFormat))
                            ' Every integrated-tax line that is not zero-rated is also listed
                            ' further down under supplies to unregistered persons.
                            isRcmUnregister = True
                        ElseIf VchType_account.ToLower.Contains("cess@") Then
                            ' Cess lines count only in the 3.1(a) cess total. Continue While keeps
                            ' them out of the taxable value, the (a) voucher table and the
                            ' unregistered listing.
                            row1_CessSum += CDec(Format(vchTaxAmt, GlobalDefines.decimalFormat))
                            ' The zero-rated table keeps 0 in its cess column, because an existing
                            ' entry is stored back as it was.
                            If zeroRated.Contains(vchId) Then
                                Dim vchDetails As AppGSTPortal.StructITC = zeroRated(vchId)
                                zeroRated(vchId) = vchDetails
                            ElseIf nature_of_transaction = 9 OrElse nature_of_transaction = 7 Then
                                Dim vchDetails As New AppGSTPortal.StructITC
                                vchDetails.vchNo = vchNo
                                vchDetails.vchDate = VchDate
                                vchDetails.vchValue = CDec(Format(vchAmount, GlobalDefines.decimalFormat))
                                vchDetails.vchIGST = 0
                                vchDetails.vchCGST = 0
                                vchDetails.vchSGST = 0
                                vchDetails.vchCESS = 0
                                vchDetails.Particulars = sqlReader("particulars")
                                vchDetails.vchId = vchId
                                zeroRated.Add(vchId, vchDetails)
                            End If
                            Continue While
                        Else
                            ' Any other account line, such as a sales account let in by the nature
                            ' filter, is skipped.
                            Continue While
                        End If

                        ' A line without a rate has already added its tax to the sums above, but
                        ' it adds no taxable value and no voucher row.
                        If vchGstRate = 0 Then Continue While

                        ' The (a) voucher table leaves out natures 6, 7, 8 and 9. The 3.1(a) sums
                        ' above take every line except zero-rated integrated tax. So the 3.1(a)
                        ' summary row and the total of the (a) table can differ.
                        If (VchType_account.Contains("CGST@") OrElse VchType_account.Contains("SGST@") OrElse VchType_account.Contains("UTGST@") OrElse VchType_account.Contains("IGST@") OrElse VchType_account.ToLower.Contains("cess@")) AndAlso nature_of_transaction <> 9 AndAlso nature_of_transaction <> 7 AndAlso nature_of_transaction <> 8 AndAlso nature_of_transaction <> 6 Then
                            ' The first listed line of a voucher creates its ctin entry with every
                            ' amount at 0. The branch below then adds this line's own amount, so
                            ' the line is not lost.
                            If Not ctin.Contains(vchId) Then
                                Dim vchDetails As New AppGSTPortal.StructITC
                                vchDetails.vchNo = vchNo
                                vchDetails.vchDate = VchDate
                                vchDetails.vchValue = CDec(Format(vchAmount, GlobalDefines.decimalFormat))
                                vchDetails.vchTaxableValue = 0
                                vchDetails.vchIGST = 0
                                vchDetails.vchCGST = 0
                                vchDetails.vchSGST = 0
                                vchDetails.vchCESS = 0
                                vchDetails.Particulars = sqlReader("particulars")
                                vchDetails.vchId = vchId
                                ' Add cannot hit a duplicate key here, because Contains was
                                ' checked first.
                                ctin.Add(vchId, vchDetails)
                            End If
                            ' Taxable value is added from central and integrated lines only. A
                            ' state/UT line carries the same base as its central line, so adding
                            ' it as well would count the value twice.
                            If VchType_account.Contains("CGST@") Then
                                Dim vchDetails As AppGSTPortal.StructITC = ctin(vchId)
                                vchDetails.vchCGST += CDec(Format(vchTaxAmt, GlobalDefines.decimalFormat))
                                vchDetails.vchTaxableValue += CDec(Format(vchTaxableValue, GlobalDefines.decimalFormat))
                                ctin(vchId) = vchDetails
                            ElseIf VchType_account.Contains("SGST@") OrElse VchType_account.Contains("UTGST@") Then
                                Dim vchDetails As AppGSTPortal.StructITC = ctin(vchId)
                                vchDetails.vchSGST += CDec(Format(vchTaxAmt, GlobalDefines.decimalFormat))
                                ctin(vchId) = vchDetails
                            ElseIf VchType_account.Contains("IGST@") Then
                                Dim vchDetails As AppGSTPortal.StructITC = ctin(vchId)
                                vchDetails.vchIGST += CDec(Format(vchTaxAmt, GlobalDefines.decimalFormat))
                                vchDetails.vchTaxableValue += CDec(Format(vchTaxableValue, GlobalDefines.decimalFormat))
                                ctin(vchId) = vchDetails
                            ElseIf VchType_account.ToLower.Contains("cess@") Then
                                Dim vchDetails As AppGSTPortal.StructITC = ctin(vchId)
                                vchDetails.vchCESS += CDec(Format(vchTaxAmt, GlobalDefines.decimalFormat))
                                ctin(vchId) = vchDetails
                            End If
                        End If

                        ' State/UT lines leave vchTaxableValue at 0 and add nothing here. The
                        ' 3.1(a) taxable total therefore follows the central and integrated lines
                        ' only.
                        row1_TaxableSum += CDec(Format(vchTaxableValue, GlobalDefines.decimalFormat))

                        ' Only integrated lines that are not zero-rated and have a rate reach this
                        ' point with the flag set. Rateless lines have already moved on to the
                        ' next row.
                        If isRcmUnregister = True Then
                            Dim cmd_stateName As New SQLiteCommand
                            cmd_stateName.CommandText = "SELECT aname, tax_regn, address2 as address, a_type, ifnull(remarks,'Unknown') as remarks FROM account_detail WHERE aname=@aname;"
                            cmd_stateName.Parameters.AddWithValue("@aname", GlobalDefines.convertWritableString(vchAcc))
                            ' Lines are grouped by vchPos, which is also written to each line's
                            ' POS field. As assigned here it is "", so every listed line falls
                            ' into one group under the empty key.
                            Dim vchPos As String = ""
                            ' The first listed line of a place creates its group; later lines are
                            ' added to the existing group.
                            If unregDetailsAcrossPos.Contains(vchPos) Then
                                Dim vchDetailsAcrossChannels As Hashtable = unregDetailsAcrossPos(vchPos)
                                Dim vchDetails2 As AppGSTPortal.Struct32DetailSection
                                vchDetails2.vchNo = vchNo
                                vchDetails2.POS = vchPos
                                vchDetails2.vchDate = VchDate
                                vchDetails2.vchValue = CDec(Format(vchAmount, GlobalDefines.decimalFormat))
                                vchDetails2.vchTaxableValue = CDec(Format(vchTaxableValue, GlobalDefines.decimalFormat))
                                ' The rate is kept as text from Decimal.ToString and printed
                                ' unchanged in the TAX RATE column.
                                vchDetails2.taxRate = vchGstRate.ToString
                                vchDetails2.vchIGST = CDec(Format(vchTaxAmt, GlobalDefines.decimalFormat))
                                vchDetails2.Particulars = sqlReader("particulars")
                                vchDetails2.vchId = vchId
                                ' i is the key, so lines from the same voucher stay as separate
                                ' rows instead of replacing each other.
                                vchDetailsAcrossChannels.Add(i, vchDetails2)
                                unregDetailsAcrossPos(vchPos) = vchDetailsAcrossChannels
                            Else
                                ' A new group is an empty Hashtable keyed by the Integer counter
                                ' i.
                                Dim vchDetailsAcrossChannels As New Hashtable(New Dictionary(Of String, Hashtable))
                                Dim vchDetails2 As AppGSTPortal.Struct32DetailSection
                                vchDetails2.vchNo = vchNo
                                vchDetails2.POS = vchPos
                                vchDetails2.vchDate = VchDate
                                vchDetails2.vchValue = CDec(Format(vchAmount, GlobalDefines.decimalFormat))
                                vchDetails2.vchTaxableValue = CDec(Format(vchTaxableValue, GlobalDefines.decimalFormat))
                                vchDetails2.taxRate = vchGstRate.ToString
                                vchDetails2.vchIGST = CDec(Format(vchTaxAmt, GlobalDefines.decimalFormat))
                                vchDetails2.Particulars = sqlReader("particulars")
                                vchDetails2.vchId = vchId
                                vchDetailsAcrossChannels.Add(i, vchDetails2)
                                unregDetailsAcrossPos.Add(vchPos, vchDetailsAcrossChannels)
                            End If
                            ' i grows only when a line is listed, and one counter serves every
                            ' place-of-supply group, so keys never repeat across groups.
                            i += 1
                        End If
                    End While

                    ' The (a) table is built only after the loop, when every voucher's entry holds
                    ' all of its lines.
                    ctin_html = ""
                    ' The anchor name matches the href of the 3.1(a) summary row.
                    ctin_html += "<a name='OutwardTaxableSupplies_A'>"
                    ctin_html += "(a) Outward taxable supplies (other than zero rated, nil rated and exempted)<br>"
                    ctin_html += "<table id=itemTable width='100%' cellpadding=3 border=1>"
                    ctin_html += "<tr style='background:#e3edff; color:black;'>"
                    ctin_html += "<th>PARTICULARS"
                    ctin_html += "<th>INVOICE NUMBER"
                    ctin_html += "<th>INVOICE DATE"
                    ctin_html += "<th>INVOICE VALUE"
                    ctin_html += "<th>TAXABLE VALUE"
                    ctin_html += "<th>INTEGRATED TAX"
                    ctin_html += "<th>CENTRAL TAX"
                    ctin_html += "<th>STATE/UT TAX"
                    ctin_html += "<th>CESS TAX"
                    ' Each of these detail tables has nine columns: particulars, linked voucher
                    ' number, date, invoice value, taxable value and the four tax amounts.
                    ctin_html += "</tr>"

                    Dim ctinSum_taxableValue As Decimal = 0
                    Dim ctinSum_IGST As Decimal = 0
                    Dim ctinSum_CGST As Decimal = 0
                    Dim ctinSum_SGST As Decimal = 0
                    Dim ctinSum_CESS As Decimal = 0

                    ' Hashtable enumeration follows hash order, not the order rows were read. Rows
                    ' in every detail table therefore need not appear in voucher or date order.
                    For Each vchId As Object In ctin.Keys
                        Dim vchDetails As AppGSTPortal.StructITC = ctin(vchId)
                        ctin_html += "<tr>"
                        ctin_html += "<td>" & vchDetails.Particulars
                        ctin_html += "<td><a href='bk://v_id?" & vchDetails.vchId & "'>" & vchDetails.vchNo
                        ctin_html += "<td>" & vchDetails.vchDate
                        ' Amounts are joined with &, so they print with the current culture's
                        ' number settings.
                        ctin_html += "<td align=right>" & vchDetails.vchValue
                        ctin_html += "<td align=right>" & vchDetails.vchTaxableValue
                        ctin_html += "<td align=right>" & vchDetails.vchIGST
                        ctin_html += "<td align=right>" & vchDetails.vchCGST
                        ctin_html += "<td align=right>" & vchDetails.vchSGST
                        ctin_html += "<td align=right>" & vchDetails.vchCESS
                        ctin_html += "</tr>"

                        ' The footer totals add the per-voucher figures already shown, so each
                        ' total equals the sum of its column in the table.
                        ctinSum_taxableValue += vchDetails.vchTaxableValue
                        ctinSum_IGST += vchDetails.vchIGST
                        ctinSum_CGST += vchDetails.vchCGST
                        ctinSum_SGST += vchDetails.vchSGST
                        ctinSum_CESS += vchDetails.vchCESS
                    Next
                    ctin_html += "<tr>"
                    ' Four spanned cells plus five totals line up with the nine header columns.
                    ctin_html += "<th colspan='4' style='text-align:left'>Total"
                    ' The totals are Decimal and are joined with &, so they too follow the current
                    ' culture and not decimalFormat.
                    ctin_html += "<th style='text-align:right'>" & ctinSum_taxableValue
                    ctin_html += "<th style='text-align:right'>" & ctinSum_IGST
                    ctin_html += "<th style='text-align:right'>" & ctinSum_CGST
                    ctin_html += "<th style='text-align:right'>" & ctinSum_SGST
                    ctin_html += "<th style='text-align:right'>" & ctinSum_CESS
                    ctin_html += "</tr>"
                    ctin_html += "</table>"

                    zeroSupply_html = ""
                    ' The anchor name matches the href of the 3.1(b) summary row.
                    zeroSupply_html += "<a name='OutwardTaxableSupplies_B'>"
                    zeroSupply_html += "(b) Outward taxable supplies (zero rated)<br>"
                    zeroSupply_html += "<table id=itemTable width='100%' cellpadding=3 border=1>"
                    zeroSupply_html += "<tr style='background:#e3edff; color:black;'>"
                    zeroSupply_html += "<th>PARTICULARS"
                    zeroSupply_html += "<th>INVOICE NUMBER"
                    zeroSupply_html += "<th>INVOICE DATE"
                    zeroSupply_html += "<th>INVOICE VALUE"
                    zeroSupply_html += "<th>TAXABLE VALUE"
                    zeroSupply_html += "<th>INTEGRATED TAX"
                    zeroSupply_html += "<th>CENTRAL TAX"
                    zeroSupply_html += "<th>STATE/UT TAX"
                    zeroSupply_html += "<th>CESS TAX"
                    importGoods_html += "</tr>"

                    ' The same five accumulators serve every detail table, so they are reset
                    ' before each one.
                    ctinSum_taxableValue = 0
                    ctinSum_IGST = 0
                    ctinSum_CGST = 0
                    ctinSum_SGST = 0
                    ctinSum_CESS = 0

                    ' Every zero-rated entry shows 0 in its central, state/UT and cess cells. Both
                    ' paths that create an entry set them to 0, and later lines add only
                    ' integrated tax and taxable value.
                    For Each vchId As Object In zeroRated.Keys
                        Dim vchDetails As AppGSTPortal.StructITC = zeroRated(vchId)
                        zeroSupply_html += "<tr>"
                        zeroSupply_html += "<td>" & vchDetails.Particulars
                        zeroSupply_html += "<td><a href='bk://v_id?" & vchDetails.vchId & "'>" & vchDetails.vchNo
                        zeroSupply_html += "<td>" & vchDetails.vchDate
                        zeroSupply_html += "<td align=right>" & vchDetails.vchValue
                        zeroSupply_html += "<td align=right>" & vchDetails.vchTaxableValue
                        zeroSupply_html += "<td align=right>" & vchDetails.vchIGST
                        zeroSupply_html += "<td align=right>" & vchDetails.vchCGST
                        zeroSupply_html += "<td align=right>" & vchDetails.vchSGST
                        zeroSupply_html += "<td align=right>" & vchDetails.vchCESS
                        zeroSupply_html += "</tr>"

                        ctinSum_taxableValue += vchDetails.vchTaxableValue
                        ctinSum_IGST += vchDetails.vchIGST
                        ctinSum_CGST += vchDetails.vchCGST
                        ctinSum_SGST += vchDetails.vchSGST
                        ctinSum_CESS += vchDetails.vchCESS
                    Next
                    zeroSupply_html += "<tr>"
                    ' Same footer layout as the (a) table, using totals that were reset just
                    ' before this loop.
                    zeroSupply_html += "<th colspan='4' style='text-align:left'>Total"
                    zeroSupply_html += "<th style='text-align:right'>" & ctinSum_taxableValue
                    zeroSupply_html += "<th style='text-align:right'>" & ctinSum_IGST
                    zeroSupply_html += "<th style='text-align:right'>" & ctinSum_CGST
                    zeroSupply_html += "<th style='text-align:right'>" & ctinSum_SGST
                    zeroSupply_html += "<th style='text-align:right'>" & ctinSum_CESS
                    zeroSupply_html += "</tr>"
                    zeroSupply_html += "</table>"

                    rcmInward_html += "(d) Inward supplies (liable to reverse charge)"
                    rcmInward_html += "<table id=itemTable width='100%' cellpadding=3 border=1>"
                    rcmInward_html += "<tr style='background:#e3edff; color:black;'>"
                    rcmInward_html += "<th>Particulars"
                    rcmInward_html += "<th>Invoice Number"
                    rcmInward_html += "<th>Invoice Date"
                    rcmInward_html += "<th>Place Of Supply"
                    rcmInward_html += "<th>Taxable Value"
                    rcmInward_html += "<th>IGST Amount"
                    rcmInward_html += "<th>CGST Amount"
                    rcmInward_html += "<th>SGST Amount"
                    rcmInward_html += "<th>Cess Amount"

                    unregisterSupplies_html = ""
                    ' The anchor name matches the href on the unregistered-persons heading in
                    ' section 3.2.
                    unregisterSupplies_html += "<a name='Supplies2Unregister'>"
                    unregisterSupplies_html += "Supplies made to Unregistered Persons<br>"
                    unregisterSupplies_html += "<table id=itemTable width='100%' cellpadding=3 border=1>"
                    unregisterSupplies_html += "<tr style='background:#e3edff; color:black;'>"
                    unregisterSupplies_html += "<th>PLACE OF SUPPLY"
                    unregisterSupplies_html += "<th>PARTICULARS"
                    unregisterSupplies_html += "<th>INVOICE NUMBER"
                    unregisterSupplies_html += "<th>INVOICE DATE"
                    unregisterSupplies_html += "<th>INVOICE VALUE"
                    unregisterSupplies_html += "<th>TAX RATE"
                    unregisterSupplies_html += "<th>TAXABLE VALUE"
                    unregisterSupplies_html += "<th>INTEGRATED TAX"
                    unregisterSupplies_html += "</tr>"

                    ' Each place of supply gets one shaded heading row, then its lines and a
                    ' subtotal. No grand total across places is built.
                    For Each pos As Object In unregDetailsAcrossPos.Keys
                        ' Values come back as Object and are cast to Hashtable to reach the lines
                        ' of that place.
                        Dim posDetails As Hashtable = CType(unregDetailsAcrossPos(pos), Hashtable)
                        unregisterSupplies_html += "<tr style='background:#DDD9c4; color:black;'>"
                        unregisterSupplies_html += "<th colspan=8><a name =#'U" & pos.ToString & "'>" & pos.ToString & "</a></tr>"
                        Dim posTaxableSum As Decimal = 0
                        Dim posIgstSum As Decimal = 0
                        ' Lines within a place come out in the group's hash order, not in the
                        ' order they were read.
                        For Each detailKey As Object In posDetails.Keys
                            Dim posDetail As AppGSTPortal.Struct32DetailSection = posDetails(detailKey)
                            unregisterSupplies_html += "<tr>"
                            unregisterSupplies_html += "<td>" & posDetail.POS
                            unregisterSupplies_html += "<td>" & posDetail.Particulars
                            unregisterSupplies_html += "<td><a href='bk://v_id?" & posDetail.vchId & "'>" & posDetail.vchNo
                            unregisterSupplies_html += "<td>" & posDetail.vchDate
                            unregisterSupplies_html += "<td align=right>" & posDetail.vchValue
                            unregisterSupplies_html += "<td align=right>" & posDetail.taxRate
                            unregisterSupplies_html += "<td align=right>" & posDetail.vchTaxableValue
                            unregisterSupplies_html += "<td align=right>" & posDetail.vchIGST
                            unregisterSupplies_html += "</tr>"
                            ' Only taxable value and integrated tax are subtotalled; invoice
                            ' values are not.
                            posTaxableSum += posDetail.vchTaxableValue
                            posIgstSum += posDetail.vchIGST
                        Next
                        unregisterSupplies_html += "<tr>"
                        ' Six spanned cells plus the two totals line up with the eight header
                        ' columns.
                        unregisterSupplies_html += "<th colspan='6' style='text-align:left'>Total"
                        ' The subtotals are Decimal and are converted with ToString, so they
                        ' follow the current culture and not decimalFormat.
                        unregisterSupplies_html += "<th style='text-align:right'>" & posTaxableSum.ToString
                        unregisterSupplies_html += "<th style='text-align:right'>" & posIgstSum.ToString
                        unregisterSupplies_html += "</tr>"
                    Next
                    unregisterSupplies_html += "</table>"

                    ' Same eight-column layout and per-place subtotals as the unregistered table,
                    ' drawn from vchDetailsAcrossPos instead.
                    compositionSupplies_html = ""
                    compositionSupplies_html += "<a name='Supplies2Composition'>"
                    compositionSupplies_html += "Supplies made to Composition Taxable Persons<br>"
                    compositionSupplies_html += "<table id=itemTable width='100%' cellpadding=3 border=1>"
                    compositionSupplies_html += "<tr style='background:#e3edff; color:black;'>"
                    compositionSupplies_html += "<th>PLACE OF SUPPLY"
                    compositionSupplies_html += "<th>PARTICULARS"
                    compositionSupplies_html += "<th>INVOICE NUMBER"
                    compositionSupplies_html += "<th>INVOICE DATE"
                    compositionSupplies_html += "<th>INVOICE VALUE"
                    compositionSupplies_html += "<th>TAX RATE"
                    compositionSupplies_html += "<th>TAXABLE VALUE"
                    compositionSupplies_html += "<th>INTEGRATED TAX"
                    compositionSupplies_html += "</tr>"

                    For Each pos As Object In vchDetailsAcrossPos.Keys
                        Dim posDetails As Hashtable = CType(vchDetailsAcrossPos(pos), Hashtable)
                        compositionSupplies_html += "<tr style='background:#DDD9c4; color:black;'>"
                        compositionSupplies_html += "<th colspan=8><a name =#'C" & pos.ToString & "'>" & pos.ToString & "</a></tr>"
                        Dim posTaxableSum As Decimal = 0
                        Dim posIgstSum As Decimal = 0
                        For Each detailKey As Object In posDetails.Keys
                            Dim posDetail As AppGSTPortal.Struct32DetailSection = posDetails(detailKey)
                            compositionSupplies_html += "<tr>"
                            compositionSupplies_html += "<td>" & posDetail.POS
                            compositionSupplies_html += "<td>" & posDetail.Particulars
                            compositionSupplies_html += "<td><a href='bk://v_id?" & posDetail.vchId & "'>" & posDetail.vchNo
                            compositionSupplies_html += "<td>" & posDetail.vchDate
                            compositionSupplies_html += "<td align=right>" & posDetail.vchValue
                            compositionSupplies_html += "<td align=right>" & posDetail.taxRate
                            compositionSupplies_html += "<td align=right>" & posDetail.vchTaxableValue
                            compositionSupplies_html += "<td align=right>" & posDetail.vchIGST
                            compositionSupplies_html += "</tr>"
                            posTaxableSum += posDetail.vchTaxableValue
                            posIgstSum += posDetail.vchIGST
                        Next
                        compositionSupplies_html += "<tr>"
                        compositionSupplies_html += "<th colspan='6' style='text-align:left'>Total"
                        compositionSupplies_html += "<th style='text-align:right'>" & posTaxableSum.ToString
                        compositionSupplies_html += "<th style='text-align:right'>" & posIgstSum.ToString
                        compositionSupplies_html += "</tr>"
                    Next
                    compositionSupplies_html += "</table>"

                    ' outwardRows_html is appended as it stands, ahead of the (a) row.
                    reportHtml += outwardRows_html
                    reportHtml += "<tr>"
                    reportHtml += "<td><a href =#OutwardTaxableSupplies_A>(a) Outward taxable supplies (other than zero rated, nil rated and exempted)</a>"
                    ' Summary cells go through GlobalDefines.decimalFormat, while the detail
                    ' tables print the Decimal as it stands. The same amount can therefore show
                    ' different digits in the two places.
                    reportHtml += "<td align=right>" & Format(row1_TaxableSum, GlobalDefines.decimalFormat)
                    reportHtml += "<td align=right>" & Format(row1_IgstSum, GlobalDefines.decimalFormat)
                    reportHtml += "<td align=right>" & Format(row1_CgstSum, GlobalDefines.decimalFormat)
                    reportHtml += "<td align=right>" & Format(row1_SgstSum, GlobalDefines.decimalFormat)
                    reportHtml += "<td align=right>" & Format(row1_CessSum, GlobalDefines.decimalFormat)
                    reportHtml += "<tr>"
                    reportHtml += "<td><a href =#OutwardTaxableSupplies_B>(b) Outward taxable supplies (zero rated)</a>"
                    reportHtml += "<td align=right>" & Format(row2_TaxableSum, GlobalDefines.decimalFormat)
                    reportHtml += "<td align=right>" & Format(row2_IgstSum, GlobalDefines.decimalFormat)
                    ' The (b) row shows 0 for central, state/UT and cess, as the osup_zero block
                    ' does.
                    reportHtml += "<td align=right>" & Format(0, GlobalDefines.decimalFormat)
                    reportHtml += "<td align=right>" & Format(0, GlobalDefines.decimalFormat)
                    reportHtml += "<td align=right>" & Format(0, GlobalDefines.decimalFormat)

                    ' Each 3.1(c) figure is a sum of four parts: b2b, b2c, sez and export. For
                    ' example, nil-rated b2b of 100 and exempt b2c of 50 would give 150 in 3.1(c),
                    ' Nilrated_TaxableValue 100 and Exempted_TaxableValue 50.
                    Dim totalNilRated As Decimal = 0
                    Dim nilRated_b2b As Decimal = 0 : Dim nilRated_b2c As Decimal = 0 : Dim nilRated_sez As Decimal = 0 : Dim nilRated_export As Decimal = 0
                    Dim exempted_b2b As Decimal = 0 : Dim exempted_b2c As Decimal = 0 : Dim exempted_sez As Decimal = 0 : Dim exempted_export As Decimal = 0

                    ' Nil-rated and exempt values share the single 3.1(c) figure; gstr9_struc
                    ' keeps them apart.
                    totalNilRated = nilRated_b2b + nilRated_b2c + nilRated_sez + nilRated_export + exempted_b2b + exempted_b2c + exempted_sez + exempted_export
                    gstr9_struc.Nilrated_TaxableValue = nilRated_b2b + nilRated_b2c + nilRated_sez + nilRated_export
                    gstr9_struc.Exempted_TaxableValue = exempted_b2b + exempted_b2c + exempted_sez + exempted_export
                    ' NilExempted_Html receives nilExempt_html, which this branch declared as ""
                    ' and has not changed before this point.
                    gstr9_struc.NilExempted_Html = nilExempt_html

                    reportHtml += "<tr>"
                    ' The href names OutwardSuppliesNilRated, and the 3.1(c) figure includes both
                    ' the nil-rated and the exempt parts.
                    reportHtml += "<td><a href=#OutwardSuppliesNilRated>(c) Other outward supplies, (Nil rated, exempted)</a>"
                    reportHtml += "<td align=right>" & Format(totalNilRated, GlobalDefines.decimalFormat)
                    reportHtml += "<td align=right>" & Format(0, GlobalDefines.decimalFormat)
                    reportHtml += "<td align=right>" & Format(0, GlobalDefines.decimalFormat)
                    reportHtml += "<td align=right>" & Format(0, GlobalDefines.decimalFormat)
                    reportHtml += "<td align=right>" & Format(0, GlobalDefines.decimalFormat)

                    ' The sales rows are finished, and the same variable is reused for the
                    ' reverse-charge rows read next.
                    sqlReader = Nothing

                    ' soi_itc_* feed row 3.1(d), row 4(A)(3), the isup_rev block and the ISRC
                    ' entry, so all four carry the same amounts. They are also added into the net
                    ' row (C) and itc_net.
                    Dim soi_itc_cgst As Decimal = 0
                    Dim soi_itc_sgst As Decimal = 0
                    Dim soi_itc_igst As Decimal = 0
                    Dim soi_itc_cess As Decimal = 0
                    Dim soi_itc_value As Decimal = 0

                    ' The outer loop runs over reverse-charge vouchers; the inner loop reads each
                    ' voucher's service lines through serviceReader.
                    While sqlReader.Read
                        Dim vchId As Integer = sqlReader("v_id")
                        Dim voucherGstIndiaType As Integer = 0
                        Integer.TryParse((sqlReader("gstIndiaInvoice_type")), voucherGstIndiaType)
                        ' serviceReader is declared afresh for each voucher, so every voucher
                        ' reads its own service lines.
                        Dim serviceReader As SQLiteDataReader = Nothing

                        While serviceReader.Read
                            Dim itemName As String = serviceReader("service")
                            Dim taxAmount As Decimal = 0
                            ' taxAmount holds the service line's taxableValue, not a tax. It feeds
                            ' the taxable column and the voucher's taxable value.
                            Decimal.TryParse(serviceReader("taxableValue"), taxAmount)
                            ' The three tax amounts start at 0 for every service line. They are
                            ' the only way the tax sums and the voucher's tax columns change.
                            Dim igstAmount As Decimal = 0
                            Dim cgstAmount As Decimal = 0
                            Dim sgstAmount As Decimal = 0

                            ' The taxableValue of every service line is added, whatever the
                            ' invoice type.
                            soi_itc_value += taxAmount

                            ' Invoice type 1 counts as integrated tax. Type 0 is split into
                            ' central and state tax, with the state share set equal to the central
                            ' one. Any other type adds to the taxable total only.
                            If voucherGstIndiaType = 1 Then
                                soi_itc_igst += igstAmount
                            ElseIf voucherGstIndiaType = 0 Then
                                sgstAmount = cgstAmount
                                soi_itc_cgst += cgstAmount
                                soi_itc_sgst += sgstAmount
                            End If

                            Dim rcmVoucherDate As String = ""
                            ' The date comes from the outer voucher row, so every service line of
                            ' a voucher carries the same date.
                            rcmVoucherDate = sqlReader("vch_Date")

                            ' The service lines of one voucher merge into a single entry keyed by
                            ' v_id, which adds taxable value and tax with each line.
                            If rcmInward.Contains(vchId) Then
                                Dim vchDetails As AppGSTPortal.StructITC = rcmInward(vchId)
                                vchDetails.vchTaxableValue += CDec(Format(taxAmount, GlobalDefines.decimalFormat))
                                vchDetails.vchIGST += CDec(Format(igstAmount, GlobalDefines.decimalFormat))
                                vchDetails.vchCGST += CDec(Format(cgstAmount, GlobalDefines.decimalFormat))
                                vchDetails.vchSGST += CDec(Format(sgstAmount, GlobalDefines.decimalFormat))
                                rcmInward(vchId) = vchDetails
                            Else
                                ' The first service line creates the entry, so its amounts start
                                ' from this line's values rather than from 0.
                                Dim vchDetails2 As AppGSTPortal.StructITC
                                vchDetails2.vchNo = sqlReader("vch_no")
                                vchDetails2.vchDate = rcmVoucherDate
                                ' The invoice value comes from the outer row's vchAmt and is set
                                ' only when the voucher's first line creates the entry.
                                vchDetails2.vchValue = CDec(Format(sqlReader("vchAmt"), GlobalDefines.decimalFormat))
                                vchDetails2.vchTaxableValue = CDec(Format(taxAmount, GlobalDefines.decimalFormat))
                                vchDetails2.vchIGST = CDec(Format(igstAmount, GlobalDefines.decimalFormat))
                                ' Particulars is the voucher's credited account.
                                vchDetails2.Particulars = sqlReader("credit")
                                vchDetails2.vchId = vchId
                                vchDetails2.vchCGST = CDec(Format(cgstAmount, GlobalDefines.decimalFormat))
                                vchDetails2.vchSGST = CDec(Format(sgstAmount, GlobalDefines.decimalFormat))
                                vchDetails2.vchCESS = 0
                                ' Assignment through the indexer adds the key or replaces it, so
                                ' unlike Add it cannot throw on a repeated v_id.
                                rcmInward(vchId) = vchDetails2
                            End If
                        End While
                    End While
                        ' Rows (d) and (e) are the last rows of the 3.1 table opened before the
                        ' sales loop.
                        reportHtml += "<tr>"
                        reportHtml += "<td><a href =#ItcReverceCharge>(d) Inward supplies (liable to reverse charge)</a>"
                        reportHtml += "<td align=right>" & Format(soi_itc_value, GlobalDefines.decimalFormat)
                        reportHtml += "<td align=right>" & Format(soi_itc_igst, GlobalDefines.decimalFormat)
                        reportHtml += "<td align=right>" & Format(soi_itc_cgst, GlobalDefines.decimalFormat)
                        reportHtml += "<td align=right>" & Format(soi_itc_sgst, GlobalDefines.decimalFormat)
                        reportHtml += "<td align=right>" & Format(soi_itc_cess, GlobalDefines.decimalFormat)
                        ' Row (e) is fixed at 0 in every column, as is the osup_nongst JSON block.
                        reportHtml += "<tr>"
                        reportHtml += "<td>(e) Non GST outward supplies"
                        reportHtml += "<td align=right>" & Format(0, GlobalDefines.decimalFormat)
                        reportHtml += "<td align=right>" & Format(0, GlobalDefines.decimalFormat)
                        reportHtml += "<td align=right>" & Format(0, GlobalDefines.decimalFormat)
                        reportHtml += "<td align=right>" & Format(0, GlobalDefines.decimalFormat)
                        reportHtml += "<td align=right>" & Format(0, GlobalDefines.decimalFormat)

                        ' Every JSON block uses the same five keys, in the order of the report
                        ' columns: taxable value, then integrated, central, state/UT and cess
                        ' amounts.
                        Dim osup_det As New Hashtable
                        ' Each value is rounded through decimalFormat and converted back to
                        ' Decimal before it is stored, so the JSON carries the rounded figure.
                        osup_det.Add("txval", CDec(Format(row1_TaxableSum, GlobalDefines.decimalFormat)))
                        osup_det.Add("iamt", CDec(Format(row1_IgstSum, GlobalDefines.decimalFormat)))
                        osup_det.Add("camt", CDec(Format(row1_CgstSum, GlobalDefines.decimalFormat)))
                        osup_det.Add("samt", CDec(Format(row1_SgstSum, GlobalDefines.decimalFormat)))
                        osup_det.Add("csamt", CDec(Format(row1_CessSum, GlobalDefines.decimalFormat)))

                        ' Central, state and cess are written as 0 because only integrated tax is
                        ' collected for zero-rated supplies. The two sums are already built from
                        ' per-line formatted values.
                        Dim osup_zero As New Hashtable
                        osup_zero.Add("txval", row2_TaxableSum)
                        osup_zero.Add("iamt", row2_IgstSum)
                        osup_zero.Add("camt", 0)
                        osup_zero.Add("samt", 0)
                        osup_zero.Add("csamt", 0)

                        ' sup_details gathers the five 3.1 blocks (osup_det, osup_zero,
                        ' osup_nil_exmp, isup_rev and osup_nongst), matching rows (a) to (e).
                        Dim sup_details As New Hashtable
                        sup_details.Add("osup_det", osup_det)
                        sup_details.Add("osup_zero", osup_zero)

                        ' The 3.1(c) block carries only the taxable value; its four tax amounts
                        ' are 0, like the report row.
                        Dim osup_nil_exmp As New Hashtable
                        osup_nil_exmp.Add("txval", CDec(Format(totalNilRated, GlobalDefines.decimalFormat)))
                        osup_nil_exmp.Add("iamt", 0)
                        osup_nil_exmp.Add("camt", 0)
                        osup_nil_exmp.Add("samt", 0)
                        osup_nil_exmp.Add("csamt", 0)
                        sup_details.Add("osup_nil_exmp", osup_nil_exmp)

                        ' Reuses the reverse-charge sums from 3.1(d), so this block and row
                        ' 4(A)(3) carry the same amounts.
                        Dim isup_rev As New Hashtable
                        isup_rev.Add("txval", CDec(Format(soi_itc_value, GlobalDefines.decimalFormat)))
                        isup_rev.Add("iamt", CDec(Format(soi_itc_igst, GlobalDefines.decimalFormat)))
                        isup_rev.Add("camt", CDec(Format(soi_itc_cgst, GlobalDefines.decimalFormat)))
                        isup_rev.Add("samt", CDec(Format(soi_itc_sgst, GlobalDefines.decimalFormat)))
                        isup_rev.Add("csamt", CDec(Format(soi_itc_cess, GlobalDefines.decimalFormat)))
                        sup_details.Add("isup_rev", isup_rev)

                        Dim osup_nongst As New Hashtable
                        osup_nongst.Add("txval", 0)
                        osup_nongst.Add("iamt", 0)
                        osup_nongst.Add("camt", 0)
                        osup_nongst.Add("samt", 0)
                        osup_nongst.Add("csamt", 0)
                        sup_details.Add("osup_nongst", osup_nongst)

                        gstr3b_json.Add("sup_details", sup_details)

                        ' Closes the 3.1 table; the red note that follows sits outside it.
                        reportHtml += "</table>"
                        ' Printed on every report in red below the table, whatever the nil-rated
                        ' total is.
                        reportHtml += "<font color=red size=2>Note: If you are getting values in Nil Rated/Exempted and you don't sell exempted items, please set Default Tax Account for all items in Left Side Menu > Inventory > Inventory Item</font>"

                        reportHtml += "<br><br>"
                        reportHtml += "3.2 Of the supplies shown in 3.1 (a) above, details of inter-State supplies made to unregistered persons, composition taxable persons and UIN holders<br>"
                        reportHtml += "<table id=itemTable width='100%' cellpadding=3 border=1>"
                        reportHtml += "<tr style='background:#e3edff; color:black;'>"
                        ' The first header cell is empty and 250 pixels wide. The category
                        ' headings below span all four columns.
                        reportHtml += "<th style='width:250px'>"
                        reportHtml += "<th>Place of Supply (State/UT)"
                        reportHtml += "<th>Total Taxable Value"
                        reportHtml += "<th>Amount of Integrated Tax"
                        reportHtml += "<tr style='background:#DDD9c4; color:black;'>"
                        reportHtml += "<th>1"
                        reportHtml += "<th>2"
                        reportHtml += "<th>3"
                        reportHtml += "<th>4"
                        reportHtml += "<tr>"
                        ' Each category heading spans the four columns and is followed by that
                        ' category's row HTML as it stands.
                        reportHtml += "<th colspan=4 style='text-align:left'><a href =#Supplies2Unregister>Supplies made to Unregistered Persons</a>"
                        reportHtml += unregisterRows_html
                        reportHtml += "<tr>"
                        reportHtml += "<th colspan=4 style='text-align:left'><a href =#Supplies2Composition>Supplies made to Composition Taxable Persons</a>"
                        reportHtml += compositionRows_html
                        reportHtml += "<tr>"
                        ' The UIN holders heading is written with no rows after it.
                        reportHtml += "<th colspan=4 style='text-align:left'>Supplies made to UIN Holders"
                        reportHtml += "</table>"
                        reportHtml += "<br><br>"
                        ' Section 4 has five columns: details, then integrated, central, state/UT
                        ' and cess. Unlike 3.1, it has no taxable value column.
                        reportHtml += "4. Eligible ITC<br>"
                        reportHtml += "<table id=itemTable width='100%' cellpadding=3 border=1>"
                        reportHtml += "<tr style='background:#e3edff; color:black;'>"
                        reportHtml += "<th>Details"
                        reportHtml += "<th>Integrated Tax"
                        reportHtml += "<th>Central Tax"
                        reportHtml += "<th>State/ UT Tax"
                        reportHtml += "<th>Cess"
                        reportHtml += "<tr style='background:#DDD9c4; color:black;'>"
                        reportHtml += "<th>1"
                        reportHtml += "<th>2"
                        reportHtml += "<th>3"
                        reportHtml += "<th>4"
                        reportHtml += "<th>5"
                        reportHtml += "<tr>"
                        ' Each lettered group, (A), (B) and (D), is a heading row spanning all
                        ' five columns, followed by its numbered rows.
                        reportHtml += "<th colspan=5 style='text-align:left'>(A) ITC Available (whether in full or part)"
                        ' The reverse-charge rows are finished, and the variable is reused for the
                        ' import rows.
                        sqlReader = Nothing

                        Dim itc_import_taxable As Decimal = 0
                        Dim itc_import_igst As Decimal = 0

                        ' Rows are matched to import of goods only by their account names. The
                        ' voucher type only decides which side holds the party.
                        While sqlReader.Read
                            Dim vchId As Integer = sqlReader("v_id")
                            Dim vchType As String = sqlReader("v_type")
                            Dim vchAcc As String = ""
                            Dim VchType_account As String = ""

                            ' Purchase vouchers credit the party and debit the tax account; the
                            ' other voucher types read here have the sides reversed.
                            If vchType = "Purchase" Then
                                vchAcc = sqlReader("credit").ToString
                                VchType_account = sqlReader("debit").ToString
                            Else
                                vchAcc = sqlReader("debit").ToString
                                VchType_account = sqlReader("credit").ToString
                            End If

                            Dim vchTaxAmt As Decimal = 0
                            Decimal.TryParse((sqlReader("tax_amount")), vchTaxAmt)

                            Dim isRateInclusiveOfTax As Boolean = False
                            Dim vchTaxableAmount As Decimal = 0
                            If vchTaxAmt < 0 Then vchTaxableAmount *= -1
                            Dim vchGstRate As Decimal = 0

                            ' Only integrated-tax lines count as import of goods; every other line
                            ' is skipped.
                            If VchType_account.Contains("IGST@") Then
                                ' Integrated tax is added to the import sum whether or not a rate
                                ' is known, and without rounding. It is rounded only when printed.
                                itc_import_igst += vchTaxAmt
                                If vchGstRate <> 0 Then
                                    If isRateInclusiveOfTax = False Then
                                        vchTaxableAmount = (100 * vchTaxAmt) / vchGstRate
                                    End If
                                    itc_import_taxable += vchTaxableAmount
                                End If

                                Dim rcmVoucherDate As String = ""
                                ' The voucher date is read for every integrated line but used only
                                ' when the voucher's first line creates its entry.
                                rcmVoucherDate = sqlReader("vch_Date")

                                ' There is one entry per voucher; later integrated lines add
                                ' taxable value and tax to it.
                                If importGoods.Contains(vchId) Then
                                    Dim vchDetails As AppGSTPortal.StructITC = importGoods(vchId)
                                    vchDetails.vchTaxableValue += CDec(Format(vchTaxableAmount, GlobalDefines.decimalFormat))
                                    vchDetails.vchIGST += CDec(Format(vchTaxAmt, GlobalDefines.decimalFormat))
                                    importGoods(vchId) = vchDetails
                                Else
                                    Dim vchDetails2 As AppGSTPortal.StructITC
                                    vchDetails2.vchNo = sqlReader("vch_no")
                                    vchDetails2.vchDate = rcmVoucherDate
                                    vchDetails2.vchValue = CDec(Format(sqlReader("vchAmt"), GlobalDefines.decimalFormat))
                                    vchDetails2.vchTaxableValue = CDec(Format(vchTaxableAmount, GlobalDefines.decimalFormat))
                                    vchDetails2.vchIGST = CDec(Format(vchTaxAmt, GlobalDefines.decimalFormat))
                                    ' Particulars is the party side chosen by voucher type above.
                                    vchDetails2.Particulars = vchAcc
                                    vchDetails2.vchId = vchId
                                    vchDetails2.vchCGST = 0
                                    vchDetails2.vchSGST = 0
                                    vchDetails2.vchCESS = 0
                                    importGoods(vchId) = vchDetails2
                                End If
                            Else
                                Continue While
                            End If
                        End While

                        ' Built after the loop so every voucher's entry is complete. The anchor
                        ' matches the href of row 4(A)(1).
                        importGoods_html = ""
                        importGoods_html += "<a name='ItcImportGoods'>"
                        importGoods_html += "(1) Import of goods<br>"
                        importGoods_html += "<table id=itemTable width='100%' cellpadding=3 border=1>"
                        importGoods_html += "<tr style='background:#e3edff; color:black;'>"
                        importGoods_html += "<th>PARTICULARS"
                        importGoods_html += "<th>INVOICE NUMBER"
                        importGoods_html += "<th>INVOICE DATE"
                        importGoods_html += "<th>INVOICE VALUE"
                        importGoods_html += "<th>TAXABLE VALUE"
                        importGoods_html += "<th>INTEGRATED TAX"
                        importGoods_html += "<th>CENTRAL TAX"
                        importGoods_html += "<th>STATE/UT TAX"
                        importGoods_html += "<th>CESS TAX"
                        importGoods_html += "</tr>"

                        ctinSum_taxableValue = 0
                        ctinSum_IGST = 0
                        ctinSum_CGST = 0
                        ctinSum_SGST = 0
                        ctinSum_CESS = 0

                        ' Same nine-column rows and footer as the (a) table, with the totals reset
                        ' just before.
                        For Each itemKey As Object In importGoods.Keys
                            Dim vchDetails As AppGSTPortal.StructITC = importGoods(itemKey)
                            importGoods_html += "<tr>"
                            importGoods_html += "<td>" & vchDetails.Particulars
                            importGoods_html += "<td><a href='bk://v_id?" & vchDetails.vchId & "'>" & vchDetails.vchNo
                            importGoods_html += "<td>" & vchDetails.vchDate
                            importGoods_html += "<td align=right>" & vchDetails.vchValue
                            importGoods_html += "<td align=right>" & vchDetails.vchTaxableValue
                            importGoods_html += "<td align=right>" & vchDetails.vchIGST
                            importGoods_html += "<td align=right>" & vchDetails.vchCGST
                            importGoods_html += "<td align=right>" & vchDetails.vchSGST
                            importGoods_html += "<td align=right>" & vchDetails.vchCESS
                            importGoods_html += "</tr>"

                            ctinSum_taxableValue += vchDetails.vchTaxableValue
                            ctinSum_IGST += vchDetails.vchIGST
                            ctinSum_CGST += vchDetails.vchCGST
                            ctinSum_SGST += vchDetails.vchSGST
                            ctinSum_CESS += vchDetails.vchCESS
                        Next
                        importGoods_html += "<tr>"
                        importGoods_html += "<th colspan='4' style='text-align:left'>Total"
                        importGoods_html += "<th style='text-align:right'>" & ctinSum_taxableValue
                        importGoods_html += "<th style='text-align:right'>" & ctinSum_IGST
                        importGoods_html += "<th style='text-align:right'>" & ctinSum_CGST
                        importGoods_html += "<th style='text-align:right'>" & ctinSum_SGST
                        importGoods_html += "<th style='text-align:right'>" & ctinSum_CESS
                        importGoods_html += "</tr>"
                        importGoods_html += "</table>"

                        ' Lists rcmInward, which is filled in the reverse-charge loop. The anchor
                        ' matches the hrefs of row 3.1(d) and row 4(A)(3).
                        rcmItc_html = ""
                        rcmItc_html += "<a name='ItcReverceCharge'>"
                        rcmItc_html += "Inward supplies liable to reverse charge<br>"
                        rcmItc_html += "<table id=itemTable width='100%' cellpadding=3 border=1>"
                        rcmItc_html += "<tr style='background:#e3edff; color:black;'>"
                        rcmItc_html += "<th>PARTICULARS"
                        rcmItc_html += "<th>INVOICE NUMBER"
                        rcmItc_html += "<th>INVOICE DATE"
                        rcmItc_html += "<th>INVOICE VALUE"
                        rcmItc_html += "<th>TAXABLE VALUE"
                        rcmItc_html += "<th>INTEGRATED TAX"
                        rcmItc_html += "<th>CENTRAL TAX"
                        rcmItc_html += "<th>STATE/UT TAX"
                        rcmItc_html += "<th>CESS TAX"
                        rcmItc_html += "</tr>"

                        ctinSum_taxableValue = 0
                        ctinSum_IGST = 0
                        ctinSum_CGST = 0
                        ctinSum_SGST = 0
                        ctinSum_CESS = 0

                        For Each itemKey As Object In rcmInward.Keys
                            Dim vchDetails As AppGSTPortal.StructITC = rcmInward(itemKey)
                            rcmItc_html += "<tr>"
                            rcmItc_html += "<td>" & vchDetails.Particulars
                            rcmItc_html += "<td><a href='bk://v_id?" & vchDetails.vchId & "'>" & vchDetails.vchNo
                            rcmItc_html += "<td>" & vchDetails.vchDate
                            rcmItc_html += "<td align=right>" & vchDetails.vchValue
                            rcmItc_html += "<td align=right>" & vchDetails.vchTaxableValue
                            rcmItc_html += "<td align=right>" & vchDetails.vchIGST
                            rcmItc_html += "<td align=right>" & vchDetails.vchCGST
                            rcmItc_html += "<td align=right>" & vchDetails.vchSGST
                            rcmItc_html += "<td align=right>" & vchDetails.vchCESS
                            rcmItc_html += "</tr>"

                            ctinSum_taxableValue += vchDetails.vchTaxableValue
                            ctinSum_IGST += vchDetails.vchIGST
                            ctinSum_CGST += vchDetails.vchCGST
                            ctinSum_SGST += vchDetails.vchSGST
                            ctinSum_CESS += vchDetails.vchCESS
                        Next
                        rcmItc_html += "<tr>"
                        rcmItc_html += "<th colspan='4' style='text-align:left'>Total"
                        rcmItc_html += "<th style='text-align:right'>" & ctinSum_taxableValue
                        rcmItc_html += "<th style='text-align:right'>" & ctinSum_IGST
                        rcmItc_html += "<th style='text-align:right'>" & ctinSum_CGST
                        rcmItc_html += "<th style='text-align:right'>" & ctinSum_SGST
                        rcmItc_html += "<th style='text-align:right'>" & ctinSum_CESS
                        rcmItc_html += "</tr>"
                        rcmItc_html += "</table>"

                        ' Row (1) shows only the integrated tax on imports; its other columns are
                        ' fixed at 0.
                        reportHtml += "<tr>"
                        reportHtml += "<td><a href =#ItcImportGoods>(1) Import of goods</a>"
                        ' Row (1) shows, formatted, the same integrated sum that the IMPG entry
                        ' carries.
                        reportHtml += "<td align=right>" & Format(itc_import_igst, GlobalDefines.decimalFormat)
                        reportHtml += "<td align=right>" & Format(0, GlobalDefines.decimalFormat)
                        reportHtml += "<td align=right>" & Format(0, GlobalDefines.decimalFormat)
                        reportHtml += "<td align=right>" & Format(0, GlobalDefines.decimalFormat)
                        reportHtml += "<tr>"
                        ' Row (2) is fixed at 0 in every column, like the IMPS entry.
                        reportHtml += "<td>(2) Import of services"
                        reportHtml += "<td align=right>" & Format(0, GlobalDefines.decimalFormat)
                        reportHtml += "<td align=right>" & Format(0, GlobalDefines.decimalFormat)
                        reportHtml += "<td align=right>" & Format(0, GlobalDefines.decimalFormat)
                        reportHtml += "<td align=right>" & Format(0, GlobalDefines.decimalFormat)
                        reportHtml += "<tr>"
                        ' Row (3) repeats the reverse-charge sums collected for 3.1(d), so the two
                        ' rows always agree.
                        reportHtml += "<td><a href =#ItcReverceCharge>(3) Inward supplies liable to reverse charge<br>(other than 1 & 2 above)</a>"
                        reportHtml += "<td align=right>" & Format(soi_itc_igst, GlobalDefines.decimalFormat)
                        reportHtml += "<td align=right>" & Format(soi_itc_cgst, GlobalDefines.decimalFormat)
                        reportHtml += "<td align=right>" & Format(soi_itc_sgst, GlobalDefines.decimalFormat)
                        reportHtml += "<td align=right>" & Format(soi_itc_cess, GlobalDefines.decimalFormat)
                        reportHtml += "<tr>"
                        ' Row (4) is fixed at 0, like the ISD entry.
                        reportHtml += "<td>(4) Inward supplies from ISD"
                        reportHtml += "<td align=right>" & Format(0, GlobalDefines.decimalFormat)
                        reportHtml += "<td align=right>" & Format(0, GlobalDefines.decimalFormat)
                        reportHtml += "<td align=right>" & Format(0, GlobalDefines.decimalFormat)
                        reportHtml += "<td align=right>" & Format(0, GlobalDefines.decimalFormat)

                        ' itc_other_* feed row 4(A)(5), the OTH entry, the net row (C) and
                        ' itc_net.
                        Dim itc_other_igst As Decimal = 0
                        Dim itc_other_cgst As Decimal = 0
                        Dim itc_other_sgst As Decimal = 0
                        Dim itc_other_cess As Decimal = 0
                        Dim itc_interState_taxable As Decimal = 0
                        Dim itc_intraState_taxable As Decimal = 0
                        ' The import rows are finished, and the variable is reused for the
                        ' all-other ITC rows.
                        sqlReader = Nothing

                        ' Every row whose account name carries one of the tax markers lands in
                        ' otherItc, whatever its voucher type.
                        While sqlReader.Read
                            Dim vchId As Integer = sqlReader("v_id")
                            Dim vchType As String = sqlReader("v_type")
                            Dim vchAcc As String = ""
                            Dim VchType_account As String = ""

                            If vchType = "Purchase" Then
                                vchAcc = sqlReader("credit").ToString
                                VchType_account = sqlReader("debit").ToString
                            Else
                                vchAcc = sqlReader("debit").ToString
                                VchType_account = sqlReader("credit").ToString
                            End If

                            Dim vchTaxAmt As Decimal = 0
                            Decimal.TryParse((sqlReader("tax_amount")), vchTaxAmt)

                            Dim isRcmUnregister As Boolean = False

                            Dim cmd_stateName As New SQLiteCommand
                            cmd_stateName.CommandText = "SELECT aname, tax_regn, address2 as address, a_type, ifnull(remarks,'Unknown') as remarks FROM account_detail WHERE aname=@aname;"
                            cmd_stateName.Parameters.AddWithValue("@aname", GlobalDefines.convertWritableString(vchAcc))

                            Dim isRateInclusiveOfTax As Boolean = False
                            Dim vchTaxableAmount As Decimal = 0
                            If vchTaxAmt < 0 Then vchTaxableAmount *= -1
                            Dim vchGstRate As Decimal = 0

                            ' Only lines whose account name carries one of the five markers are
                            ' taken. Any other row moves on to the next without touching the sums.
                            If VchType_account.Contains("CGST@") OrElse VchType_account.Contains("SGST@") OrElse VchType_account.Contains("UTGST@") OrElse VchType_account.Contains("IGST@") OrElse VchType_account.ToLower.Contains("cess@") Then
                                Dim voucherDate As String = ""
                                voucherDate = sqlReader("vch_Date")

                                ' The entry is stored before the amounts are added. The store
                                ' after the branch is the one that carries the additions.
                                Dim otherDetails As AppGSTPortal.StructITC
                                If otherItc.Contains(vchId) Then
                                    otherDetails = otherItc(vchId)
                                Else
                                    ' The first matching line of a voucher sets its number, date,
                                    ' invoice value and party, and zeroes its amounts.
                                    otherDetails.vchNo = sqlReader("vch_no")
                                    otherDetails.vchDate = voucherDate
                                    otherDetails.vchValue = CDec(Format(sqlReader("vchAmt"), GlobalDefines.decimalFormat))
                                    otherDetails.Particulars = vchAcc
                                    otherDetails.vchId = vchId
                                    otherDetails.vchIGST = 0
                                    otherDetails.vchCGST = 0
                                    otherDetails.vchSGST = 0
                                    otherDetails.vchCESS = 0
                                    otherDetails.vchTaxableValue = 0
                                End If
                                otherItc(vchId) = otherDetails

                                ' Central and integrated lines add taxable value to the voucher,
                                ' while state/UT and cess lines add only tax. This is the same
                                ' rule as on the sales side.
                                If VchType_account.Contains("CGST@") Then
                                    itc_other_cgst += vchTaxAmt
                                    ' With a rate and the flag set, central-tax lines are also
                                    ' listed in nongstInterState and integrated lines in
                                    ' nongstIntraState, keyed by v_id.
                                    If vchGstRate <> 0 AndAlso isRcmUnregister Then
                                        If isRateInclusiveOfTax = False Then
                                            vchTaxableAmount = (100 * vchTaxAmt) / vchGstRate
                                        End If
                                        itc_intraState_taxable += vchTaxableAmount
                                        If nongstInterState.Contains(vchId) Then
                                            Dim vchDetails As AppGSTPortal.StructITC = nongstInterState(vchId)
                                            vchDetails.vchTaxableValue += CDec(Format(vchTaxableAmount, GlobalDefines.decimalFormat))
                                            vchDetails.vchIGST += CDec(Format(vchTaxAmt, GlobalDefines.decimalFormat))
                                            nongstInterState(vchId) = vchDetails
                                        Else
                                            Dim vchDetails2 As AppGSTPortal.StructITC
                                            vchDetails2.vchNo = sqlReader("vch_no")
                                            vchDetails2.vchDate = voucherDate
                                            vchDetails2.vchValue = CDec(Format(sqlReader("vchAmt"), GlobalDefines.decimalFormat))
                                            vchDetails2.vchTaxableValue = CDec(Format(vchTaxableAmount, GlobalDefines.decimalFormat))
                                            vchDetails2.vchIGST = CDec(Format(vchTaxAmt, GlobalDefines.decimalFormat))
                                            vchDetails2.Particulars = vchAcc
                                            vchDetails2.vchId = vchId
                                            vchDetails2.vchCGST = 0
                                            vchDetails2.vchSGST = 0
                                            vchDetails2.vchCESS = 0
                                            nongstInterState(vchId) = vchDetails2
                                        End If
                                    End If
                                    ' The taxable value added is vchTaxableAmount, which is 0
                                    ' unless it was derived from a rate above.
                                    otherDetails.vchTaxableValue += CDec(Format(vchTaxableAmount, GlobalDefines.decimalFormat))
                                    otherDetails.vchCGST += CDec(Format(vchTaxAmt, GlobalDefines.decimalFormat))
                                ElseIf VchType_account.Contains("SGST@") OrElse VchType_account.Contains("UTGST@") Then
                                    ' State/UT and cess lines add only their tax, both to the sums
                                    ' and to the voucher.
                                    itc_other_sgst += vchTaxAmt
                                    otherDetails.vchSGST += CDec(Format(vchTaxAmt, GlobalDefines.decimalFormat))
                                ElseIf VchType_account.Contains("IGST@") Then
                                    itc_other_igst += vchTaxAmt
                                    If vchGstRate <> 0 AndAlso isRcmUnregister Then
                                        If isRateInclusiveOfTax = False Then
                                            vchTaxableAmount = (100 * vchTaxAmt) / vchGstRate
                                        End If
                                        itc_interState_taxable += vchTaxableAmount
                                        If nongstIntraState.Contains(vchId) Then
                                            Dim vchDetails As AppGSTPortal.StructITC = nongstIntraState(vchId)
                                            vchDetails.vchTaxableValue += CDec(Format(vchTaxableAmount, GlobalDefines.decimalFormat))
                                            vchDetails.vchIGST += CDec(Format(vchTaxAmt, GlobalDefines.decimalFormat))
                                            nongstIntraState(vchId) = vchDetails
                                        Else
                                            Dim vchDetails2 As AppGSTPortal.StructITC
                                            vchDetails2.vchNo = sqlReader("vch_no")
                                            vchDetails2.vchDate = voucherDate
                                            vchDetails2.vchValue = CDec(Format(sqlReader("vchAmt"), GlobalDefines.decimalFormat))
                                            vchDetails2.vchTaxableValue = CDec(Format(vchTaxableAmount, GlobalDefines.decimalFormat))
                                            vchDetails2.vchIGST = CDec(Format(vchTaxAmt, GlobalDefines.decimalFormat))
                                            vchDetails2.Particulars = vchAcc
                                            vchDetails2.vchId = vchId
                                            vchDetails2.vchCGST = 0
                                            vchDetails2.vchSGST = 0
                                            vchDetails2.vchCESS = 0
                                            nongstIntraState(vchId) = vchDetails2
                                        End If
                                    End If
                                    otherDetails.vchTaxableValue += CDec(Format(vchTaxableAmount, GlobalDefines.decimalFormat))
                                    otherDetails.vchIGST += CDec(Format(vchTaxAmt, GlobalDefines.decimalFormat))
                                ElseIf VchType_account.ToLower.Contains("cess@") Then
                                    itc_other_cess += vchTaxAmt
                                    otherDetails.vchCESS += CDec(Format(vchTaxAmt, GlobalDefines.decimalFormat))
                                Else
                                    Continue While
                                End If
                                otherItc(vchId) = otherDetails
                            End If
                        End While

                        ' Lists otherItc; the anchor matches the href of row 4(A)(5).
                        allOtherItc_html = ""
                        allOtherItc_html += "<a name='ItcAllOther'>"
                        allOtherItc_html += "(5) All other ITC<br>"
                        allOtherItc_html += "<table id=itemTable width='100%' cellpadding=3 border=1>"
                        allOtherItc_html += "<tr style='background:#e3edff; color:black;'>"
                        allOtherItc_html += "<th>PARTICULARS"
                        allOtherItc_html += "<th>INVOICE NUMBER"
                        allOtherItc_html += "<th>INVOICE DATE"
                        allOtherItc_html += "<th>INVOICE VALUE"
                        allOtherItc_html += "<th>TAXABLE VALUE"
                        allOtherItc_html += "<th>INTEGRATED TAX"
                        allOtherItc_html += "<th>CENTRAL TAX"
                        allOtherItc_html += "<th>STATE/UT TAX"
                        allOtherItc_html += "<th>CESS TAX"
                        allOtherItc_html += "</tr>"

                        ctinSum_taxableValue = 0
                        ctinSum_IGST = 0
                        ctinSum_CGST = 0
                        ctinSum_SGST = 0
                        ctinSum_CESS = 0

                        For Each itemKey As Object In otherItc.Keys
                            Dim vchDetails As AppGSTPortal.StructITC = otherItc(itemKey)
                            allOtherItc_html += "<tr>"
                            allOtherItc_html += "<td>" & vchDetails.Particulars
                            allOtherItc_html += "<td><a href='bk://v_id?" & vchDetails.vchId & "'>" & vchDetails.vchNo
                            allOtherItc_html += "<td>" & vchDetails.vchDate
                            allOtherItc_html += "<td align=right>" & vchDetails.vchValue
                            allOtherItc_html += "<td align=right>" & vchDetails.vchTaxableValue
                            allOtherItc_html += "<td align=right>" & vchDetails.vchIGST
                            allOtherItc_html += "<td align=right>" & vchDetails.vchCGST
                            allOtherItc_html += "<td align=right>" & vchDetails.vchSGST
                            allOtherItc_html += "<td align=right>" & vchDetails.vchCESS
                            allOtherItc_html += "</tr>"

                            ctinSum_taxableValue += vchDetails.vchTaxableValue
                            ctinSum_IGST += vchDetails.vchIGST
                            ctinSum_CGST += vchDetails.vchCGST
                            ctinSum_SGST += vchDetails.vchSGST
                            ctinSum_CESS += vchDetails.vchCESS
                        Next
                        allOtherItc_html += "<tr>"
                        allOtherItc_html += "<th colspan='4' style='text-align:left'>Total"
                        allOtherItc_html += "<th style='text-align:right'>" & ctinSum_taxableValue
                        allOtherItc_html += "<th style='text-align:right'>" & ctinSum_IGST
                        allOtherItc_html += "<th style='text-align:right'>" & ctinSum_CGST
                        allOtherItc_html += "<th style='text-align:right'>" & ctinSum_SGST
                        allOtherItc_html += "<th style='text-align:right'>" & ctinSum_CESS
                        allOtherItc_html += "</tr>"
                        allOtherItc_html += "</table>"

                        ' Row (5) prints the unrounded sums through decimalFormat.
                        reportHtml += "<tr>"
                        reportHtml += "<td><a href =#ItcAllOther>(5) All other ITC</a>"
                        reportHtml += "<td align=right>" & Format(itc_other_igst, GlobalDefines.decimalFormat)
                        reportHtml += "<td align=right>" & Format(itc_other_cgst, GlobalDefines.decimalFormat)
                        reportHtml += "<td align=right>" & Format(itc_other_sgst, GlobalDefines.decimalFormat)
                        reportHtml += "<td align=right>" & Format(itc_other_cess, GlobalDefines.decimalFormat)
                        reportHtml += "<tr>"
                        ' Both (B) rows are fixed at 0, matching the RUL and OTH entries of
                        ' itc_rev.
                        reportHtml += "<th colspan=5 style='text-align:left'>(B) ITC Reversed"
                        reportHtml += "<tr>"
                        reportHtml += "<td>(1) As per rules 42 & 43 of CGST Rules"
                        reportHtml += "<td align=right>" & Format(0, GlobalDefines.decimalFormat)
                        reportHtml += "<td align=right>" & Format(0, GlobalDefines.decimalFormat)
                        reportHtml += "<td align=right>" & Format(0, GlobalDefines.decimalFormat)
                        reportHtml += "<td align=right>" & Format(0, GlobalDefines.decimalFormat)
                        reportHtml += "<tr>"
                        reportHtml += "<td>(2) Others"
                        reportHtml += "<td align=right>" & Format(0, GlobalDefines.decimalFormat)
                        reportHtml += "<td align=right>" & Format(0, GlobalDefines.decimalFormat)
                        reportHtml += "<td align=right>" & Format(0, GlobalDefines.decimalFormat)
                        reportHtml += "<td align=right>" & Format(0, GlobalDefines.decimalFormat)
                        reportHtml += "<tr>"
                        ' The net equals the reverse-charge amounts plus the all-other amounts,
                        ' since every reversal row is 0.
                        reportHtml += "<th style='text-align:left'>(C) Net ITC Available (A) – (B)"
                        reportHtml += "<th style='text-align:right'>" & Format(soi_itc_igst + itc_other_igst, GlobalDefines.decimalFormat)
                        reportHtml += "<th style='text-align:right'>" & Format(soi_itc_cgst + itc_other_cgst, GlobalDefines.decimalFormat)
                        reportHtml += "<th style='text-align:right'>" & Format(soi_itc_sgst + itc_other_sgst, GlobalDefines.decimalFormat)
                        reportHtml += "<th style='text-align:right'>" & Format(soi_itc_cess + itc_other_cess, GlobalDefines.decimalFormat)

                        ' itc_avl holds IMPG, IMPS, ISRC, ISD and OTH in the order of rows (1) to
                        ' (5) of 4(A), with the same amounts those rows show.
                        Dim itc_avl As New ArrayList
                        Dim imp_goods As New Hashtable
                        imp_goods.Add("ty", "IMPG")
                        ' iamt here is the running sum as accumulated, without the Format round
                        ' trip that the ISRC and OTH entries apply.
                        imp_goods.Add("iamt", itc_import_igst)
                        imp_goods.Add("camt", 0)
                        imp_goods.Add("samt", 0)
                        imp_goods.Add("csamt", 0)
                        itc_avl.Add(imp_goods)
                        ' A new Hashtable is made before each entry. Reusing the previous one
                        ' would make Add throw on the keys it already holds.
                        imp_goods = New Hashtable
                        imp_goods.Add("ty", "IMPS")
                        imp_goods.Add("iamt", 0)
                        imp_goods.Add("camt", 0)
                        imp_goods.Add("samt", 0)
                        imp_goods.Add("csamt", 0)
                        itc_avl.Add(imp_goods)
                        imp_goods = New Hashtable
                        imp_goods.Add("ty", "ISRC")
                        imp_goods.Add("iamt", CDec(Format(soi_itc_igst, GlobalDefines.decimalFormat)))
                        imp_goods.Add("camt", CDec(Format(soi_itc_cgst, GlobalDefines.decimalFormat)))
                        imp_goods.Add("samt", CDec(Format(soi_itc_sgst, GlobalDefines.decimalFormat)))
                        imp_goods.Add("csamt", CDec(Format(soi_itc_cess, GlobalDefines.decimalFormat)))
                        itc_avl.Add(imp_goods)
                        imp_goods = New Hashtable
                        imp_goods.Add("ty", "ISD")
                        imp_goods.Add("iamt", 0)
                        imp_goods.Add("camt", 0)
                        imp_goods.Add("samt", 0)
                        imp_goods.Add("csamt", 0)
                        itc_avl.Add(imp_goods)
                        imp_goods = New Hashtable
                        imp_goods.Add("ty", "OTH")
                        imp_goods.Add("iamt", CDec(Format(itc_other_igst, GlobalDefines.decimalFormat)))
                        imp_goods.Add("camt", CDec(Format(itc_other_cgst, GlobalDefines.decimalFormat)))
                        imp_goods.Add("samt", CDec(Format(itc_other_sgst, GlobalDefines.decimalFormat)))
                        imp_goods.Add("csamt", CDec(Format(itc_other_cess, GlobalDefines.decimalFormat)))
                        itc_avl.Add(imp_goods)

                        ' itc_rev and itc_inelg each hold RUL then OTH, matching rows (1) and (2)
                        ' of 4(B) and 4(D); all their amounts are 0.
                        Dim itc_rev As New ArrayList
                        imp_goods = New Hashtable
                        imp_goods.Add("ty", "RUL")
                        imp_goods.Add("iamt", 0)
                        imp_goods.Add("camt", 0)
                        imp_goods.Add("samt", 0)
                        imp_goods.Add("csamt", 0)
                        itc_rev.Add(imp_goods)
                        imp_goods = New Hashtable
                        imp_goods.Add("ty", "OTH")
                        imp_goods.Add("iamt", 0)
                        imp_goods.Add("camt", 0)
                        imp_goods.Add("samt", 0)
                        imp_goods.Add("csamt", 0)
                        itc_rev.Add(imp_goods)

                        ' itc_net carries the same four sums as row (C), each rounded through
                        ' decimalFormat.
                        Dim itc_net_data As New Hashtable
                        itc_net_data.Add("iamt", CDec(Format(soi_itc_igst + itc_other_igst, GlobalDefines.decimalFormat)))
                        itc_net_data.Add("camt", CDec(Format(soi_itc_cgst + itc_other_cgst, GlobalDefines.decimalFormat)))
                        itc_net_data.Add("samt", CDec(Format(soi_itc_sgst + itc_other_sgst, GlobalDefines.decimalFormat)))
                        itc_net_data.Add("csamt", CDec(Format(soi_itc_cess + itc_other_cess, GlobalDefines.decimalFormat)))

                        ' itc_inelg holds RUL then OTH, all at 0, matching the two (D) rows.
                        Dim itc_ineleg_data As New ArrayList
                        imp_goods = New Hashtable
                        imp_goods.Add("ty", "RUL")
                        imp_goods.Add("iamt", 0)
                        imp_goods.Add("camt", 0)
                        imp_goods.Add("samt", 0)
                        imp_goods.Add("csamt", 0)
                        itc_ineleg_data.Add(imp_goods)
                        imp_goods = New Hashtable
                        imp_goods.Add("ty", "OTH")
                        imp_goods.Add("iamt", 0)
                        imp_goods.Add("camt", 0)
                        imp_goods.Add("samt", 0)
                        imp_goods.Add("csamt", 0)
                        itc_ineleg_data.Add(imp_goods)

                        ' The four parts are stored under itc_avl, itc_rev, itc_net and itc_inelg,
                        ' and the whole block goes into the return under "itc_elg".
                        Dim itc_eleq As New Hashtable
                        itc_eleq.Add("itc_avl", itc_avl)
                        itc_eleq.Add("itc_rev", itc_rev)
                        itc_eleq.Add("itc_net", itc_net_data)
                        itc_eleq.Add("itc_inelg", itc_ineleg_data)
                        gstr3b_json.Add("itc_elg", itc_eleq)

                        reportHtml += "<tr>"
                        reportHtml += "<th colspan=5 style='text-align:left'>(D) Ineligible ITC"
                        reportHtml += "<tr>"
                        reportHtml += "<td>(1) As per section 17(5)"
                        reportHtml += "<td align=right>" & Format(0, GlobalDefines.decimalFormat)
                        reportHtml += "<td align=right>" & Format(0, GlobalDefines.decimalFormat)
                        reportHtml += "<td align=right>" & Format(0, GlobalDefines.decimalFormat)
                        reportHtml += "<td align=right>" & Format(0, GlobalDefines.decimalFormat)
                        reportHtml += "<tr>"
                        reportHtml += "<td>(2) Others"
                        reportHtml += "<td align=right>" & Format(0, GlobalDefines.decimalFormat)
                        reportHtml += "<td align=right>" & Format(0, GlobalDefines.decimalFormat)
                        reportHtml += "<td align=right>" & Format(0, GlobalDefines.decimalFormat)
                        reportHtml += "<td align=right>" & Format(0, GlobalDefines.decimalFormat)
                        ' Closes the section 4 table.
                        reportHtml += "</table>"

                        ' Invoice amounts of nature 3 rows go to one of these sums by invoice
                        ' type: type 0 to unreg_intra_value, type 1 to unreg_inter_value.
                        Dim unreg_inter_value As Decimal = 0 : Dim unreg_intra_value As Decimal = 0
                        ' The all-other ITC rows are finished, and the variable is reused for the
                        ' last voucher rows.
                        sqlReader = Nothing

                        ' For every row here, the credit is taken as the party and the debit as
                        ' the account, with no switch on voucher type.
                        While sqlReader.Read
                            Dim vchId As Integer = sqlReader("v_id")
                            Dim vchAcc As String = sqlReader("credit").ToString
                            Dim VchType_account As String = sqlReader("debit").ToString

                            Dim vchTaxAmt As Decimal = 0
                            Decimal.TryParse((sqlReader("tax_amount")), vchTaxAmt)

                            Dim vchAmt As Decimal = 0
                            ' A missing or unreadable invoice_amount counts as 0.
                            Decimal.TryParse((sqlReader("invoice_amount")), vchAmt)

                            Dim voucherGstIndiaType As Integer = 0
                            Integer.TryParse((sqlReader("gstIndiaInvoice_type")), voucherGstIndiaType)
                            Dim isRcmUnregister As Boolean = False

                            Dim cmd_stateName As New SQLiteCommand
                            cmd_stateName.CommandText = "SELECT aname, tax_regn, address || ' ' || address2 as address, a_type, ifnull(remarks,'Unknown') as remarks FROM account_detail WHERE aname=@aname;"
                            cmd_stateName.Parameters.AddWithValue("@aname", GlobalDefines.convertWritableString(vchAcc))

                            Dim vchDate As String = ""
                            vchDate = sqlReader("vch_Date")

                            Dim natureOfTransaction As Integer = 0
                            ' The nature decides the branch. Nature 3 goes to the two sales
                            ' tables; natures 4 and 1 go to the nongst tables with their invoice
                            ' amount as taxable value; any other nature only creates an entry.
                            Integer.TryParse((sqlReader("nature_of_transaction")), natureOfTransaction)

                            ' Nature 3 sales are filed by invoice type: type 0 into
                            ' intrastate_unregisteredSales and type 1 into
                            ' intrastate_assesseSales. Only the first line of a voucher creates
                            ' its entry; later lines leave it as it is.
                            If natureOfTransaction = 3 Then
                                ' Invoice types other than 0 and 1 add nothing and create no
                                ' entry.
                                If voucherGstIndiaType = 0 Then
                                    ' The sum grows by the invoice amount on every row of the
                                    ' voucher, while the entry is created only once. For example,
                                    ' a voucher read as two rows with invoice_amount 1000 adds
                                    ' 2000 here, and its entry shows 1000.
                                    unreg_intra_value += vchAmt
                                    If intrastate_unregisteredSales.Contains(vchId) = False Then
                                        Dim vchDetails As AppGSTPortal.StructITC
                                        vchDetails.vchNo = sqlReader("vch_no")
                                        vchDetails.vchDate = vchDate
                                        vchDetails.vchValue = CDec(Format(vchAmt, GlobalDefines.decimalFormat))
                                        vchDetails.vchTaxableValue = 0
                                        vchDetails.vchIGST = 0
                                        vchDetails.Particulars = vchAcc
                                        vchDetails.vchId = vchId
                                        vchDetails.vchCGST = 0
                                        vchDetails.vchSGST = 0
                                        vchDetails.vchCESS = 0
                                        intrastate_unregisteredSales(vchId) = vchDetails
                                    End If
                                ElseIf voucherGstIndiaType = 1 Then
                                    unreg_inter_value += vchAmt
                                    If intrastate_assesseSales.Contains(vchId) = False Then
                                        Dim vchDetails As AppGSTPortal.StructITC
                                        vchDetails.vchNo = sqlReader("vch_no")
                                        vchDetails.vchDate = vchDate
                                        vchDetails.vchValue = CDec(Format(vchAmt, GlobalDefines.decimalFormat))
                                        vchDetails.vchTaxableValue = 0
                                        vchDetails.vchIGST = 0
                                        vchDetails.Particulars = vchAcc
                                        vchDetails.vchId = vchId
                                        vchDetails.vchCGST = 0
                                        vchDetails.vchSGST = 0
                                        vchDetails.vchCESS = 0
                                        intrastate_assesseSales(vchId) = vchDetails
                                    End If
                                End If
                            ElseIf natureOfTransaction = 4 Then
                                ' Natures 4 and 1 fill the same two tables by invoice type: type 0
                                ' into nongstInterState and type 1 into nongstIntraState.
                                Dim vchAmount As Decimal = vchAmt
                                If voucherGstIndiaType = 0 Then
                                    ' Each row of a voucher adds its invoice amount both to this
                                    ' sum and to the entry's taxable value, while vchValue is set
                                    ' only once. A voucher read as three rows with invoice_amount
                                    ' 1000 ends with taxable value 3000 and invoice value 1000.
                                    itc_intraState_taxable += vchAmount
                                    If nongstInterState.Contains(vchId) Then
                                        Dim vchDetails As AppGSTPortal.StructITC = nongstInterState(vchId)
                                        vchDetails.vchTaxableValue += CDec(Format(vchAmount, GlobalDefines.decimalFormat))
                                        nongstInterState(vchId) = vchDetails
                                    Else
                                        Dim vchDetails As AppGSTPortal.StructITC
                                        vchDetails.vchNo = sqlReader("vch_no")
                                        vchDetails.vchDate = vchDate
                                        vchDetails.vchValue = CDec(Format(vchAmt, GlobalDefines.decimalFormat))
                                        vchDetails.vchTaxableValue = CDec(Format(vchAmount, GlobalDefines.decimalFormat))
                                        vchDetails.vchIGST = 0
                                        vchDetails.Particulars = vchAcc
                                        vchDetails.vchId = vchId
                                        vchDetails.vchCGST = 0
                                        vchDetails.vchSGST = 0
                                        vchDetails.vchCESS = 0
                                        nongstInterState(vchId) = vchDetails
                                    End If
                                ElseIf voucherGstIndiaType = 1 Then
                                    itc_interState_taxable += vchAmount
                                    If nongstIntraState.Contains(vchId) Then
                                        Dim vchDetails As AppGSTPortal.StructITC = nongstIntraState(vchId)
                                        vchDetails.vchTaxableValue += CDec(Format(vchAmount, GlobalDefines.decimalFormat))
                                        nongstIntraState(vchId) = vchDetails
                                    Else
                                        Dim vchDetails As AppGSTPortal.StructITC
                                        vchDetails.vchNo = sqlReader("vch_no")
                                        vchDetails.vchDate = vchDate
                                        vchDetails.vchValue = CDec(Format(vchAmt, GlobalDefines.decimalFormat))
                                        vchDetails.vchTaxableValue = CDec(Format(vchAmount, GlobalDefines.decimalFormat))
                                        vchDetails.vchIGST = 0
                                        vchDetails.Particulars = vchAcc
                                        vchDetails.vchId = vchId
                                        vchDetails.vchCGST = 0
                                        vchDetails.vchSGST = 0
                                        vchDetails.vchCESS = 0
                                        nongstIntraState(vchId) = vchDetails
                                    End If
                                End If
                            ElseIf natureOfTransaction = 1 Then
                                ' Nature 1 follows the same rules as nature 4 for the invoice
                                ' amount.
                                Dim vchAmount As Decimal = vchAmt
                                If voucherGstIndiaType = 0 Then
                                    itc_intraState_taxable += vchAmount
                                    If nongstInterState.Contains(vchId) Then
                                        Dim vchDetails As AppGSTPortal.StructITC = nongstInterState(vchId)
                                        vchDetails.vchTaxableValue += CDec(Format(vchAmount, GlobalDefines.decimalFormat))
                                        nongstInterState(vchId) = vchDetails
                                    Else
                                        Dim vchDetails As AppGSTPortal.StructITC
                                        vchDetails.vchNo = sqlReader("vch_no")
                                        vchDetails.vchDate = vchDate
                                        vchDetails.vchValue = CDec(Format(vchAmt, GlobalDefines.decimalFormat))
                                        vchDetails.vchTaxableValue = CDec(Format(vchAmount, GlobalDefines.decimalFormat))
                                        vchDetails.vchIGST = 0
                                        vchDetails.Particulars = vchAcc
                                        vchDetails.vchId = vchId
                                        vchDetails.vchCGST = 0
                                        vchDetails.vchSGST = 0
                                        vchDetails.vchCESS = 0
                                        nongstInterState(vchId) = vchDetails
                                    End If
                                ElseIf voucherGstIndiaType = 1 Then
                                    itc_interState_taxable += vchAmount
                                    If nongstIntraState.Contains(vchId) Then
                                        Dim vchDetails As AppGSTPortal.StructITC = nongstIntraState(vchId)
                                        vchDetails.vchTaxableValue += CDec(Format(vchAmount, GlobalDefines.decimalFormat))
                                        nongstIntraState(vchId) = vchDetails
                                    Else
                                        Dim vchDetails As AppGSTPortal.StructITC
                                        vchDetails.vchNo = sqlReader("vch_no")
                                        vchDetails.vchDate = vchDate
                                        vchDetails.vchValue = CDec(Format(vchAmt, GlobalDefines.decimalFormat))
                                        vchDetails.vchTaxableValue = CDec(Format(vchAmount, GlobalDefines.decimalFormat))
                                        vchDetails.vchIGST = 0
                                        vchDetails.Particulars = vchAcc
                                        vchDetails.vchId = vchId
                                        vchDetails.vchCGST = 0
                                        vchDetails.vchSGST = 0
                                        vchDetails.vchCESS = 0
                                        nongstIntraState(vchId) = vchDetails
                                    End If
                                End If
                                vchAmount = 0
                                If voucherGstIndiaType = 0 Then
                                    itc_intraState_taxable += vchAmount
                                    If nongstInterState.Contains(vchId) Then
                                        Dim vchDetails As AppGSTPortal.StructITC = nongstInterState(vchId)
                                        vchDetails.vchTaxableValue += CDec(Format(vchAmount, GlobalDefines.decimalFormat))
                                        nongstInterState(vchId) = vchDetails
                                    Else
                                        Dim vchDetails As AppGSTPortal.StructITC
                                        vchDetails.vchNo = sqlReader("vch_no")
                                        vchDetails.vchDate = vchDate
                                        vchDetails.vchValue = CDec(Format(vchAmt, GlobalDefines.decimalFormat))
                                        vchDetails.vchTaxableValue = CDec(Format(vchAmount, GlobalDefines.decimalFormat))
                                        vchDetails.vchIGST = 0
                                        vchDetails.Particulars = vchAcc
                                        vchDetails.vchId = vchId
                                        vchDetails.vchCGST = 0
                                        vchDetails.vchSGST = 0
                                        vchDetails.vchCESS = 0
                                        nongstInterState(vchId) = vchDetails
                                    End If
                                ElseIf voucherGstIndiaType = 1 Then
                                    itc_interState_taxable += vchAmount
                                    If nongstIntraState.Contains(vchId) Then
                                        Dim vchDetails As AppGSTPortal.StructITC = nongstIntraState(vchId)
                                        vchDetails.vchTaxableValue += CDec(Format(vchAmount, GlobalDefines.decimalFormat))
                                        nongstIntraState(vchId) = vchDetails
                                    Else
                                        Dim vchDetails As AppGSTPortal.StructITC
                                        vchDetails.vchNo = sqlReader("vch_no")
                                        vchDetails.vchDate = vchDate
                                        vchDetails.vchValue = CDec(Format(vchAmt, GlobalDefines.decimalFormat))
                                        vchDetails.vchTaxableValue = CDec(Format(vchAmount, GlobalDefines.decimalFormat))
                                        vchDetails.vchIGST = 0
                                        vchDetails.Particulars = vchAcc
                                        vchDetails.vchId = vchId
                                        vchDetails.vchCGST = 0
                                        vchDetails.vchSGST = 0
                                        vchDetails.vchCESS = 0
                                        nongstIntraState(vchId) = vchDetails
                                    End If
                                End If
                            Else
                                ' Other natures only create an entry for the voucher. The invoice
                                ' amount becomes its taxable value only when isRcmUnregister is
                                ' set.
                                If isRcmUnregister Then
                                    If voucherGstIndiaType = 0 Then
                                        itc_intraState_taxable += vchAmt
                                        If Not nongstInterState.Contains(vchId) Then
                                            Dim vchDetails As AppGSTPortal.StructITC
                                            vchDetails.vchNo = sqlReader("vch_no")
                                            vchDetails.vchDate = vchDate
                                            vchDetails.vchValue = CDec(Format(vchAmt, GlobalDefines.decimalFormat))
                                            vchDetails.vchTaxableValue = CDec(Format(vchAmt, GlobalDefines.decimalFormat))
                                            vchDetails.vchIGST = 0
                                            vchDetails.Particulars = vchAcc
                                            vchDetails.vchId = vchId
                                            vchDetails.vchCGST = 0
                                            vchDetails.vchSGST = 0
                                            vchDetails.vchCESS = 0
                                            nongstInterState(vchId) = vchDetails
                                        End If
                                    ElseIf voucherGstIndiaType = 1 Then
                                        itc_interState_taxable += vchAmt
                                        If Not nongstIntraState.Contains(vchId) Then
                                            Dim vchDetails As AppGSTPortal.StructITC
                                            vchDetails.vchNo = sqlReader("vch_no")
                                            vchDetails.vchDate = vchDate
                                            vchDetails.vchValue = CDec(Format(vchAmt, GlobalDefines.decimalFormat))
                                            vchDetails.vchTaxableValue = CDec(Format(vchAmt, GlobalDefines.decimalFormat))
                                            vchDetails.vchIGST = 0
                                            vchDetails.Particulars = vchAcc
                                            vchDetails.vchId = vchId
                                            vchDetails.vchCGST = 0
                                            vchDetails.vchSGST = 0
                                            vchDetails.vchCESS = 0
                                            nongstIntraState(vchId) = vchDetails
                                        End If
                                    End If
                                Else
                                    ' Without the flag, an existing entry is stored back
                                    ' unchanged, and a new one gets the invoice value but no
                                    ' taxable value.
                                    If voucherGstIndiaType = 0 Then
                                        If nongstInterState.Contains(vchId) Then
                                            Dim vchDetails As AppGSTPortal.StructITC = nongstInterState(vchId)
                                            nongstInterState(vchId) = vchDetails
                                        Else
                                            Dim vchDetails As AppGSTPortal.StructITC
                                            vchDetails.vchNo = sqlReader("vch_no")
                                            vchDetails.vchDate = vchDate
                                            vchDetails.vchValue = CDec(Format(vchAmt, GlobalDefines.decimalFormat))
                                            vchDetails.vchIGST = 0
                                            vchDetails.Particulars = vchAcc
                                            vchDetails.vchId = vchId
                                            vchDetails.vchCGST = 0
                                            vchDetails.vchSGST = 0
                                            vchDetails.vchCESS = 0
                                            nongstInterState(vchId) = vchDetails
                                        End If
                                    ElseIf voucherGstIndiaType = 1 Then
                                        If nongstIntraState.Contains(vchId) Then
                                            Dim vchDetails As AppGSTPortal.StructITC = nongstIntraState(vchId)
                                            nongstIntraState(vchId) = vchDetails
                                        Else
                                            Dim vchDetails As AppGSTPortal.StructITC
                                            vchDetails.vchNo = sqlReader("vch_no")
                                            vchDetails.vchDate = vchDate
                                            vchDetails.vchValue = CDec(Format(vchAmt, GlobalDefines.decimalFormat))
                                            vchDetails.vchIGST = 0
                                            vchDetails.Particulars = vchAcc
                                            vchDetails.vchId = vchId
                                            vchDetails.vchCGST = 0
                                            vchDetails.vchSGST = 0
                                            vchDetails.vchCESS = 0
                                            nongstIntraState(vchId) = vchDetails
                                        End If
                                    End If
                                End If
                            End If
                        End While
                Else
                    ' On this path reportHtml is still "", so the early return below gives the
                    ' caller an empty string after GlobalDefines.gstRecords has been rewritten.
                    If abatementList = "" Then
                        ' Trim drops the space that can follow a comma, so Substring starts right
                        ' after a leading "CN=", "C=", "O=" or "L=". Contains matches the key
                        ' anywhere in the part. Because a matching part is at least as long as its
                        ' key, Substring never throws.
                        Dim arr_gstDetails As String() = Split(gstDetails, ",")
                        ' gstin holds each part's value in turn, not only the CN= part.
                        Dim gstin As String = ""
                        Dim loop_1 As Integer = 1
                        For Each detailPart As String In arr_gstDetails
                            ' The keys are tested in this order, and each part feeds at most one
                            ' field.
                            If detailPart.Contains("CN=") Then
                                ' loop_1 restarts at 1 for every part, so position k counts within
                                ' one value only.
                                loop_1 = 1
                                gstin = detailPart.Trim.Substring(3)
                                ' Characters are taken from last to first. For position k (1 for
                                ' the last character), the text becomes (107 + 3k), then the text
                                ' so far, then the character code plus k², then (98 + 7k). For
                                ' example, a one-character value "A" (code 65) on an empty field
                                ' gives 110, 66 and 105 joined, that is "11066105". The field is
                                ' not cleared first, so its earlier text ends up wrapped in the
                                ' middle.
                                For Each ch As Char In gstin.ToCharArray.Reverse
                                    GlobalDefines.gstRecords.supplier = (107 + 3 * loop_1) & GlobalDefines.gstRecords.supplier & (AscW(ch) + loop_1 * loop_1) & (98 + 7 * loop_1)
                                    loop_1 += 1
                                Next
                            ElseIf detailPart.Contains("C=") Then
                                ' Contains also matches longer keys ending in C=, such as DC=,
                                ' which then feed stateCode as well. Substring(2) keeps the extra
                                ' letters, so "DC=x" gives "=x".
                                loop_1 = 1
                                gstin = detailPart.Trim.Substring(2)
                                For Each ch As Char In gstin.ToCharArray.Reverse
                                    GlobalDefines.gstRecords.stateCode = (107 + 3 * loop_1) & GlobalDefines.gstRecords.stateCode & (AscW(ch) + loop_1 * loop_1) & (98 + 7 * loop_1)
                                    loop_1 += 1
                                Next
                            ElseIf detailPart.Contains("O=") Then
                                loop_1 = 1
                                gstin = detailPart.Trim.Substring(2)
                                For Each ch As Char In gstin.ToCharArray.Reverse
                                    ' The O= part feeds the customer field in the same way.
                                    GlobalDefines.gstRecords.customer = (107 + 3 * loop_1) & GlobalDefines.gstRecords.customer & (AscW(ch) + loop_1 * loop_1) & (98 + 7 * loop_1)
                                    loop_1 += 1
                                Next
                            ElseIf detailPart.Contains("L=") Then
                                loop_1 = 1
                                gstin = detailPart.Trim.Substring(2)
                                For Each ch As Char In gstin.ToCharArray.Reverse
                                    ' fetchAccountBal joins stateName (from the L= part) and
                                    ' stateCode (from the C= part), in that order, and compares
                                    ' the result with its fixed string. That check therefore
                                    ' depends on what these fields held before this branch ran as
                                    ' well as on the subject.
                                    GlobalDefines.gstRecords.stateName = (107 + 3 * loop_1) & GlobalDefines.gstRecords.stateName & (AscW(ch) + loop_1 * loop_1) & (98 + 7 * loop_1)
                                    loop_1 += 1
                                Next
                            End If
                        Next

                        ' saleDate, purchaseDate and exempt are each read, cleared and rebuilt
                        ' from their own previous text, using the same per-character rule.
                        Dim saleDate As String = GlobalDefines.gstRecords.saleDate
                        ' Cleared before its loop, so the result wraps only this value's own
                        ' characters. The four fields filled from gstDetails keep and wrap their
                        ' previous text instead.
                        GlobalDefines.gstRecords.saleDate = ""

                        loop_1 = 1
                        For Each ch As Char In saleDate.ToCharArray.Reverse
                            GlobalDefines.gstRecords.saleDate = (107 + 3 * loop_1) & GlobalDefines.gstRecords.saleDate & (AscW(ch) + loop_1 * loop_1) & (98 + 7 * loop_1)
                            loop_1 += 1
                        Next

                        Dim purchaseDate As String = GlobalDefines.gstRecords.purchaseDate
                        GlobalDefines.gstRecords.purchaseDate = ""

                        loop_1 = 1
                        For Each ch As Char In purchaseDate.ToCharArray.Reverse
                            GlobalDefines.gstRecords.purchaseDate = (107 + 3 * loop_1) & GlobalDefines.gstRecords.purchaseDate & (AscW(ch) + loop_1 * loop_1) & (98 + 7 * loop_1)
                            loop_1 += 1
                        Next

                        Dim exempt As String = GlobalDefines.gstRecords.exempt
                        GlobalDefines.gstRecords.exempt = ""

                        loop_1 = 1
                        For Each ch As Char In exempt.ToCharArray.Reverse
                            GlobalDefines.gstRecords.exempt = (107 + 3 * loop_1) & GlobalDefines.gstRecords.exempt & (AscW(ch) + loop_1 * loop_1) & (98 + 7 * loop_1)
                            loop_1 += 1
                        Next
                        ' Returns here without the section 5 tables, the JSON file, the
                        ' verification text, the closing "</body></html>" and the exit log line.
                        Return reportHtml
                    End If
                    ' Section 5 has a header and one label row with no amount cells.
                    reportHtml += "<br><br>"
                    reportHtml += "5. Values of exempt, nil-rated and non-GST inward supplies<br>"
                    reportHtml += "<table id=itemTable width='100%' cellpadding=3 border=1>"
                    reportHtml += "<tr style='background:#e3edff; color:black;'>"
                    reportHtml += "<th>Nature of supplies"
                    reportHtml += "<th>Inter-State supplies"
                    reportHtml += "<th> Intra-State supplies"
                    reportHtml += "<tr style='background:#DDD9c4; color:black;'>"
                    reportHtml += "<th>1"
                    reportHtml += "<th>2"
                    reportHtml += "<th>3"
                    reportHtml += "<tr>"
                    reportHtml += "<td>From a supplier under composition scheme, Exempt and Nil rated supply"
                    reportHtml += "</table>"

                    gstInterState = ""
                    gstInterState += "<a name='gstInterState'>"
                    gstInterState += "GST Inter State<br>"
                    gstInterState += "<table id=itemTable width='100%' cellpadding=3 border=1>"
                    gstInterState += "<tr style='background:#e3edff; color:black;'>"
                    gstInterState += "<th>PARTICULARS"
                    gstInterState += "<th>INVOICE NUMBER"
                    gstInterState += "<th>INVOICE DATE"
                    gstInterState += "<th>INVOICE VALUE"
                    gstInterState += "<th>TAXABLE VALUE"
                    gstInterState += "</tr>"
                    ' One running total serves all four tables below and is reset to 0 before each
                    ' one.
                    Dim cOutwardSupplies_intrastate As Decimal = 0

                    For Each vchId As Object In nongstIntraState.Keys
                        Dim vchDetails As AppGSTPortal.StructITC = nongstIntraState(vchId)
                        gstInterState += "<tr>"
                        gstInterState += "<td>" & vchDetails.Particulars
                        gstInterState += "<td><a href='bk://v_id?" & vchDetails.vchId & "'>" & vchDetails.vchNo
                        gstInterState += "<td>" & vchDetails.vchDate
                        gstInterState += "<td align=right>" & vchDetails.vchValue
                        gstInterState += "<td align=right>" & vchDetails.vchTaxableValue
                        gstInterState += "</tr>"

                        ' These totals add invoice values, not taxable values.
                        cOutwardSupplies_intrastate += vchDetails.vchValue
                    Next
                    gstInterState += "<tr>"
                    ' Three spanned cells plus the total fill four of the five columns. The total
                    ' therefore sits under INVOICE VALUE, and the TAXABLE VALUE column has no
                    ' footer cell.
                    gstInterState += "<th colspan='3' style='text-align:left'>Total"
                    gstInterState += "<th style='text-align:right'>" & cOutwardSupplies_intrastate
                    gstInterState += "</tr>"
                    gstInterState += "</table>"

                    gstIntraState = ""
                    gstIntraState += "<a name='gstIntraState'>"
                    gstIntraState += "GST Intra State<br>"
                    gstIntraState += "<table id=itemTable width='100%' cellpadding=3 border=1>"
                    gstIntraState += "<tr style='background:#e3edff; color:black;'>"
                    gstIntraState += "<th>PARTICULARS"
                    gstIntraState += "<th>INVOICE NUMBER"
                    gstIntraState += "<th>INVOICE DATE"
                    gstIntraState += "<th>INVOICE VALUE"
                    gstIntraState += "<th>TAXABLE VALUE"
                    gstIntraState += "</tr>"
                    cOutwardSupplies_intrastate = 0

                    ' nongstInterState holds the type-0 vouchers and is listed under the "GST
                    ' Intra State" heading. nongstIntraState holds the type-1 vouchers, under "GST
                    ' Inter State".
                    For Each vchId As Object In nongstInterState.Keys
                        Dim vchDetails As AppGSTPortal.StructITC = nongstInterState(vchId)
                        gstIntraState += "<tr>"
                        gstIntraState += "<td>" & vchDetails.Particulars
                        gstIntraState += "<td><a href='bk://v_id?" & vchDetails.vchId & "'>" & vchDetails.vchNo
                        gstIntraState += "<td>" & vchDetails.vchDate
                        gstIntraState += "<td align=right>" & vchDetails.vchValue
                        gstIntraState += "<td align=right>" & vchDetails.vchTaxableValue
                        gstIntraState += "</tr>"

                        cOutwardSupplies_intrastate += vchDetails.vchValue
                    Next
                    gstIntraState += "<tr>"
                    gstIntraState += "<th colspan='3' style='text-align:left'>Total"
                    gstIntraState += "<th style='text-align:right'>" & cOutwardSupplies_intrastate
                    gstIntraState += "</tr>"
                    gstIntraState += "</table>"

                    nongstIntraState_html = ""
                    nongstIntraState_html += "<a name='nonGstInterState'>"
                    nongstIntraState_html += "NONGST INTRASTATE<br>"
                    nongstIntraState_html += "<table id=itemTable width='100%' cellpadding=3 border=1>"
                    nongstIntraState_html += "<tr style='background:#e3edff; color:black;'>"
                    nongstIntraState_html += "<th>PARTICULARS"
                    nongstIntraState_html += "<th>INVOICE NUMBER"
                    nongstIntraState_html += "<th>INVOICE DATE"
                    nongstIntraState_html += "<th>INVOICE VALUE"
                    nongstIntraState_html += "</tr>"
                    cOutwardSupplies_intrastate = 0

                    ' intrastate_assesseSales (nature 3, type 1) is listed under "NONGST
                    ' INTRASTATE". intrastate_unregisteredSales (nature 3, type 0) is listed under
                    ' "NONGST INTERSTATE".
                    For Each vchId As Object In intrastate_assesseSales.Keys
                        Dim vchDetails As AppGSTPortal.StructITC = intrastate_assesseSales(vchId)
                        nongstIntraState_html += "<tr>"
                        nongstIntraState_html += "<td>" & vchDetails.Particulars
                        nongstIntraState_html += "<td><a href='bk://v_id?" & vchDetails.vchId & "'>" & vchDetails.vchNo
                        nongstIntraState_html += "<td>" & vchDetails.vchDate
                        nongstIntraState_html += "<td align=right>" & vchDetails.vchValue
                        nongstIntraState_html += "</tr>"

                        cOutwardSupplies_intrastate += vchDetails.vchValue
                    Next
                    nongstIntraState_html += "<tr>"
                    ' Three spanned cells plus the invoice total fill the four header columns.
                    nongstIntraState_html += "<th colspan='3' style='text-align:left'>Total"
                    nongstIntraState_html += "<th style='text-align:right'>" & cOutwardSupplies_intrastate
                    nongstIntraState_html += "</tr>"
                    nongstIntraState_html += "</table>"

                    nongstInterState_html = ""
                    nongstInterState_html += "<a name='nonGstIntraState'>"
                    nongstInterState_html += "NONGST INTERSTATE<br>"
                    nongstInterState_html += "<table id=itemTable width='100%' cellpadding=3 border=1>"
                    nongstInterState_html += "<tr style='background:#e3edff; color:black;'>"
                    nongstInterState_html += "<th>PARTICULARS"
                    nongstInterState_html += "<th>INVOICE NUMBER"
                    nongstInterState_html += "<th>INVOICE DATE"
                    nongstInterState_html += "<th>INVOICE VALUE"
                    nongstInterState_html += "</tr>"
                    cOutwardSupplies_intrastate = 0

                    For Each vchId As Object In intrastate_unregisteredSales.Keys
                        Dim vchDetails As AppGSTPortal.StructITC = intrastate_unregisteredSales(vchId)
                        nongstInterState_html += "<tr>"
                        nongstInterState_html += "<td>" & vchDetails.Particulars
                        nongstInterState_html += "<td><a href='bk://v_id?" & vchDetails.vchId & "'>" & vchDetails.vchNo
                        nongstInterState_html += "<td>" & vchDetails.vchDate
                        nongstInterState_html += "<td align=right>" & vchDetails.vchValue
                        nongstInterState_html += "</tr>"

                        cOutwardSupplies_intrastate += vchDetails.vchValue
                    Next
                    nongstInterState_html += "<tr>"
                    nongstInterState_html += "<th colspan='3' style='text-align:left'>Total"
                    nongstInterState_html += "<th style='text-align:right'>" & cOutwardSupplies_intrastate
                    nongstInterState_html += "</tr>"
                    nongstInterState_html += "</table>"

                    Dim inward_sup As New Hashtable
                    ' inward_sup is added as an empty Hashtable.
                    gstr3b_json.Add("inward_sup", inward_sup)
                    Dim intr_details As New Hashtable
                    intr_details.Add("iamt", 0)
                    intr_details.Add("camt", 0)
                    intr_details.Add("samt", 0)
                    intr_details.Add("csamt", 0)
                    ' intr_ltfee holds intr_details, with four zero amounts, and an empty
                    ' ltfee_details.
                    Dim intr_ltfee As New Hashtable
                    intr_ltfee.Add("intr_details", intr_details)
                    Dim ltfee_details As New Hashtable
                    intr_ltfee.Add("ltfee_details", ltfee_details)
                    ' Added last. With the earlier keys, the return holds gstin, ret_period,
                    ' sup_details, itc_elg, inward_sup and intr_ltfee.
                    gstr3b_json.Add("intr_ltfee", intr_ltfee)
                    ' eReturn defaults to True, so a caller that wants only the HTML must pass
                    ' False. The file goes to the current user's Desktop folder under a fixed
                    ' name. The message appears only when writeToFileGeneric returns True; a False
                    ' result shows nothing.
                    If eReturn Then
                        If AppExportImport.writeToFileGeneric(AppExportImport.createJson(gstr3b_json), Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Desktop), "123_GSTR3B.json")) Then
                            ' MsgBox is modal, so the method waits here until the user closes it,
                            ' before the verification text is added.
                            MsgBox("File has been saved on Desktop.", MsgBoxStyle.Information, "Operation Success")
                        End If
                    End If

                    ' The verification text ends the report body on the reader path; the closing
                    ' body and html tags follow after the inner block.
                    reportHtml += "<br><br>"
                    reportHtml += "Verification (by Authorised signatory)"

                    reportHtml += "<br>I hereby solemnly affirm and declare that the information given herein above is true and correct to the best of my knowledge and belief and nothing has been concealed there from."
                End If
            Catch ex As Exception
                ' The exception is logged and not rethrown. Control falls through, so the caller
                ' still gets the HTML built so far, with the closing tags appended.
                logger.writeExceptionToLogFile(ex, "Unable to fetch AccountDetails", "Operation Failed")
            End Try

            ' Only closing tags are appended; this method writes no opening html or body tag.
            reportHtml += "</body></html>"
            logger.writetolog("exiting - fetchAccountDetails()", False, False)

            Return reportHtml
        Catch ex As Exception
            ' Reached when creating the logger or writing the exit log line fails. Nothing is
            ' logged and the caller gets "".
            Return ""
        End Try
    End Function

End Class
