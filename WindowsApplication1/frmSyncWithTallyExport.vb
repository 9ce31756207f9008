' Builds XML import files for an external accounting package from the local SQLite books and
' writes them to the Desktop as ledgers.xml, items.xml or vouchers.xml, one per export button.
' Each button handler calls one generator (genrateLedgerXml, genrateItemXml, genrateVouchersXml).
' The generator opens AppDataHelper, walks query results and asks small builder functions for one
' TALLYMESSAGE block per record. The blocks are joined, wrapped between xmlHeader and xmlFooter
' and passed through an ampersand-escaping pass before the file is written. Field values are
' cleaned by removeSpecialChar first, so the ampersand pass has to run after the builders and
' exactly once on any given text.
Imports System.IO
Imports System.Data.SQLite
''' <summary>
''' Tool form whose load-time permission check decides whether it stays open. Each generator reports
''' its progress in lblStatus while it runs.
''' </summary>
Public Class frmSyncWithTallyExport
    ''' <summary>
    ''' Shared logger: every Catch block in the form sends its exception here, with localized
    ''' lead-in and closing text and the caption Operation Failed.
    ''' </summary>
    Private o As New LogFile
    ''' <summary>
    ''' Handles both the menu item and the toolbar button. The form is hidden, closed and disposed
    ''' in that order, so nothing on it is usable once this returns.
    ''' </summary>
    Private Sub QuitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles QuitToolStripMenuItem.Click, quitToolbarButton.Click
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Opens a help page through AppReports.displayInIE.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim report As New AppReports
        report.displayInIE("https://youtu.be/jPw5x4DvwHE?t=1m39s")
    End Sub

    ''' <summary>
    ''' Permission is checked against the form's Name before any setup. On refusal the form hides
    ''' and closes, and Dispose is posted through BeginInvoke so it runs after this Load handler has
    ''' returned rather than inside it.
    ''' </summary>
    Private Sub frmSyncWithTallyExport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If AppUserPermissions.checkPermisions(Me.Name, "", "", "", True) = False Then
            Me.Hide()
            Me.Close()
            Me.BeginInvoke(New MethodInvoker(AddressOf Dispose))
        Else
            loadControlsLanguage(Me)
            ' The date pickers copy MinDate, MaxDate and Value from the main menu's pickers. The
            ' limits are set before Value, so the copied value is checked against the new range
            ' and not the designer defaults.
            With frmNewMainMenu
                calFromDate.MinDate = .calFromDate.MinDate
                calFromDate.MaxDate = .calFromDate.MaxDate
                calFromDate.Value = .calFromDate.Value
                calToDate.MinDate = .calToDate.MinDate
                calToDate.MaxDate = .calToDate.MaxDate
                calToDate.Value = .calToDate.Value
            End With
            ' Cleared here because every generator writes its per-record progress into this label.
            lblStatus.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Enter moves focus forward and Shift+Enter moves it back, wrapping at either end. Modifiers
    ''' is compared for equality, so Ctrl+Shift+Enter misses the first branch and moves forward like
    ''' plain Enter.
    ''' </summary>
    Private Sub cal_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles calToDate.KeyDown, calFromDate.KeyDown
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, False, True, True, True)
        ElseIf (e.KeyCode = Keys.Enter) Then
            Me.SelectNextControl(sender, True, True, True, True)
        End If
    End Sub
    ''' <summary>
    ''' Opening half of the import envelope: everything up to the open REQUESTDATA element, which
    ''' the TALLYMESSAGE blocks then fill. It asks for the All Masters report with a fixed company
    ''' name, and the voucher export reuses the same header.
    ''' </summary>
    Private Function xmlHeader() As String
        Dim exportXml As String = ""
        exportXml = "<ENVELOPE>
<HEADER>
<TALLYREQUEST>Import Data</TALLYREQUEST>
</HEADER>
<BODY>
<IMPORTDATA>
<REQUESTDESC>
<REPORTNAME>All Masters</REPORTNAME>
<STATICVARIABLES>
<SVCURRENTCOMPANY>Test Import</SVCURRENTCOMPANY>
</STATICVARIABLES>
</REQUESTDESC>
<REQUESTDATA>"
        Return exportXml
    End Function
    ''' <summary>
    ''' Closes REQUESTDATA, IMPORTDATA, BODY and ENVELOPE in the reverse order of xmlHeader. The two
    ''' only make a well-formed document when used as a pair around the body.
    ''' </summary>
    Private Function xmlFooter() As String
        Dim exportXml As String = ""
        exportXml = "</REQUESTDATA>
</IMPORTDATA>
</BODY>
</ENVELOPE>"
        Return exportXml
    End Function
    ''' <summary>
    ''' Reads every account_detail row, turns each into one ledger block and writes the wrapped
    ''' document to the Desktop as fileName.xml. TotalAccountCount is ByRef, counts the rows read
    ''' and is reset to 0 on any exception. Returns True only when at least one row was read and the
    ''' file write succeeded. With no rows it shows a localized notice, returns False and writes no
    ''' file.
    ''' </summary>
    Private Function genrateLedgerXml(ByVal fileName As String, ByRef TotalAccountCount As Integer) As Boolean
        Dim result As Boolean = False
        Dim exportXml As String = ""
        Dim tempXml As String = ""
        TotalAccountCount = 0
        Dim db As New AppDataHelper
        Try
            ' openDatabase has to run before selectFromDatabase fills reader. The Finally below
            ' closes the connection whatever happens, including when Read or a column lookup
            ' throws.
            db.openDatabase("")
            Dim reader As SQLiteDataReader = Nothing
            db.selectFromDatabase("SELECT * FROM account_detail;", reader, Nothing)
            While reader.Read
                Dim aName As String = reader("aname").ToString
                Dim addLine1 As String = reader("address").ToString
                Dim addLine2 As String = reader("address2").ToString
                Dim pincode As String = reader("pincode").ToString
                Dim countryName As String = reader("country").ToString
                ' The remarks column travels as partyGstin and ends up in the sundry block's
                ' GSTREGISTRATIONTYPE and VATDEALERTYPE elements. The tax_regn column becomes
                ' PARTYGSTIN.
                Dim partyGstin As String = reader("remarks").ToString
                Dim grpName As String = reader("a_type").ToString
                Dim gstin As String = reader("tax_regn").ToString
                Dim stateName As String = reader("state").ToString
                ' When the account has no stored state, one is looked up from the second address
                ' line through returnStateCode and returnOnlyStateGivenStateCode. Only the sundry
                ' block writes it, as LEDSTATENAME.
                If stateName = "" Then
                    stateName = returnOnlyStateGivenStateCode(returnStateCode(addLine2))
                End If
                Dim openingBal As Decimal = 0
                ' An op_bal that is null or does not parse leaves openingBal at 0. Type d flips
                ' the sign, so an op_bal of 500 with type d is exported as -500, and any other
                ' type keeps 500.
                Decimal.TryParse(reader("op_bal").ToString, openingBal)
                If reader("type").ToString = "d" Then openingBal = openingBal * -1
                Dim ifscCode As String = reader("detail3").ToString
                Dim bankName As String = reader("detail2").ToString
                Dim accNo As String = reader("detail1").ToString
                Dim dateCreated As String = reader("date_created").ToString
                TotalAccountCount += 1
                ' DoEvents lets the status label repaint between rows, because the whole export
                ' runs on the UI thread. It also lets other handlers on this form run in the
                ' middle of an export.
                Application.DoEvents()
                lblStatus.Text = "Processing record (" & TotalAccountCount & "): " & aName
                ' Sundry Debtors and Sundry Creditors get the full party block with address, GSTIN
                ' and bank details. Every other group gets the shorter block, which carries tax
                ' parameters only for Duties & Taxes.
                If (grpName = "Sundry Debtors" Or grpName = "Sundry Creditors") Then
                    tempXml = ""
                    tempXml = createTallyLedgerSundryAccXml(aName, addLine1, addLine2, pincode, countryName, partyGstin, grpName, gstin, stateName, openingBal, ifscCode, bankName, accNo)
                Else
                    Dim taxRate As String = ""
                    Dim taxType As String = ""
                    Dim dutyHead As String = ""
                    Dim dutyType As String = ""
                    Dim subTaxType As String = ""
                    Dim arrTaxParam As New ArrayList

                    ' For tax ledgers the rate comes from db.getTaxPercentage by ledger name, and
                    ' a value that does not parse becomes 0. The name decides the tax kind: GST if
                    ' it contains GST@ or cess@ (cess in any case), otherwise VAT, then CST,
                    ' otherwise a plain Sales Tax duty.
                    If grpName = "Duties & Taxes" Then
                        Dim percentageString As String = db.getTaxPercentage(aName)
                        Dim percentageDecimal As Decimal = 0
                        Decimal.TryParse(percentageString, percentageDecimal)
                        If (aName.Contains("GST@") OrElse aName.ToLower.Contains("cess@")) Then
                            taxType = "<TAXTYPE>GST</TAXTYPE>" & vbNewLine
                            ' The heads are tested in this order. So a name like CGST@9% misses
                            ' IGST@, SGST@ and UTGST@ and lands on Central Tax. A name such as
                            ' GST@18 matches none of the five heads and leaves dutyHead empty.
                            If aName.Contains("IGST@") Then
                                dutyHead = "<GSTDUTYHEAD>Integrated Tax</GSTDUTYHEAD>" & vbNewLine
                            ElseIf aName.Contains("SGST@") Then
                                dutyHead = "<GSTDUTYHEAD>State Tax</GSTDUTYHEAD>" & vbNewLine
                            ElseIf aName.Contains("UTGST@") Then
                                dutyHead = "<GSTDUTYHEAD>UT Tax</GSTDUTYHEAD>" & vbNewLine
                            ElseIf aName.Contains("CGST@") Then
                                dutyHead = "<GSTDUTYHEAD>Central Tax</GSTDUTYHEAD>" & vbNewLine
                            ElseIf aName.ToLower.Contains("cess@") Then
                                dutyHead = "<GSTDUTYHEAD>Cess</GSTDUTYHEAD>" & vbNewLine
                            End If
                        ElseIf (aName.ToLower.Contains("vat") OrElse aName.ToLower.Contains("v.a.t")) OrElse aName.ToLower.Contains("value") Then
                            taxType = "<TAXTYPE>VAT</TAXTYPE>" & vbNewLine
                            dutyType = "<BASICTYPEOFDUTY>On VAT Rate</BASICTYPEOFDUTY>" & vbNewLine
                            subTaxType = "<SUBTAXTYPE>Output VAT</SUBTAXTYPE>" & vbNewLine
                        ElseIf (aName.ToLower.Contains("cst") OrElse aName.ToLower.Contains("c.s.t")) OrElse aName.ToLower.Contains("central") Then
                            taxType = "<TAXTYPE>CST</TAXTYPE>" & vbNewLine
                            dutyType = "<BASICTYPEOFDUTY>Sales Tax</BASICTYPEOFDUTY>" & vbNewLine
                        Else
                            dutyType = "<BASICTYPEOFDUTY>Sales Tax</BASICTYPEOFDUTY>" & vbNewLine
                        End If
                        ' A stored percentage of 18 gives
                        ' <RATEOFTAXCALCULATION>18</RATEOFTAXCALCULATION>. An unparsable one gives
                        ' 0.
                        taxRate = "<RATEOFTAXCALCULATION>" & percentageDecimal & "</RATEOFTAXCALCULATION>" & vbNewLine
                        ' The tags are written in the order they are added here (rate, tax type,
                        ' duty head, duty type, sub-type), because
                        ' createTallyLedgerXMLForOtherAccXml joins the list as it stands. Empty
                        ' entries contribute nothing.
                        arrTaxParam.Add(taxRate)
                        arrTaxParam.Add(taxType)
                        arrTaxParam.Add(dutyHead)
                        arrTaxParam.Add(dutyType)
                        arrTaxParam.Add(subTaxType)
                    End If
                    tempXml = ""
                    ' The creation date loses its hyphens here. Only the Bank A/Cs branch of the
                    ' builder writes it, as STARTINGFROM.
                    tempXml = createTallyLedgerXMLForOtherAccXml(aName, grpName, openingBal, dateCreated.Replace("-", ""), arrTaxParam)
                End If
                ' Each block is preceded by a newline. The blocks stay unescaped until the whole
                ' document is assembled below.
                If tempXml <> "" Then exportXml &= vbNewLine & tempXml
            End While
            ' An empty table is not treated as an error, but it produces no file and the caller
            ' shows no success message.
            If TotalAccountCount > 0 Then
                result = True
            Else
                result = False
                MsgBox(convertToSecondryLanguage("1366"), MsgBoxStyle.Information, _msgBoxOperationSuccess)
            End If
        Catch ex As Exception
            result = False
            TotalAccountCount = 0
            o.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
        ' The write step runs only after the reader loop succeeded. Result is set False first, so
        ' an exception while wrapping or writing still makes the function return False.
        If exportXml <> "" And result = True Then
            Try
                result = False
                exportXml = xmlHeader() & exportXml & vbNewLine & xmlFooter()
                ' Must run once, on the finished document, after every field has gone through
                ' removeSpecialChar. Every & becomes &amp;, then the four entity forms are
                ' restored. A value that already held one of those four sequences therefore passes
                ' through as that entity.
                exportXml = exportXml.Replace("&", "&amp;")
                exportXml = exportXml.Replace("&amp;#4;", "&#4;")
                exportXml = exportXml.Replace("&amp;#34;", "&#34;")
                exportXml = exportXml.Replace("&amp;lt;", "&lt;")
                exportXml = exportXml.Replace("&amp;gt;", "&gt;")
                ' The file always goes to the current user's Desktop under the given name plus
                ' .xml. WriteAllText replaces any earlier export of the same name.
                Dim filePath As String = Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\" & fileName & ".xml"
                If Not File.Exists(filePath) Then File.Create(filePath).Dispose()
                File.WriteAllText(filePath, exportXml)
                result = True
            Catch ex As Exception
                result = False
                TotalAccountCount = 0
                o.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
            End Try
        End If
        Return result
    End Function
    ''' <summary>
    ''' Fills a fixed ledger template with String.Format. Index 0, the cleaned name, appears four
    ''' times: ledger NAME, MAILINGNAME, NAME and PAYMENTFAVOURING. Index 3 is an empty argument the
    ''' template never uses, so the remaining values stay at indexes 4 to 13; removing it would
    ''' shift every later tag. Only the name, both address lines, the bank name and the account
    ''' number go through removeSpecialChar. The other values are inserted as given.
    ''' </summary>
    Private Function createTallyLedgerSundryAccXml(ByVal name As String, ByVal addLine1 As String, ByVal addLine2 As String, ByVal pincode As String, ByVal countryName As String, ByVal gstRegistrationType As String, ByVal grpName As String, ByVal gstin As String, ByVal stateName As String, ByVal openingBal As Decimal, ByVal ifscCode As String, ByVal bankName As String, ByVal accNo As String) As String
        Dim _xml As String = ""
        ' The literal &#4; in SERVICECATEGORY survives the later ampersand pass only because that
        ' pass restores &amp;#4; to &#4;.
        _xml = String.Format("<TALLYMESSAGE xmlns:UDF=" & Chr(&H22) & " TallyUDF" & Chr(&H22) & ">
<LEDGER NAME=" & Chr(&H22) & " {0}" & Chr(&H22) & " RESERVEDNAME=" & Chr(&H22) & Chr(&H22) & ">
<ADDRESS.LIST TYPE=" & Chr(&H22) & " String" & Chr(&H22) & ">
<ADDRESS>{1}</ADDRESS>
<ADDRESS>{2}</ADDRESS> 
</ADDRESS.LIST>
<MAILINGNAME.LIST TYPE=" & Chr(&H22) & " String" & Chr(&H22) & ">
<MAILINGNAME>{0}</MAILINGNAME>
</MAILINGNAME.LIST>
<OLDAUDITENTRYIDS.LIST TYPE=" & Chr(&H22) & " Number" & Chr(&H22) & ">
<OLDAUDITENTRYIDS>-1</OLDAUDITENTRYIDS>
</OLDAUDITENTRYIDS.LIST>
<PINCODE>{4}</PINCODE>
<COUNTRYNAME>{5}</COUNTRYNAME>
<GSTREGISTRATIONTYPE>{6}</GSTREGISTRATIONTYPE>
<VATDEALERTYPE>{6}</VATDEALERTYPE>
<PARENT>{7}</PARENT>
<TAXCLASSIFICATIONNAME/>
<TAXTYPE>Others</TAXTYPE>
<COUNTRYOFRESIDENCE>{5}</COUNTRYOFRESIDENCE>
<GSTTYPE/>
<APPROPRIATEFOR/>
<PARTYGSTIN>{8}</PARTYGSTIN>
<GSTNATUREOFSUPPLY/>
<SERVICECATEGORY>&#4; Not Applicable</SERVICECATEGORY>
<EXCISELEDGERCLASSIFICATION/>
<EXCISEDUTYTYPE/>
<EXCISENATUREOFPURCHASE/>
<LEDGERFBTCATEGORY/>
<LEDSTATENAME>{9}</LEDSTATENAME>
<ISBILLWISEON>Yes</ISBILLWISEON>
<ASORIGINAL>Yes</ASORIGINAL>
<ISCHEQUEPRINTINGENABLED>Yes</ISCHEQUEPRINTINGENABLED>
<ISPARTYEXEMPTED>No</ISPARTYEXEMPTED>
<ISSEZPARTY>No</ISSEZPARTY>
<OPENINGBALANCE>{10}</OPENINGBALANCE>
<GSTDETAILS.LIST></GSTDETAILS.LIST>
<LANGUAGENAME.LIST>
<NAME.LIST TYPE=" & Chr(&H22) & " String" & Chr(&H22) & ">
<NAME>{0}</NAME>
</NAME.LIST>
</LANGUAGENAME.LIST>
<PAYMENTDETAILS.LIST>
<IFSCODE>{11}</IFSCODE>
<BANKNAME>{12}</BANKNAME>
<ACCOUNTNUMBER>{13}</ACCOUNTNUMBER>
<PAYMENTFAVOURING>{0}</PAYMENTFAVOURING>
<TRANSACTIONNAME>Primary</TRANSACTIONNAME>
<SETASDEFAULT>No</SETASDEFAULT>
<DEFAULTTRANSACTIONTYPE>Inter Bank Transfer</DEFAULTTRANSACTIONTYPE>
</PAYMENTDETAILS.LIST>
</LEDGER>
</TALLYMESSAGE>", removeSpecialChar(name), removeSpecialChar(addLine1), removeSpecialChar(addLine2), "", pincode, countryName, gstRegistrationType, grpName, gstin, stateName, openingBal, ifscCode, removeSpecialChar(bankName), removeSpecialChar(accNo))
        Return _xml
    End Function
    ''' <summary>
    ''' Maps the local account type to a parent group name. Any type not listed in the Select Case
    ''' is passed through unchanged as the parent. Purchase and sales ledgers and their return types
    ''' also get a Goods supply type and AFFECTSSTOCK Yes.
    ''' </summary>
    Private Function createTallyLedgerXMLForOtherAccXml(ByVal aName As String, ByVal aType As String, ByVal opBal As Decimal, ByVal dateCreated As String, ByVal arrParam As ArrayList) As String
        Dim _xml As String = ""
        Dim strGstTaxType As String = ""
        Dim strAffectStock As String = ""
        Dim strStartFrom As String = ""
        Dim parentGrp As String = aType
        Select Case aType
            Case "Purchases A/C"
                parentGrp = "Purchase Accounts"
                strGstTaxType = "<GSTTYPEOFSUPPLY>Goods</GSTTYPEOFSUPPLY>" & vbNewLine
                strAffectStock = "<AFFECTSSTOCK>Yes</AFFECTSSTOCK>" & vbNewLine
            Case "Sales A/C"
                parentGrp = "Sales Accounts"
                strGstTaxType = "<GSTTYPEOFSUPPLY>Goods</GSTTYPEOFSUPPLY>" & vbNewLine
                strAffectStock = "<AFFECTSSTOCK>Yes</AFFECTSSTOCK>" & vbNewLine
            Case "Sales Return"
                parentGrp = "Sales Accounts"
                strGstTaxType = "<GSTTYPEOFSUPPLY>Goods</GSTTYPEOFSUPPLY>" & vbNewLine
                strAffectStock = "<AFFECTSSTOCK>Yes</AFFECTSSTOCK>" & vbNewLine
                ' Return accounts flip the sign once more, on top of the caller's type-d flip. An
                ' op_bal of 200 with type d reaches here as -200 and is written as 200.
                opBal = -1 * opBal
            Case "Purchases Return"
                parentGrp = "Purchase Accounts"
                strGstTaxType = "<GSTTYPEOFSUPPLY>Goods</GSTTYPEOFSUPPLY>" & vbNewLine
                strAffectStock = "<AFFECTSSTOCK>Yes</AFFECTSSTOCK>" & vbNewLine
                opBal = -1 * opBal
            Case "Bank A/Cs"
                parentGrp = "Bank Accounts"
                ' dateCreated arrives with its hyphens already removed by the caller.
                strStartFrom = "<STARTINGFROM>" & dateCreated & "</STARTINGFROM>" & vbNewLine
            Case "Capital A/C"
                parentGrp = "Capital Account"
            Case "Direct Income"
                parentGrp = "Direct Incomes"
            Case "Indirect Income"
                parentGrp = "Indirect Incomes"
            Case "Bank OD A/C"
                parentGrp = "Bank OD A/c"
            Case "Misc. Expenses"
                parentGrp = "Misc. Expenses (ASSET)"
            Case "Misc. Income"
                parentGrp = "Indirect Incomes"
            Case "Deposits (Assets)"
                parentGrp = "Deposits (Asset)"
            Case "Loans & Advances"
                parentGrp = "Loans & Advances (Asset)"
            Case "Duties & Taxes"
                parentGrp = "Duties & Taxes"
        End Select
        Dim strParam As String = ""
        ' arrParam is empty for non-tax ledgers, which gives an empty string. For tax ledgers the
        ' five pieces are joined in list order.
        For Each strParameter As Object In arrParam
            strParam &= strParameter
        Next
        ' The optional tag strings are concatenated into the format string itself, so only {0} to
        ' {2} are placeholders. Any brace inside those strings would be read by String.Format as a
        ' placeholder.
        _xml = String.Format("<TALLYMESSAGE xmlns:UDF=" & Chr(&H22) & " TallyUDF" & Chr(&H22) & ">
<LEDGER NAME=" & Chr(&H22) & " {0}" & Chr(&H22) & " RESERVEDNAME=" & Chr(&H22) & Chr(&H22) & ">
<PARENT>{1}</PARENT>
<OPENINGBALANCE>{2}</OPENINGBALANCE>
<LANGUAGENAME.LIST>
<NAME.LIST TYPE=" & Chr(&H22) & " String" & Chr(&H22) & ">
<NAME>{0}</NAME>
</NAME.LIST>
</LANGUAGENAME.LIST>
" & strGstTaxType & strAffectStock & strStartFrom & strParam & "</LEDGER>
</TALLYMESSAGE>", removeSpecialChar(aName), parentGrp, opBal)
        Return _xml
    End Function


    ''' <summary>
    ''' Makes two passes over one connection. First every unit of measure is validated and turned
    ''' into a UNIT block; then every item and service becomes a STOCKITEM block. The two ByRef
    ''' counters report units and items, and both are reset on exceptions. A validation failure
    ''' shows a localized message and returns False at once, before any file is written. The Finally
    ''' still closes the database, because a Return inside Try runs it.
    ''' </summary>
    Private Function genrateItemXml(ByVal fileName As String, ByRef totalUomCount As Integer, ByRef totalItemCount As Integer) As Boolean
        Dim result As Boolean = False
        Dim uomExportXml As String = ""
        Dim xml1 As String = ""
        Dim xml2 As String = ""
        Dim xml3 As String = ""
        Dim xml4 As String = ""
        Dim xml5 As String = ""
        Dim exportXmlFooter As String = ""
        Dim tempXml As String = ""
        totalItemCount = 0
        totalUomCount = 0
        Dim db As New AppDataHelper
        Try
            tempXml = ""
            db.openDatabase("")
            Dim reader As SQLiteDataReader = Nothing

            Dim arrSymbolName As New ArrayList
            ' uqc is coalesced to an empty string, so a null gives an empty GSTREPUOM element.
            db.selectFromDatabase("select units_name,symbol,ifnull(uqc,'') as uqc  from units_measure;", reader, Nothing)
            While (reader.Read())
                Dim unitName As String = reader("units_name").ToString()
                Dim symbol As String = reader("symbol").ToString()
                Dim uqc As String = reader("uqc").ToString()

                ' Each unit is checked in order. The symbol must differ from the unit name and may
                ' contain no digits, punctuation or spaces. The unit name, after its digits are
                ' spelled out and its punctuation removed, must then pass the same character
                ' check. For example, symbol kg with name Kilo Gram passes, and the name becomes
                ' KiloGram; symbol kg. fails on the period.
                If symbol = unitName Then
                    MsgBox(String.Format(convertToSecondryLanguage("1367"), symbol))
                    uomExportXml = ""
                    result = False
                    Return result
                ElseIf containSpecialCharacters(symbol) Then
                    MsgBox(String.Format(convertToSecondryLanguage("1368"), symbol))
                    uomExportXml = ""
                    result = False
                    Return result
                Else
                    ' unitName is ByRef, so the cleaned name replaces the original. The duplicate
                    ' check and ORIGINALNAME both use the cleaned name.
                    removeSpecialAndNumricCharacters(unitName)
                    If containSpecialCharacters(unitName) Then
                        MsgBox(String.Format(convertToSecondryLanguage("1369"), unitName))
                        uomExportXml = ""
                        result = False
                        Return result
                    End If
                End If
                ' arrSymbolName holds the symbols and the cleaned names of all earlier units. A
                ' new symbol that equals any earlier symbol or name is rejected, and so is a new
                ' name that equals any earlier one.
                For Each uomObject As Object In arrSymbolName
                    If uomObject = symbol Then
                        MsgBox(String.Format(convertToSecondryLanguage("1370"), symbol))
                        uomExportXml = ""
                        result = False
                        Return result
                    ElseIf uomObject = unitName Then
                        MsgBox(String.Format(convertToSecondryLanguage("1371"), unitName))
                        uomExportXml = ""
                        result = False
                        Return result
                    End If
                Next
                arrSymbolName.Add(symbol)
                arrSymbolName.Add(unitName)
                tempXml = ""
                tempXml = createTallyUnitOfMeasureXml(symbol, unitName, uqc)
                If tempXml <> "" Then
                    totalUomCount += 1
                    uomExportXml &= vbNewLine & tempXml
                End If
            End While
            reader = Nothing
            Dim query As String = ""
            totalItemCount = 0
            ' Item and service rows are unioned. Schemes are resolved through tax_group, units are
            ' joined for the symbol, and purchases rows with v_id -1 supply the rate, quantity and
            ' date. Per-head percentages are summed per item, and the outer case fills the gaps:
            ' IGST 18 alone gives CGST 9 and SGST 9, while CGST 9 alone gives IGST 18. itemValue
            ' is cost times units, negated: 10 × 5 gives -50. taxType is Exempt when there is no
            ' scheme, NIL when every rate is zero, CESS when any cess applies, otherwise GST.
            query = "select item,item_desc,sku,symbol,itemDate,cost_per_unit,units,(cost_per_unit*units*(-1))itemValue,additionalCess,typeOfSupply,
                    case when taxType<>'' then taxType  when (CGST+SGST+IGST+CESS)=0 then 'NIL' when CESS>0 then 'CESS' else 'GST' end as taxType,
                    case when CGST<>0 then CGST else IGST/2 end as CGST, 
                    case when SGST<>0 then SGST else IGST/2 end as SGST, 
                    case when IGST<>0 then IGST else CGST*2 end as IGST, 
                    CESS 
                    from (
                     select item,item_desc,sku,symbol,itemDate,cost_per_unit,taxType,additionalCess,typeOfSupply,avg(units)units,sum(CGST)CGST,sum(SGST)SGST,sum(IGST)IGST,sum(CESS)CESS
                     from(
                       select p.item, p.item_desc,ifnull(p.sku,'')sku, p.symbol, p.itemDate, p.cost_per_unit, p.units, p.additionalCess,p.typeOfSupply,
                       case when p.newSchema Like 'CGST%' then t.percentage else '' end as CGST, 
                       case when p.newSchema like 'SGST%' then t.percentage else '' end as SGST, 
                       case when p.newSchema like 'IGST%' then t.percentage else '' end as IGST, 
                       case when p.newSchema like 'cess%' then t.percentage else '' end as CESS, 
                       case when p.newSchema isnull then 'Exempt' else '' end as taxType 
                       from(
    	                    select i.item, ifnull(i.scheme_name,'')scheme_name,ifnull(i.item_desc,'')item_desc,i.sku,ifnull(um.symbol,'')symbol,i.typeOfSupply,
    	                    case when tg.scheme_name isnull then i.scheme_name else tg.scheme_name end as newSchema,replace(pur.date,'-','') as itemDate,
    	                    pur.cost_per_unit , pur.units , ifnull(i.additionalCess , '0.0') additionalCess
    						from (select item,ifnull(scheme_name,'')scheme_name,ifnull(item_desc,'') item_desc,sku,units_name, ifnull(additional_cess , '0.0') additionalCess,'Goods' typeOfSupply from item_measure
    							  union all
    							  select service_name as item,ifnull(scheme_name,'')scheme_name,ifnull(service_desc,'') item_desc,sku,units_name,'0.0' additionalCess,'Services' typeOfSupply  from service
    						      ) As i 
    	                    left Join tax_group As tg On i.scheme_name=tg.group_name 
    	                    left Join units_measure um on i.units_name=um.units_Name 
    	                    left Join (select item, cost_per_unit, units, date from purchases Where v_id = -1 GROUP BY item, cost_per_unit, units, date) pur on pur.item=i.item 
                        )p left join tax t On  t.scheme_Name=p.newSchema
                      )temp1
                     group by item,item_desc,sku,symbol,itemDate,cost_per_unit,taxType,additionalCess,typeOfSupply
                     ) Final"
            db.selectFromDatabase(query, reader, Nothing)
            While (reader.Read())
                totalItemCount += 1
                Dim itemName As String = reader("item").ToString()
                Dim itemDiscription As String = reader("item_desc").ToString()
                ' The symbol is also the NAME written for each unit in the first pass, so items
                ' and units refer to each other by symbol.
                Dim uqc As String = reader("symbol").ToString()
                Dim itemDate As String = reader("itemDate").ToString()
                Dim sku As String = reader("sku").ToString()
                ' The columns reach the builder in this order: units as the opening quantity,
                ' itemValue as the opening value, cost_per_unit as the rate and sku as HSNCODE.
                ' For 5 units of kg at 10, the block reads OPENINGBALANCE 5 kg, OPENINGVALUE -50
                ' and OPENINGRATE 10/kg.
                Dim openingBalance As String = reader("cost_per_unit").ToString()
                Dim openingValue As String = reader("units").ToString()
                Dim amount As String = reader("itemValue").ToString()
                Dim taxType As String = reader("taxType").ToString()
                Dim CGST As String = reader("CGST").ToString()
                Dim SGST As String = reader("SGST").ToString()
                Dim IGST As String = reader("IGST").ToString()
                Dim CESS As String = reader("CESS").ToString()
                Dim additionalCessAmt As Decimal = 0
                Dim typeOfSupply As String = reader("typeOfSupply").ToString()
                Decimal.TryParse(reader("additionalCess").ToString(), additionalCessAmt)
                Application.DoEvents()
                ' The unit count is added, so the numbering continues on from the first pass.
                lblStatus.Text = "Processing record (" & totalItemCount + totalUomCount & ") : " & itemName
                tempXml = ""
                ' Every item past number 52320 raises this localized notice before it is
                ' processed, and the export carries on.
                If totalItemCount > 52320 Then MsgBox(convertToSecondryLanguage("1372"))
                tempXml = createTallyItemXml(itemName, itemDiscription, typeOfSupply, uqc, openingValue, amount, openingBalance, itemDate, sku, taxType, CGST, SGST, IGST, CESS, additionalCessAmt, "20170102")
                ' Item blocks are escaped one at a time here, and the header and footer separately
                ' below, so no text goes through xmlStringReplacements twice. A second pass would
                ' turn &amp; into &amp;amp;.
                tempXml = xmlStringReplacements(tempXml)
                If tempXml <> "" Then
                    ' Blocks are spread over seven buffers by running count. Items 1 to 14,999
                    ' follow the units in uomExportXml; the next 15,000 each go into xml1 to xml5
                    ' in turn; the rest go into exportXmlFooter, which later also takes the
                    ' footer. Joining the buffers in that fixed order at write time keeps the
                    ' query order.
                    If totalItemCount < 15000 Then
                        uomExportXml &= vbNewLine & tempXml
                    ElseIf totalItemCount < 30000 Then
                        xml1 &= vbNewLine & tempXml
                    ElseIf totalItemCount < 45000 Then
                        xml2 &= vbNewLine & tempXml
                    ElseIf totalItemCount < 60000 Then
                        xml3 &= vbNewLine & tempXml
                    ElseIf totalItemCount < 75000 Then
                        xml4 &= vbNewLine & tempXml
                    ElseIf totalItemCount < 90000 Then
                        xml5 &= vbNewLine & tempXml
                    Else
                        exportXmlFooter &= vbNewLine & tempXml
                    End If
                End If
            End While
            ' Units alone or items alone are enough to count as success.
            If totalItemCount > 0 Or totalUomCount > 0 Then
                result = True
            Else
                result = False
                MsgBox(convertToSecondryLanguage("1366"), MsgBoxStyle.Information, _msgBoxOperationSuccess)
            End If
        Catch ex As Exception
            totalItemCount = 0
            totalUomCount = 0
            result = False
            o.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try


        ' uomExportXml gates the write: it is non-empty whenever any unit or any of the first
        ' items produced a block. The header and warehouse are prepended and the footer appended
        ' to the last buffer, so the file reads header, warehouse, units, items, footer.
        If uomExportXml <> "" And result = True Then
            Try
                result = False
                ' createTallyWarehouse supplies the Main Location godown that each item's batch
                ' allocation and each invoice inventory line names. It is written ahead of the
                ' items that refer to it.
                uomExportXml = xmlStringReplacements(xmlHeader() & createTallyWarehouse()) & vbNewLine & uomExportXml
                exportXmlFooter &= vbNewLine & xmlStringReplacements(xmlFooter())
                Dim filePath As String = Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\" & fileName & ".xml"
                If Not File.Exists(filePath) Then File.Create(filePath).Dispose()
                File.WriteAllText(filePath, uomExportXml & xml1 & xml2 & xml3 & xml4 & xml5 & exportXmlFooter)
                result = True
            Catch ex As Exception
                totalItemCount = 0
                totalUomCount = 0
                result = False
                o.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
            End Try
        End If
        Return result
    End Function
    ''' <summary>
    ''' Escapes every ampersand, then puts back the four entity forms this form writes itself:
    ''' &amp;#4;, &amp;#34;, &amp;lt; and &amp;gt;. For example, A &amp; B becomes A &amp;amp; B,
    ''' while &amp;#34; produced by removeSpecialChar comes out unchanged.
    ''' </summary>
    Private Function xmlStringReplacements(ByVal exportXML As String) As String
        exportXML = exportXML.Replace("&", "&amp;")
        exportXML = exportXML.Replace("&amp;#4;", "&#4;")
        exportXML = exportXML.Replace("&amp;#34;", "&#34;")
        exportXML = exportXML.Replace("&amp;lt;", "&lt;")
        exportXML = exportXML.Replace("&amp;gt;", "&gt;")
        Return exportXML
    End Function
    ''' <summary>
    ''' Replaces each digit, wherever it occurs, with the result of NumToWords.ConvertNumberToIND
    ''' for that digit. It then deletes every listed punctuation character and every space. Digits
    ''' go first, so the words they produce also pass through the deletion step. The change is made
    ''' to c_name in place through ByRef. In VB "\\" is a two-character string, so doubled
    ''' backslashes are removed before single ones.
    ''' </summary>
    Private Sub removeSpecialAndNumricCharacters(ByRef c_name As String)
        Dim numToWord As New NumToWords
        Dim numericArr As String() = {"1", "2", "3", "4", "5", "6", "7", "8", "9", "0"}
        For i As Integer = 0 To numericArr.Length - 1
            If c_name.Contains(numericArr(i)) Then
                c_name = c_name.Replace(numericArr(i), numToWord.ConvertNumberToIND(numericArr(i)))
            End If
        Next
        Dim specialCharArray As String() = {"_", "`", "~", "!", "@", "#", "$", "%", "^", "&", "*", "(", ")", "-", "+", "=", "{", "[", "]", "}", "\\", "|", ";", ":", "'", "\", "<", ",", ".", ">", "/", "?", " "}
        For i As Integer = 0 To specialCharArray.Length - 1
            If c_name.Contains(specialCharArray(i)) Then
                c_name = c_name.Replace(specialCharArray(i), "")
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns True as soon as any listed character appears anywhere in c_name, and False for an
    ''' empty string. The list is the removal list above plus the ten digits.
    ''' </summary>
    Private Function containSpecialCharacters(ByVal c_name As String) As Boolean
        Dim specialCharArray As String() = {"_", "`", "~", "!", "@", "#", "$", "%", "^", "&", "*", "(", ")", "-", "+", "=", "{", "[", "]", "}", "\\", "|", ";", ":", "'", "\", "<", ",", ".", ">", "/", "?", "1", "2", "3", "4", "5", "6", "7", "8", "9", "0", " "}
        For i As Integer = 0 To specialCharArray.Length - 1
            If c_name.Contains(specialCharArray(i)) Then
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Builds one simple unit whose NAME is the symbol and whose ORIGINALNAME is the cleaned unit
    ''' name. The values are concatenated without removeSpecialChar; the symbol has already been
    ''' refused if it holds any listed character. DECIMALPLACES is read from the main menu's
    ''' quantity decimal combo at call time.
    ''' </summary>
    Private Function createTallyUnitOfMeasureXml(ByVal symbol As String, ByVal unitName As String, ByVal uomCode As String) As String
        Dim _xml As String = ""
        _xml = "<TALLYMESSAGE xmlns:UDF=" & Chr(&H22) & "TallyUDF" & Chr(&H22) & ">
<UNIT NAME=" & Chr(&H22) & symbol & Chr(&H22) & " RESERVEDNAME=" & Chr(&H22) & Chr(&H22) & ">
<NAME>" & symbol & "</NAME>
<ORIGINALNAME>" & unitName & "</ORIGINALNAME>
<GSTREPUOM>" & uomCode & "</GSTREPUOM>
<ASORIGINAL>Yes</ASORIGINAL>
<ISGSTEXCLUDED>No</ISGSTEXCLUDED>
<ISSIMPLEUNIT>Yes</ISSIMPLEUNIT>
<DECIMALPLACES>" & frmNewMainMenu.cmbDecimalPlaceQty.Text & "</DECIMALPLACES>
</UNIT>
</TALLYMESSAGE>"
        Return _xml
    End Function
    ''' <summary>
    ''' taxType selects the GST sections. Exempt and NIL write only a TAXABILITY tag and leave out
    ''' every rate tag. Any other value writes the CGST, SGST and IGST rates and marks the item
    ''' Taxable. CESS also adds the cess rate, valued on value alone, or on value and quantity plus
    ''' an extra quantity-based rate block when additionalCessAmt is above zero.
    ''' </summary>
    Private Function createTallyItemXml(ByVal itemName As String, ByVal itemDiscription As String, ByVal typeOfSupply As String, ByVal baseUnit As String, ByVal openingBalance As String, ByVal openingValue As String, ByVal openingRate As String, ByVal itemDate As String, ByVal hsnCode As String, ByVal taxType As String, ByVal CGST As String, ByVal SGST As String, ByVal IGST As String, ByVal CESS As String, ByVal additionalCessAmt As Decimal, ByVal applicablefrom As String) As String
        Dim _xml As String = ""
        Dim taxRateXml As String = ""
        Dim taxabilityXml As String = ""
        Dim cgstDutyHeadXml As String = ""
        Dim sgstDutyHeadXml As String = ""
        Dim igstDutyHeadXml As String = ""
        Dim cessRateAndValuationTypeXml As String = ""
        Dim cessAadditionalRateAndValuationTypeXml As String = ""
        If taxType = "Exempt" Then
            taxabilityXml = "<TAXABILITY>Exempt</TAXABILITY>" & vbNewLine
        ElseIf taxType = "NIL" Then
            taxabilityXml = "<TAXABILITY>Nil Rated</TAXABILITY>" & vbNewLine
        Else
            cgstDutyHeadXml = "<GSTRATE>" & CGST & "</GSTRATE>" & vbNewLine
            sgstDutyHeadXml = "<GSTRATE>" & SGST & "</GSTRATE>" & vbNewLine
            igstDutyHeadXml = "<GSTRATE>" & IGST & "</GSTRATE>" & vbNewLine
            If taxType = "CESS" Then
                taxabilityXml = "<TAXABILITY>Taxable</TAXABILITY>" & vbNewLine
                If additionalCessAmt > 0 Then
                    cessRateAndValuationTypeXml = "<GSTRATEVALUATIONTYPE>Based on Value and Quantity</GSTRATEVALUATIONTYPE>" & vbNewLine & "<GSTRATE>" & CESS & "</GSTRATE>" & vbNewLine
                    cessAadditionalRateAndValuationTypeXml = "<RATEDETAILS.LIST>" & vbNewLine & "<GSTRATEDUTYHEAD>Cess On Qty</GSTRATEDUTYHEAD>" & vbNewLine & "<GSTRATEVALUATIONTYPE>Based on Quantity</GSTRATEVALUATIONTYPE>" & vbNewLine & "<GSTRATE> " & (Format(additionalCessAmt, decimalFormat)) & "</GSTRATE>" & vbNewLine & "</RATEDETAILS.LIST>" & vbNewLine
                Else
                    cessRateAndValuationTypeXml = "<GSTRATEVALUATIONTYPE>Based On Value</GSTRATEVALUATIONTYPE>" & vbNewLine & "<GSTRATE>" & CESS & "</GSTRATE>" & vbNewLine
                End If
            Else
                taxabilityXml = "<TAXABILITY>Taxable</TAXABILITY>" & vbNewLine
            End If
        End If

        ' Services skip both opening-stock sections through the IIf branches, so only Goods carry
        ' an opening quantity, value and rate, and for services the batch list is written empty.
        ' The second rate block's duty head follows My.Settings.ItemTable_SGSTTaxAccountLabel:
        ' SGST gives State Tax, anything else UT Tax. applicablefrom is concatenated in rather
        ' than being a placeholder, while {7}, the item date, becomes the batch MFDON.
        _xml = String.Format("<TALLYMESSAGE xmlns:UDF=" & Chr(&H22) & " TallyUDF" & Chr(&H22) & ">
<STOCKITEM NAME=" & Chr(&H22) & "{0}" & Chr(&H22) & " RESERVEDNAME=" & Chr(&H22) & Chr(&H22) & ">
<GSTAPPLICABLE>&#4; Applicable</GSTAPPLICABLE>
<DESCRIPTION>{1}</DESCRIPTION>
<GSTTYPEOFSUPPLY>{2}</GSTTYPEOFSUPPLY>
<COSTINGMETHOD>Avg. Cost</COSTINGMETHOD>
<VALUATIONMETHOD>Avg. Price</VALUATIONMETHOD>
<BASEUNITS>{3}</BASEUNITS>
" & IIf(typeOfSupply = "Goods", "<OPENINGBALANCE>{4} {3}</OPENINGBALANCE>
<OPENINGVALUE>{5}</OPENINGVALUE>
<OPENINGRATE>{6}/{3}</OPENINGRATE>
", "") & "<GSTDETAILS.LIST>
<APPLICABLEFROM>" & applicablefrom & "</APPLICABLEFROM>
<CALCULATIONTYPE>On Value</CALCULATIONTYPE>
<HSNCODE>{8}</HSNCODE>
<ISREVERSECHARGEAPPLICABLE>No</ISREVERSECHARGEAPPLICABLE>
<ISNONGSTGOODS>No</ISNONGSTGOODS>
<GSTINELIGIBLEITC>No</GSTINELIGIBLEITC>
<INCLUDEEXPFORSLABCALC>No</INCLUDEEXPFORSLABCALC>
" & taxabilityXml & "<STATEWISEDETAILS.LIST>
<STATENAME>&#4; Any</STATENAME>
<RATEDETAILS.LIST>
<GSTRATEDUTYHEAD>Central Tax</GSTRATEDUTYHEAD>
<GSTRATEVALUATIONTYPE>Based On Value</GSTRATEVALUATIONTYPE>
" & cgstDutyHeadXml & "</RATEDETAILS.LIST>
<RATEDETAILS.LIST>
" & IIf(My.Settings.ItemTable_SGSTTaxAccountLabel = "SGST", "<GSTRATEDUTYHEAD>State Tax</GSTRATEDUTYHEAD>" & vbNewLine, "<GSTRATEDUTYHEAD>UT Tax</GSTRATEDUTYHEAD>" & vbNewLine) & "<GSTRATEVALUATIONTYPE>Based On Value</GSTRATEVALUATIONTYPE>
" & sgstDutyHeadXml & "</RATEDETAILS.LIST>
<RATEDETAILS.LIST>
<GSTRATEDUTYHEAD>Integrated Tax</GSTRATEDUTYHEAD>
<GSTRATEVALUATIONTYPE>Based On Value</GSTRATEVALUATIONTYPE>
" & igstDutyHeadXml & "</RATEDETAILS.LIST>
<RATEDETAILS.LIST>
<GSTRATEDUTYHEAD>Cess</GSTRATEDUTYHEAD>
" & cessRateAndValuationTypeXml & "</RATEDETAILS.LIST>
<GSTSLABRATES.LIST> </GSTSLABRATES.LIST>
" & cessAadditionalRateAndValuationTypeXml & "
</STATEWISEDETAILS.LIST>
<TEMPGSTDETAILSLABRATES.LIST> </TEMPGSTDETAILSLABRATES.LIST>
</GSTDETAILS.LIST>
<LANGUAGENAME.LIST>
<NAME.LIST TYPE=" & Chr(&H22) & " String" & Chr(&H22) & ">
<NAME>{0}</NAME>
</NAME.LIST>
</LANGUAGENAME.LIST>
<BATCHALLOCATIONS.LIST>
" & IIf(typeOfSupply = "Goods", "<MFDON>{7}</MFDON>
<GODOWNNAME>Main Location</GODOWNNAME>
<BATCHNAME>Primary Batch</BATCHNAME>
<OPENINGBALANCE>{4} {3}</OPENINGBALANCE>
<OPENINGVALUE>{5}</OPENINGVALUE>
<OPENINGRATE>{6}/{3}</OPENINGRATE>
", "") & "</BATCHALLOCATIONS.LIST>
</STOCKITEM>
</TALLYMESSAGE>
", removeSpecialChar(itemName), removeSpecialChar(itemDiscription), typeOfSupply, baseUnit, openingBalance, openingValue, openingRate, itemDate, hsnCode)
        Return _xml
    End Function
    ''' <summary>
    ''' Returns the fixed Main Location godown block. String.Format is called with no arguments, so
    ''' the template has to stay free of braces.
    ''' </summary>
    Private Function createTallyWarehouse() As String
        Dim _xml As String = ""
        _xml = String.Format("<TALLYMESSAGE xmlns:UDF=" & Chr(&H22) & "TallyUDF" & Chr(&H22) & ">
<GODOWN NAME=" & Chr(&H22) & "Main Location" & Chr(&H22) & " RESERVEDNAME=" & Chr(&H22) & Chr(&H22) & ">
<ASORIGINAL>Yes</ASORIGINAL>
<ALTERID> 63</ALTERID>
<LANGUAGENAME.LIST>
<NAME.LIST TYPE=" & Chr(&H22) & "String" & Chr(&H22) & ">
<NAME>Main Location</NAME>
</NAME.LIST>
</LANGUAGENAME.LIST>
</GODOWN>
</TALLYMESSAGE>")
        Return _xml
    End Function

    ''' <summary>
    ''' Exports vouchers dated between startDate and endDate in two passes on one connection.
    ''' Contra, Journal, Receipt and Payment become accounting vouchers; Purchase, Sales, Sales
    ''' Return and Purchases Return become invoices. totoalVoucherCount runs across both passes.
    ''' Each voucher's entries come from further queries keyed on its v_id, and the voucher is
    ''' appended to exportXml only once it is complete.
    ''' </summary>
    Private Function genrateVouchersXml(ByVal fileName As String, ByRef totoalVoucherCount As Integer, ByVal startDate As String, ByVal endDate As String) As Boolean
        Dim result As Boolean = False
        Dim exportXml As String = ""
        Dim db As New AppDataHelper
        Try
            Dim tempXml As String = ""
            Dim query As String = ""
            db.openDatabase("")
            Dim reader As SQLiteDataReader = Nothing
            query = "select v_id,v_type,replace(date,'-','') v_date, narration v_narration,vch_no v_number, debit v_toLedgerName from vouchers where v_type in ('Contra','Journal','Receipt','Payment') and date between '" & startDate & "' and '" & endDate & "';"
            db.selectFromDatabase(query, reader, Nothing)
            totoalVoucherCount = 0
            While reader.Read
                totoalVoucherCount += 1
                Dim v_id As String = reader("v_id").ToString
                Dim v_type As String = reader("v_type").ToString
                Dim v_date As String = reader("v_date").ToString
                Dim v_narration As String = reader("v_narration").ToString
                Dim v_number As String = reader("v_number").ToString
                Dim v_toLedgerName As String = reader("v_toLedgerName").ToString
                Application.DoEvents()
                lblStatus.Text = "Processing record (" & totoalVoucherCount & ") : " & v_number
                ' The header opens the VOUCHER element and leaves it open. The entries are
                ' appended below, and the closing tags are added after the detail loop.
                tempXml = createTallyNonInvoiceVoucherXml(v_type, v_date, v_narration, v_number, v_toLedgerName)

                Dim reader1 As SQLiteDataReader = Nothing
                query = ""
                ' Debits and credits are grouped per ledger. Debits are summed and negated, marked
                ' Dr and deemed positive Yes; credits are summed as positive with No. For example,
                ' 100 debited to Cash and credited to Bank gives Cash -100 Yes and Bank 100 No.
                ' isPartyLedger comes from account_detail, and a ledger missing there yields null,
                ' written as an empty tag.
                query = String.Format("SELECT account,amount,drcr,isPartyLedger,isDeemedPositive,isLastDeemedPositive 
                                  FROM ( 
                                   SELECT (-1)*SUM(amount) as amount, debit as account, 'Dr' as drcr,'Yes' isDeemedPositive,'Yes' isLastDeemedPositive  FROM vouchers_all WHERE v_id='{0}' GROUP BY debit  
                                   UNION ALL  
                                   SELECT SUM(amount) as amount, credit as account, 'Cr' as drcr,'No' isDeemedPositive,'No' isLastDeemedPositive FROM vouchers_all WHERE v_id='{0}' GROUP BY credit 
                                     ) vch 
                                  LEFT join 
                                   (SELECT aname, CASE WHEN a_type IN ('Sundry Debtors','Sundry Creditors') THEN 'Yes' else 'No' end as isPartyLedger FROM account_detail) acc 
                                  ON 
                                   vch.account=acc.aname ;", v_id)
                db.selectFromDatabase(query, reader1, Nothing)
                While reader1.Read
                    Dim vch_amount As Decimal = 0
                    Decimal.TryParse(reader1("amount").ToString, vch_amount)
                    ' An amount that does not parse is written as 0, formatted with decimalFormat.
                    tempXml &= createTallyNonInvoiceVoucherDetailXml(reader1("account").ToString, reader1("isDeemedPositive").ToString, reader1("isPartyLedger").ToString, reader1("isLastDeemedPositive").ToString, Format(vch_amount, decimalFormat).ToString)
                End While
                ' tempXml always holds the header at this point, so every voucher is closed and
                ' appended.
                If tempXml <> "" Then
                    tempXml &= "</VOUCHER>" & vbNewLine & "</TALLYMESSAGE>" & vbNewLine
                    exportXml &= vbNewLine & tempXml
                End If
            End While

            ' Cleared so the invoice pass does not start with the last accounting voucher's text.
            tempXml = ""
            query = ""
            reader = Nothing
            ' For Purchase and Sales Return, the debit side is the ledger and the credit side the
            ' party, and the party is not deemed positive; Sales and Purchases Return swap both.
            ' Party GSTIN and isPartyLedger come from account_detail only for sundry accounts. For
            ' any other party, isPartyLedger defaults to No.
            query = "select vch.*,ifnull(acc.isPartyLedger,'No') isPartyLedger,IFNULL(tax_regn,'') taxRegNo from
     (select v_id,v_type,replace(date,'-','') v_date, narration v_narration,vch_no v_number,item_mode,place_of_supply,ref_no,amount,IFNULL(taxRegNo,'') buyerTaxRegNo, IFNULL(detail1,'') as buyerName,
                    case when v_type in ('Purchase','Sales Return') then debit when v_type in ('Sales','Purchases Return') then credit else '' end as ledgerName, 
                    case when v_type in ('Purchase','Sales Return') then credit when v_type in ('Sales','Purchases Return') then debit else '' end as partyName,
                    case when v_type in ('Purchase','Sales Return') then 'No' when v_type in ('Sales','Purchases Return') then 'Yes' else '' end as  isDeemedPositive
                 from vouchers 
                 where v_type in ('Purchase','Sales Return','Sales','Purchases Return') and date between '" & startDate & "' and '" & endDate & "') vch 
     left join 
     (select aname,'Yes' isPartyLedger, tax_regn from account_detail where a_type in ('Sundry Debtors','Sundry Creditors')) acc
     on acc.aname=vch.partyName ;"
            db.selectFromDatabase(query, reader, Nothing)
            While reader.Read
                totoalVoucherCount += 1
                Dim v_id As String = reader("v_id").ToString
                Dim v_type As String = reader("v_type").ToString
                Dim v_date As String = reader("v_date").ToString
                Dim v_narration As String = reader("v_narration").ToString
                Dim v_number As String = reader("v_number").ToString
                Dim v_ledgerName As String = reader("ledgerName").ToString
                Dim v_partyName As String = reader("partyName").ToString
                Dim v_item_mode As String = reader("item_mode").ToString
                Dim v_isDeemedPositive As String = reader("isDeemedPositive").ToString
                Dim v_isPartyLedger As String = reader("isPartyLedger").ToString
                Dim v_refNo As String = reader("ref_no").ToString
                Dim v_placeOfSupply As String = reader("place_of_supply").ToString
                Dim v_amount As Decimal = 0
                Decimal.TryParse(reader("amount").ToString, v_amount)
                ' Running total of every signed amount written for this voucher: other ledgers,
                ' taxes, and either the items or the balancing ledger. Negated at the end, it
                ' becomes the party line, so the entries balance. Each addend is first formatted
                ' with decimalFormat, so the total matches the printed figures.
                Dim v_taxAmount As Double = 0
                Dim v_buyerGstin As String = reader("buyerTaxRegNo").ToString
                Dim v_partyGstin As String = reader("taxRegNo").ToString
                Dim v_buyerName As String = reader("buyerName").ToString
                Application.DoEvents()
                lblStatus.Text = "Processing record (" & totoalVoucherCount & ") : " & v_number

                query = ""
                Dim reader_paymentLedger As SQLiteDataReader = Nothing
                ' Collects the voucher's other ledger lines from combined_vouchers. Discount On
                ' Sale and Discount On Purchase take the opposite sign to normal lines. When the
                ' voucher tax is inclusive, their amount is reduced by the rate, so 118 at 18
                ' percent becomes 100.
                query = "select 
                     ledger,case when ledger in ('Discount On Sale','Discount On Purchase') then (case when ifnull(inc_ex,'')='inc' then (amount*100)/(100+t.percentage) else amount end) else amount end as amount 
                     from 
                     (
                     select 
                     case when vchType='Sales' then (case when debit in ('Discount On Sale','Discount On Purchase') then debit else credit end) else (case when credit in ('Discount On Sale','Discount On Purchase') then credit else debit end) end as ledger,
                     case when vchType='Sales' then (case when debit in ('Discount On Sale','Discount On Purchase') then amount * (-1) else amount end) else (case when credit in ('Discount On Sale','Discount On Purchase') then amount else amount * (-1) end) end as amount,cv.v_id
                     from 
                     combined_vouchers cv
                     left join 
                     (select v_id, case when v_type in ('Purchase','Sales Return') then 'Purchase' else 'Sales' end as vchType from vouchers v where v_type in ('Purchase','Sales Return','Sales','Purchases Return') and v_id='" & v_id & "')v
                     on cv.v_id=v.v_id
                     where cv.v_id='" & v_id & "'
                     )led left join (select voucher_id,scheme_name,inc_ex from voucher_tax) vt on vt.voucher_id=led.v_id
                     left join (select scheme_name, percentage from tax) t on vt.scheme_name=t.scheme_name"
                db.selectFromDatabase(query, reader_paymentLedger, Nothing)
                While reader_paymentLedger.Read
                    Dim v_ledger_amount As Decimal = 0
                    Decimal.TryParse(reader_paymentLedger("amount").ToString, v_ledger_amount)
                    v_taxAmount += Format(v_ledger_amount, decimalFormat).ToString
                    ' Each of these lines is deemed positive opposite to the party: Yes for
                    ' Purchase and Sales Return, No for Sales and Purchases Return.
                    tempXml &= vbNewLine & createTallyXmlForInvoiceLedgers(reader_paymentLedger("ledger").ToString, IIf(v_isDeemedPositive = "Yes", "No", "Yes"), Format(v_ledger_amount, decimalFormat).ToString)
                End While

                query = ""
                Dim reader_taxes As SQLiteDataReader = Nothing
                ' Tax lines are the voucher's vouchers_all rows whose ledger name is a tax scheme
                ' name. They are negated for Purchase and Sales Return, and a negative amount is
                ' marked deemed positive.
                query = "select *,case when amount<0 then 'Yes' else 'No' end as deemedPositive from 
                     (
                      select 
                       case when v.v_type in ('Purchase','Sales Return') then va.debit when v.v_type in ('Sales','Purchases Return') then va.credit else '' end as ledgerName,
                       case when v.v_type in ('Purchase','Sales Return') then va.amount *(-1) when v.v_type in ('Sales','Purchases Return') then va.amount else '' end as amount 
                      from vouchers v
                      left join 
                       vouchers_all va on v.v_id=va.v_id
                      where v.v_id='" & v_id & "' and v.v_type in ('Sales','Purchase','Sales Return','Purchases Return')
                     ) temp where 
                     temp.ledgerName in (select distinct(scheme_name) from tax t)"
                db.selectFromDatabase(query, reader_taxes, Nothing)
                While reader_taxes.Read
                    Dim v_ledger_amount As Decimal = 0
                    Decimal.TryParse(reader_taxes("amount").ToString, v_ledger_amount)
                    ' Rounded to decimalFormat before being summed and written, so the running
                    ' total matches the printed figure.
                    v_ledger_amount = Format(v_ledger_amount, decimalFormat)
                    v_taxAmount += Format(v_ledger_amount, decimalFormat).ToString
                    tempXml &= vbNewLine & createTallyXmlForInvoiceLedgers(reader_taxes("ledgerName").ToString, reader_taxes("deemedPositive").ToString, Format(v_ledger_amount, decimalFormat).ToString)
                End While

                Dim strVchPaymentTaxBill As SQLiteDataReader = Nothing
                ' A voucher with no row in purchases, sales or service_sales has no item lines, so
                ' the remaining amount is posted to the main ledger instead.
                db.selectFromDatabase("select * from (SELECT v_id FROM purchases UNION SELECT v_id FROM sales UNION SELECT v_id from service_sales) temp WHERE v_id=" & v_id & "", strVchPaymentTaxBill, Nothing)
                If strVchPaymentTaxBill.Read() = False Then
                    If v_type = "Purchase" OrElse v_type = "Sales Return" Then
                        ' Balancing figure. For Sales, an amount of 118 with tax lines totalling
                        ' 18 posts 100 to the ledger. For Purchase, tax lines of -18 give (118 -
                        ' 18) × -1 = -100. Either way v_taxAmount ends at the full signed total.
                        v_amount = v_amount + v_taxAmount
                        v_amount = v_amount * -1
                    Else
                        v_amount = v_amount - v_taxAmount
                    End If

                    tempXml &= vbNewLine & createTallyXmlForInvoiceLedgers(v_ledgerName, IIf(v_amount < 0, "Yes", "No"), Format(v_amount, decimalFormat))
                    v_taxAmount += v_amount
                Else
                    query = ""
                    Dim itmReader As SQLiteDataReader = Nothing
                    ' Item rows come from sales or purchases plus service_sales. With item_mode 0
                    ' the scheme is taken per line; with item_mode 1 it is the voucher-level
                    ' scheme with its inclusive flag. The rate is sp_per_unit for Sales and
                    ' Purchases Return and cost_per_unit for Purchase and Sales Return.
                    If v_type = "Sales" OrElse v_type = "Purchases Return" Then
                        query = "select temp.*,ifnull(percentage,'0') percentage 
                        from 
                        (
                        	select v.v_id,v.item_mode,p.item,p.sp_per_unit rate,p.units,um.symbol,
                        	    case when v.item_mode='0' then  p.scheme_name when v.item_mode='1' then vt.scheme_name else '' end as schemeName,
                        	    case when v.item_mode='1' and ifnull(vt.inc_ex,'') = 'inc' then 'true' else 'false' end as isInclusive,
                        	    case when v.item_mode='0' then  (ifnull(p.discount,0)*p.sp_per_unit*p.units)/100 else 0 end as discount
                            from vouchers v
                            left join (
    						select v_id,item,sp_per_unit, units, scheme_name, discount from sales
    						union all
    						select v_id,service as item,rate_per_unit as sp_per_unit, units, scheme_Name, discount from service_sales
    					  ) p on p.v_id=v.v_id
                            left join voucher_tax vt on	vt.voucher_id=v.v_id
    			left join (select item,units_name from item_measure union all	select service_name as item,units_name  from service) i on p.item=i.item
    			left join units_measure um on  um.units_name = i.units_name
                            where v.v_id ='" & v_id & "'
                        )temp 
                        left join tax t on t.scheme_name=temp.schemeName;"
                    ElseIf v_type = "Purchase" OrElse v_type = "Sales Return" Then
                        query = "select temp.*,ifnull(percentage,'0') percentage 
                        from 
                        (
                        	select v.v_id,v.item_mode,p.item,p.cost_per_unit rate,p.units,um.symbol,
                        	    case when v.item_mode='0' then  p.scheme_name when v.item_mode='1' then vt.scheme_name else '' end as schemeName,
                        	    case when v.item_mode='1' and ifnull(vt.inc_ex,'') = 'inc' then 'true' else 'false' end as isInclusive,
                        	    case when v.item_mode='0' then  (ifnull(p.discount,0)*p.cost_per_unit*p.units)/100 else 0 end as discount
                            from vouchers v
                            left join (
    						select v_id,item,cost_per_unit, units, scheme_name, discount from purchases
    						union all
    						select v_id,service as item,rate_per_unit as cost_per_unit, units, scheme_Name, discount from service_sales
    					  ) p on p.v_id=v.v_id
                            left join voucher_tax vt on	vt.voucher_id=v.v_id
    			left join (select item,units_name from item_measure union all	select service_name as item,units_name  from service) i on p.item=i.item
    			left join units_measure um on  um.units_name = i.units_name
                            where v.v_id ='" & v_id & "'
                        )temp 
                        left join tax t on t.scheme_name=temp.schemeName;	"
                    End If
                    db.selectFromDatabase(query, itmReader, Nothing)
                    While itmReader.Read
                        Dim isInclusive As Boolean = False
                        Dim rate As Double = 0
                        Dim qty As Double = 0
                        Dim itemAmt As Double = 0
                        Dim discount As Double = 0
                        Dim percentage As Double = 0
                        Dim itemMode As String = ""
                        Dim discountLedger As String = "No"
                        itemMode = itmReader("item_mode").ToString
                        Dim Rate1 As String = itmReader("rate").ToString
                        Decimal.TryParse(Rate1, rate)
                        Dim Qty1 As String = itmReader("units").ToString
                        Decimal.TryParse(Qty1, qty)
                        Dim discount1 As String = itmReader("discount").ToString
                        Decimal.TryParse(discount1, discount)
                        ' A missing percentage arrives as '0' through ifnull in the query.
                        Dim percentage1 As String = itmReader("percentage")
                        Decimal.TryParse(percentage1, percentage)
                        Boolean.TryParse(itmReader("isInclusive").ToString, isInclusive)
                        ' Inclusive rates are brought back to their pre-tax value, so 118 at 18
                        ' percent becomes 100. The line amount is that rate times the quantity.
                        If isInclusive = True Then
                            rate = rate * 100 / (100 + percentage)
                        End If
                        itemAmt = rate * qty
                        ' Purchase and Sales Return carry negative item amounts. The sign also
                        ' sets the deemed-positive flag: Yes when the amount is below zero.
                        If v_type = "Purchase" OrElse v_type = "Sales Return" Then
                            itemAmt = itemAmt * -1
                        End If
                        v_taxAmount += Format(itemAmt, decimalFormat).ToString
                        ' The rate is written as amount/symbol and the quantity as quantity
                        ' followed by symbol, using decimalFormat and decimalFormatQty. Each
                        ' item's accounting allocation goes to v_ledgerName.
                        tempXml &= vbNewLine & createTallyXmlForInvoiceItem(itmReader("item").ToString, IIf(itemAmt < 0, "Yes", "No"), Format(rate, decimalFormat).ToString & "/" & itmReader("symbol").ToString, Format(qty, decimalFormatQty) & " " & itmReader("symbol").ToString, Format(itemAmt, decimalFormat).ToString, v_ledgerName, discountLedger)
                    End While
                End If
                ' The negated total becomes the party amount: a sale of 100 plus 18 tax sums to
                ' 118, and the party line is -118.
                v_taxAmount = v_taxAmount * -1
                ' The header is built last because it needs the party total. It is then placed in
                ' front of the entries already collected.
                tempXml = vbNewLine & createTallyXmlForInvoiceHeader(v_type, v_date, v_placeOfSupply, v_narration, "India", v_partyName, v_refNo, v_number, v_isPartyLedger, v_isDeemedPositive, Format(v_taxAmount, decimalFormat).ToString, v_buyerName, v_buyerGstin, v_partyGstin) & vbNewLine & tempXml
                tempXml &= vbNewLine & "</VOUCHER>" & vbNewLine & "</TALLYMESSAGE>" & vbNewLine
                If tempXml <> "" Then
                    exportXml &= vbNewLine & tempXml
                    ' Reset so the next voucher starts empty, because the entry helpers above
                    ' append to tempXml.
                    tempXml = ""
                End If
            End While
            If totoalVoucherCount > 0 Then
                result = True
            Else
                result = False
                MsgBox(convertToSecondryLanguage("1366"), MsgBoxStyle.Information, _msgBoxOperationSuccess)
            End If
        Catch ex As Exception
            result = False
            totoalVoucherCount = 0
            o.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
        ' Finishes the same way as the ledger export: wrap the body, escape every ampersand once,
        ' restore the entity forms and write the file to the Desktop.
        If exportXml <> "" And result = True Then
            Try
                result = False
                exportXml = xmlHeader() & exportXml & vbNewLine & xmlFooter()
                exportXml = exportXml.Replace("&", "&amp;")
                exportXml = exportXml.Replace("&amp;#4;", "&#4;")
                exportXml = exportXml.Replace("&amp;#34;", "&#34;")
                exportXml = exportXml.Replace("&amp;lt;", "&lt;")
                exportXml = exportXml.Replace("&amp;gt;", "&gt;")
                Dim filePath As String = Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\" & fileName & ".xml"
                If Not File.Exists(filePath) Then File.Create(filePath).Dispose()
                File.WriteAllText(filePath, exportXml)
                result = True
            Catch ex As Exception
                result = False
                totoalVoucherCount = 0
                o.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
            End Try
        End If
        Return result
    End Function
    ''' <summary>
    ''' One ALLLEDGERENTRIES line of an accounting voucher. Only the ledger name is cleaned; the
    ''' flags and the amount are inserted as passed.
    ''' </summary>
    Private Function createTallyNonInvoiceVoucherDetailXml(ByVal ledgerName As String, ByVal isDeemedPositive As String, ByVal isPartyLedger As String, ByVal isLastDeemedPositive As String, ByVal amount As String) As String
        Dim _xml As String = ""
        _xml = "<ALLLEDGERENTRIES.LIST>
<LEDGERNAME>" & removeSpecialChar(ledgerName) & "</LEDGERNAME>
<ISDEEMEDPOSITIVE>" & isDeemedPositive & "</ISDEEMEDPOSITIVE>
<ISPARTYLEDGER>" & isPartyLedger & "</ISPARTYLEDGER>
<ISLASTDEEMEDPOSITIVE>" & isLastDeemedPositive & "</ISLASTDEEMEDPOSITIVE>
<AMOUNT>" & amount & "</AMOUNT>
</ALLLEDGERENTRIES.LIST>
"
        Return _xml
    End Function
    ''' <summary>
    ''' Opens an accounting voucher. VCHTYPE and VOUCHERTYPENAME take the local type unchanged, the
    ''' date fills DATE and EFFECTIVEDATE, and the caller's debit ledger becomes PARTYLEDGERNAME.
    ''' The VOUCHER element is left open for the entries.
    ''' </summary>
    Private Function createTallyNonInvoiceVoucherXml(ByVal v_type As String, ByVal v_date As String, ByVal v_narration As String, ByVal v_number As String, ByVal v_LedgerName As String) As String
        Dim _xml As String = ""
        _xml = "<TALLYMESSAGE xmlns:UDF=" & Chr(&H22) & "TallyUDF" & Chr(&H22) & ">
<VOUCHER  VCHTYPE=" & Chr(&H22) & v_type & Chr(&H22) & " ACTION=" & Chr(&H22) & " Create" & Chr(&H22) & " OBJVIEW=" & Chr(&H22) & " Accounting Voucher View" & Chr(&H22) & ">
<DATE>" & v_date & "</DATE>
<NARRATION>" & removeSpecialChar(v_narration) & "</NARRATION>
<VOUCHERTYPENAME>" & v_type & "</VOUCHERTYPENAME>
<VOUCHERNUMBER>" & removeSpecialChar(v_number) & "</VOUCHERNUMBER>
<PARTYLEDGERNAME>" & removeSpecialChar(v_LedgerName) & "</PARTYLEDGERNAME>
<FBTPAYMENTTYPE>Default</FBTPAYMENTTYPE>
<PERSISTEDVIEW>Accounting Voucher View</PERSISTEDVIEW>
<EFFECTIVEDATE>" & v_date & "</EFFECTIVEDATE>
"
        Return _xml
    End Function

    ''' <summary>
    ''' Builds the opening of an invoice voucher and its party ledger line, which carries the
    ''' balancing amount worked out by the caller.
    ''' </summary>
    Private Function createTallyXmlForInvoiceHeader(ByVal v_type As String, ByVal v_date As String, ByVal v_stateName As String, ByVal v_naration As String, ByVal v_country As String, ByVal v_partyName As String, ByVal v_refrence As String, ByVal v_vchNo As String, ByVal v_isPartyLedger As String, ByVal v_isDeemedPositive As String, ByVal v_amount As String, ByVal v_buyerName As String, ByVal v_buyerGstin As String, ByVal v_AccountGstin As String) As String
        Dim _xml As String = ""
        Dim tempXmlBuyerInfo As String = ""
        v_partyName = removeSpecialChar(v_partyName)
        v_buyerName = removeSpecialChar(v_buyerName)
        ' For Sales, a GSTIN stored on the voucher wins over the account's. GSTREGISTRATIONTYPE
        ' Regular is added only when the account has no GSTIN (empty or 0) but the voucher has
        ' one. The buyer name likewise prefers the voucher's name. Other types write just the
        ' party as BASICBUYERNAME.
        If v_type = "Sales" Then
            If v_buyerGstin <> "" Or v_AccountGstin <> "" Then
                tempXmlBuyerInfo += "<PARTYGSTIN>" & IIf(v_buyerGstin <> "", v_buyerGstin, v_AccountGstin) & "</PARTYGSTIN>"
                If (v_AccountGstin = "" OrElse v_AccountGstin = "0") AndAlso (v_buyerGstin <> "" AndAlso v_buyerGstin <> "0") Then
                    tempXmlBuyerInfo += vbNewLine & "<GSTREGISTRATIONTYPE>Regular</GSTREGISTRATIONTYPE>"
                End If
            End If
            If v_buyerName <> "" Or v_partyName <> "" Then
                tempXmlBuyerInfo += "<BASICBUYERNAME>" & IIf(v_buyerName <> "", v_buyerName, v_partyName) & "</BASICBUYERNAME>"
            End If
        Else
            tempXmlBuyerInfo &= "<BASICBUYERNAME>" & v_partyName & "</BASICBUYERNAME>"
        End If

        Dim referenceTag As String = ""

        ' Return types are renamed to Credit Note and Debit Note only after the buyer block, so
        ' that block still sees the original type.
        If v_type = "Sale Return" OrElse v_type = "Sales Return" Then
            v_type = "Credit Note"
        ElseIf v_type = "Purchase Return" OrElse v_type = "Purchases Return" Then
            v_type = "Debit Note"
        End If

        ' REFERENCE is written only when the party is not deemed positive, which is the case for
        ' Purchase and Sales Return. The cleaned party name fills PARTYNAME, PARTYLEDGERNAME,
        ' BASICBASEPARTYNAME and the first ledger entry. The VOUCHER element stays open.
        _xml = "<TALLYMESSAGE xmlns:UDF=" & Chr(&H22) & "TallyUDF" & Chr(&H22) & ">
<VOUCHER VCHTYPE=" & Chr(&H22) & "" & v_type & "" & Chr(&H22) & " ACTION=" & Chr(&H22) & "Create" & Chr(&H22) & " OBJVIEW=" & Chr(&H22) & "Invoice Voucher View" & Chr(&H22) & ">
<DATE>" & v_date & "</DATE>
<STATENAME>" & v_stateName & "</STATENAME>
<PLACEOFSUPPLY>" & v_stateName & "</PLACEOFSUPPLY>
<NARRATION>" & removeSpecialChar(v_naration) & "</NARRATION>
<COUNTRYOFRESIDENCE>" & v_country & "</COUNTRYOFRESIDENCE>
<PARTYNAME>" & v_partyName & "</PARTYNAME>
<VOUCHERTYPENAME>" & v_type & "</VOUCHERTYPENAME>
" & IIf(v_isDeemedPositive = "No", "<REFERENCE>" & v_refrence & "</REFERENCE>" & vbNewLine, "") & tempXmlBuyerInfo & "<VOUCHERNUMBER>" & removeSpecialChar(v_vchNo) & "</VOUCHERNUMBER>" & vbNewLine & "<PARTYLEDGERNAME>" & v_partyName & "</PARTYLEDGERNAME>" & vbNewLine & "<BASICBASEPARTYNAME>" & v_partyName & "</BASICBASEPARTYNAME>" & vbNewLine & "<FBTPAYMENTTYPE>Default</FBTPAYMENTTYPE>" & vbNewLine & "<EFFECTIVEDATE>" & v_date & "</EFFECTIVEDATE>" & vbNewLine & "" & vbNewLine & "<LEDGERENTRIES.LIST>" & vbNewLine & "<LEDGERNAME>" & v_partyName & "</LEDGERNAME>" & vbNewLine & "<ISDEEMEDPOSITIVE>" & v_isDeemedPositive & "</ISDEEMEDPOSITIVE>" & vbNewLine & "<ISPARTYLEDGER>" & v_isPartyLedger & "</ISPARTYLEDGER>" & vbNewLine & "<ISLASTDEEMEDPOSITIVE>" & v_isDeemedPositive & "</ISLASTDEEMEDPOSITIVE>" & vbNewLine & "<AMOUNT>" & v_amount & "</AMOUNT>" & vbNewLine & "</LEDGERENTRIES.LIST>" & vbNewLine

        Return _xml
    End Function
    ''' <summary>
    ''' One invoice ledger line. The amount fills both AMOUNT and VATEXPAMOUNT, and the flag fills
    ''' both deemed-positive tags.
    ''' </summary>
    Private Function createTallyXmlForInvoiceLedgers(ByVal taxLedgerName As String, ByVal deemedPositive As String, ByVal amt As String) As String
        Dim _xml As String = ""
        _xml = "<LEDGERENTRIES.LIST>" & vbNewLine & "<LEDGERNAME>" & removeSpecialChar(taxLedgerName) & "</LEDGERNAME>" & vbNewLine & "<ISDEEMEDPOSITIVE>" & deemedPositive & "</ISDEEMEDPOSITIVE>" & vbNewLine & "<ISPARTYLEDGER>No</ISPARTYLEDGER>" & vbNewLine & "<ISLASTDEEMEDPOSITIVE>" & deemedPositive & "</ISLASTDEEMEDPOSITIVE>" & vbNewLine & "<AMOUNT>" & amt & "</AMOUNT>" & vbNewLine & "<VATEXPAMOUNT>" & amt & "</VATEXPAMOUNT>" & vbNewLine & "</LEDGERENTRIES.LIST>" & vbNewLine
        Return _xml
    End Function
    ''' <summary>
    ''' One inventory line with a single Main Location and Primary Batch allocation, plus an
    ''' accounting allocation to the given ledger. The last parameter fills ISPARTYLEDGER.
    ''' </summary>
    Private Function createTallyXmlForInvoiceItem(ByVal v_ItemName As String, ByVal v_deemedPositive As String, ByVal v_rate As String, ByVal v_qty As String, ByVal v_amount As String, ByVal v_ledgerName As String, ByVal v_isPartyLedger As String) As String
        Dim _xml As String = ""
        _xml = "<ALLINVENTORYENTRIES.LIST>" & vbNewLine & "<STOCKITEMNAME>" & removeSpecialChar(v_ItemName) & "</STOCKITEMNAME>" & vbNewLine & "<ISDEEMEDPOSITIVE>" & v_deemedPositive & "</ISDEEMEDPOSITIVE>" & vbNewLine & "<ISLASTDEEMEDPOSITIVE>" & v_deemedPositive & "</ISLASTDEEMEDPOSITIVE>" & vbNewLine & "<RATE>" & v_rate & "</RATE>" & vbNewLine & "<AMOUNT>" & v_amount & "</AMOUNT>" & vbNewLine & "<ACTUALQTY>" & v_qty & "</ACTUALQTY>" & vbNewLine & "<BILLEDQTY>" & v_qty & "</BILLEDQTY>" & vbNewLine & vbNewLine & "<BATCHALLOCATIONS.LIST>" & vbNewLine & "<GODOWNNAME>Main Location</GODOWNNAME>" & vbNewLine & "<BATCHNAME>Primary Batch</BATCHNAME>" & vbNewLine & "<AMOUNT>" & v_amount & "</AMOUNT>" & vbNewLine & "<ACTUALQTY>" & v_qty & "</ACTUALQTY>" & vbNewLine & "<BILLEDQTY>" & v_qty & "</BILLEDQTY>" & vbNewLine & "</BATCHALLOCATIONS.LIST>" & vbNewLine & vbNewLine & "<ACCOUNTINGALLOCATIONS.LIST>" & vbNewLine & "<LEDGERNAME>" & removeSpecialChar(v_ledgerName) & "</LEDGERNAME>" & vbNewLine & "<ISDEEMEDPOSITIVE>" & v_deemedPositive & "</ISDEEMEDPOSITIVE>" & vbNewLine & "<ISPARTYLEDGER>" & v_isPartyLedger & "</ISPARTYLEDGER>" & vbNewLine & "<ISLASTDEEMEDPOSITIVE>" & v_deemedPositive & "</ISLASTDEEMEDPOSITIVE>" & vbNewLine & "<AMOUNT>" & v_amount & "</AMOUNT>" & vbNewLine & "</ACCOUNTINGALLOCATIONS.LIST>" & vbNewLine & "</ALLINVENTORYENTRIES.LIST>" & vbNewLine
        Return _xml
    End Function
    ''' <summary>
    ''' Ampersands are left alone here. The later whole-text pass escapes them and then restores
    ''' &amp;#34;, &amp;lt; and &amp;gt;, so Tom &amp; "Co" ends as Tom &amp;amp;
    ''' &amp;#34;Co&amp;#34;.
    ''' </summary>
    Private Function removeSpecialChar(ByVal input As String) As String
        input = input.Replace(Chr(&H22), "&#34;")
        input = input.Replace("<", "&lt;")
        input = input.Replace(">", "&gt;")
        Return input
    End Function

    ''' <summary>
    ''' Shows a wait cursor during the export. On success it reports the count and highlights
    ''' ledgers.xml in Explorer; this path has to match the fileName passed to the generator.
    ''' Failures have already been logged or shown inside the generator.
    ''' </summary>
    Private Sub cmdExportLedgers_Click(sender As Object, e As EventArgs) Handles cmdExportLedgers.Click
        sendAnalytics("Tools", "SyncWithTallyExport", "Save1")
        lblStatus.Text = ""
        Dim totalLedgerCount As Integer = 0
        Dim result As Boolean = False
        Me.Cursor = Cursors.WaitCursor
        result = genrateLedgerXml("ledgers", totalLedgerCount)
        Me.Cursor = Cursors.Default
        lblStatus.Text = ""
        If result Then
            MsgBox(String.Format(convertToSecondryLanguage("1373"), totalLedgerCount), MsgBoxStyle.Information, _msgBoxOperationSuccess)
            Dim report As New AppReports
            report.selectFileNameInExplorer(Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\" & "ledgers.xml")
        Else
        End If
        lblStatus.Text = ""
    End Sub

    ''' <summary>
    ''' Same pattern for items.xml: the success message reports the unit count and the item count
    ''' separately.
    ''' </summary>
    Private Sub cmdExportItems_Click(sender As Object, e As EventArgs) Handles cmdExportItems.Click
        sendAnalytics("Tools", "SyncWithTallyExport", "Save2")
        lblStatus.Text = ""
        Dim totalUomCount As Integer = 0
        Dim totalItemCount As Integer = 0
        Dim result As Boolean = False
        Me.Cursor = Cursors.WaitCursor
        result = genrateItemXml("items", totalUomCount, totalItemCount)
        Me.Cursor = Cursors.Default
        lblStatus.Text = ""
        If result Then
            MsgBox(String.Format(convertToSecondryLanguage("1374"), totalUomCount, totalItemCount), MsgBoxStyle.Information, _msgBoxOperationSuccess)
            Dim report As New AppReports
            report.selectFileNameInExplorer(Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\" & "items.xml")
        Else
        End If
        lblStatus.Text = ""
    End Sub

    ''' <summary>
    ''' The picker values are converted to the database date form on a short-lived connection,
    ''' before the export opens its own. If the conversion throws, the error is logged and the
    ''' export still runs with whatever dates were set.
    ''' </summary>
    Private Sub cmdExportTransactions_Click(sender As Object, e As EventArgs) Handles cmdExportTransactions.Click
        sendAnalytics("Tools", "SyncWithTallyExport", "Save3")
        lblStatus.Text = ""
        Dim totoalVoucherCount As Integer = 0
        Dim result As Boolean = False
        Dim startDate As String = ""
        Dim EndDate As String = ""
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            startDate = db.convertDateFromDisplayToSqliteFormat(Me.calFromDate.Value)
            EndDate = db.convertDateFromDisplayToSqliteFormat(Me.calToDate.Value)
        Catch ex As Exception
            o.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try

        Me.Cursor = Cursors.WaitCursor
        lblStatus.Text = ""
        ' The converted dates bound both voucher passes.
        result = genrateVouchersXml("vouchers", totoalVoucherCount, startDate, EndDate)
        Me.Cursor = Cursors.Default
        lblStatus.Text = ""
        If result Then
            MsgBox(String.Format(convertToSecondryLanguage("1375"), totoalVoucherCount), MsgBoxStyle.Information, _msgBoxOperationSuccess)
            Dim report As New AppReports
            report.selectFileNameInExplorer(Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\" & "vouchers.xml")
        Else
        End If
        lblStatus.Text = ""
    End Sub

End Class
