' Imports accounting masters (units, stock items and ledgers) from an exported XML file into the
' application's database. The user picks a file with cmdBrowse, which stores its path in
' importFileName, and cmdStartImport checks that path before handing it to startImport.
' startImport works in two phases. First it parses the whole file into three in-memory tables
' keyed by name, using the UNIT, ITEM and ACCOUNT structures. Only if parsing succeeds does it
' open the database and insert units, then items with their opening stock, then accounts, logging
' each record that fails into txtLog.
Imports System.Xml



Public Class frmSyncWithTally
    ''' <summary>
    ''' Empty means there is no usable selection. Only cmdBrowse sets it, and cmdStartImport refuses
    ''' to run while it is empty.
    ''' </summary>
    Private importFileName As String ' holds the entire name of the file to be imported.
    ''' <summary>
    ''' Fills the type combo with its two choices and selects the first, so the combo never starts
    ''' with no selection.
    ''' </summary>
    Private Sub frmSyncWithTally_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim stock_types As String() = {"Ledger", "Inventory"}
        For Each type In stock_types
            cmbVoucherType.Items.Add(type)
        Next
        cmbVoucherType.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Layout is handed to GlobalDefines.adjustForm on every resize.
    ''' </summary>
    Private Sub frmSyncWithTally_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        GlobalDefines.adjustForm(Me, False)
    End Sub

    ''' <summary>
    ''' Shared by the menu item and the toolbar button; the form is hidden, closed and disposed in
    ''' that order.
    ''' </summary>
    Private Sub QuitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles QuitToolStripMenuItem.Click, quitToolbarButton.Click
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Suggests a default file name on the desktop and keeps only files with an .xml extension.
    ''' </summary>
    Private Sub cmdBrowse_Click(sender As Object, e As EventArgs) Handles cmdBrowse.Click
        OpenFileDialog1.Filter = "Tally XML File|*.xml"
        OpenFileDialog1.FileName = "Master.xml"
        OpenFileDialog1.InitialDirectory = FileIO.SpecialDirectories.Desktop
        ' The previous choice is cleared before the dialog opens, so cancelling or picking a wrong
        ' file leaves no file selected and the import cannot start on a stale path.
        importFileName = ""
        lblFileName.Text = ""

        If (OpenFileDialog1.ShowDialog <> DialogResult.Cancel) Then
            ' The comparison ignores case, so "Master.XML" is accepted.
            If Not String.Equals(System.IO.Path.GetExtension(OpenFileDialog1.FileName), ".xml", StringComparison.OrdinalIgnoreCase) Then
                MsgBox("Imcompatible file format.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Operation Failed")
            Else
                ' The full path is kept for the import, while the label shows only the file name.
                importFileName = OpenFileDialog1.FileName
                lblFileName.Text = System.IO.Path.GetFileName(importFileName)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks that a file was chosen and still exists on disk, since it may have been moved or
    ''' deleted after browsing; both failures show the same message.
    ''' </summary>
    Private Sub cmdStartImport_Click(sender As Object, e As EventArgs) Handles cmdStartImport.Click
        If importFileName = "" Then
            MsgBox("Please select the file first.", MsgBoxStyle.Exclamation, "Operation Failed")
            Return
        End If
        If Not System.IO.File.Exists(importFileName) Then
            MsgBox("Please select the file first.", MsgBoxStyle.Exclamation, "Operation Failed")
            Return
        End If

        startImport(importFileName)
        
    End Sub

    ''' <summary>
    ''' A unit parsed from a UNIT node. startImport fills unitName from ORIGINALNAME, symbol from
    ''' NAME and uqc from GSTREPUOM, so the field names do not match the XML element names.
    ''' </summary>
    Structure UNIT
        Dim unitName, symbol, uqc As String
        Public Sub New(ByVal _unitName As String, ByVal _symbol As String, _uqc As String)
            unitName = _unitName
            symbol = _symbol
            uqc = _uqc
        End Sub
    End Structure
    ''' <summary>
    ''' A stock item parsed from a STOCKITEM node. openingQty and rate come from the numeric parts
    ''' of OPENINGBALANCE and OPENINGRATE, and scheme_name is the tax scheme label built from the
    ''' GST details.
    ''' </summary>
    Structure ITEM
        Dim itemName, unit, description, hsn, scheme_name As String
        Dim openingQty, rate As Decimal
        Public Sub New(ByVal _itemName As String, _unit As String, _openingQty As Decimal, _rate As Decimal, _description As String, _hsn As String, _scheme_name As String)
            itemName = _itemName
            unit = _unit
            openingQty = _openingQty
            rate = _rate
            description = _description
            hsn = _hsn
            scheme_name = _scheme_name
        End Sub
    End Structure

    ''' <summary>
    ''' A ledger parsed from a LEDGER node. a_type holds the raw PARENT group text until startImport
    ''' maps it, and opbal is unsigned until the debit/credit side is applied during the database
    ''' phase.
    ''' </summary>
    Structure ACCOUNT
        Dim aname, a_type, address, address2, phone, email, gstin As String
        Dim opbal As Decimal
        Dim gstRegistrationType As String
        Dim rateOfTax As Decimal
        Dim taxCategory As String
        Public Sub New(ByVal _aname As String, _a_type As String, _address As String, _address2 As String, _phone As String, _email As String, _gstin As String, _opbal As Decimal, _gstRegistrationType As String, _rateOfTax As Decimal, _taxCategory As String)
            aname = _aname
            a_type = _a_type
            address = _address
            address2 = _address2
            phone = _phone
            email = _email
            gstin = _gstin
            opbal = _opbal
            gstRegistrationType = _gstRegistrationType
            rateOfTax = _rateOfTax
            taxCategory = _taxCategory
        End Sub
    End Structure

    ''' <summary>
    ''' Parses everything first and writes nothing until the whole file has been read. A parse
    ''' exception therefore leaves the database untouched. The tables are keyed by unit, item or
    ''' account name, so a repeated name makes Hashtable.Add throw, which aborts the import through
    ''' the parse Catch.
    ''' </summary>
    Private Sub startImport(xmlFileName As String)
        ' Each table is built from an empty dictionary and so starts empty; values are stored as
        ' Object and cast back when the database phase reads them.
        Dim unit_h As New Hashtable(New Dictionary(Of String, UNIT)())
        Dim item_param_h As New Hashtable(New Dictionary(Of String, ITEM)())
        Dim account_h As New Hashtable(New Dictionary(Of String, ACCOUNT))

        '=========xml parse code=========
        Try

            ' Create a new XmlDocument object.
            Dim objXmlDocument As New XmlDocument

            ' Load an XML file into the XmlDocument object.
            objXmlDocument.Load(xmlFileName)
            ' Create an XmlNode object.
            Dim objXmlNodeList As XmlNodeList = objXmlDocument.SelectNodes("/ENVELOPE/BODY/IMPORTDATA/REQUESTDATA")
            ' Only TALLYMESSAGE children under /ENVELOPE/BODY/IMPORTDATA/REQUESTDATA are examined,
            ' and any other element names are ignored at every level.
            For Each node As XmlNode In objXmlNodeList
                ' get a list of all ChildNodes of node with name TALLYMESSAGE
                For Each skNode As XmlNode In node.ChildNodes
                    If skNode.Name = "TALLYMESSAGE" Then
                        ' get all units
                        For Each tMessage As XmlNode In skNode.ChildNodes
                            If tMessage.Name = "UNIT" Then
                                ' get values from UNIT node
                                Dim originalName As String = ""
                                Dim name As String = ""
                                Dim symbol As String = ""
                                For Each unitChildNode As XmlNode In tMessage.ChildNodes
                                    If unitChildNode.Name = "NAME" Then
                                        name = unitChildNode.InnerText
                                    ElseIf unitChildNode.Name = "ORIGINALNAME" Then
                                        originalName = unitChildNode.InnerText
                                    ElseIf unitChildNode.Name = "GSTREPUOM" Then
                                        symbol = unitChildNode.InnerText
                                    End If
                                Next
                                ' A unit with no ORIGINALNAME or no NAME is skipped; a missing
                                ' GSTREPUOM just leaves the code empty.
                                If originalName <> "" AndAlso name <> "" Then
                                    unit_h.Add(originalName, New UNIT(originalName, name, symbol))
                                End If
                            ElseIf tMessage.Name = "STOCKITEM" Then
                                ' A STOCKITEM without a NAME attribute makes the Value access
                                ' throw, which ends parsing through the Catch. An empty name skips
                                ' only this item.
                                Dim itemName As String = tMessage.Attributes("NAME").Value
                                If itemName = "" OrElse itemName = Nothing Then Continue For
                                Dim units As String = ""
                                Dim quantity As Decimal = 0.0
                                Dim value As Decimal = 0.0
                                Dim description As String = ""
                                Dim hsn As String = ""
                                Dim scheme_name As String = ""
                                For Each stockChildNode As XmlNode In tMessage.ChildNodes
                                    If stockChildNode.Name = "BASEUNITS" Then
                                        units = Trim(stockChildNode.InnerText)
                                        ' Keeps only the first word of the base unit text, for
                                        ' example "Nos 10" becomes "Nos", so it can be looked up
                                        ' later as a unit symbol.
                                        If units.Contains(" ") Then
                                            Dim unitsarr As String() = units.Split(" ")
                                            units = unitsarr(0).Trim
                                        End If
                                    ElseIf stockChildNode.Name = "OPENINGBALANCE" Then
                                        Dim tempQty As String = Trim(stockChildNode.InnerText)
                                        ' Quantity is read only when the text has a space, for
                                        ' example "25 Nos" gives 25. A bare "25" leaves the
                                        ' quantity at 0, and so does a first part that does not
                                        ' parse.
                                        If tempQty.Contains(" ") Then
                                            Dim qtyarr As String() = tempQty.Split(" ")
                                            Decimal.TryParse(qtyarr(0), quantity)
                                        End If
                                    ElseIf stockChildNode.Name = "OPENINGRATE" Then
                                        Dim tempValue As String = Trim(stockChildNode.InnerText)
                                        ' The rate is the part before the slash, for example
                                        ' "150.00/Nos" gives 150.00. Text with no slash leaves the
                                        ' rate at 0.
                                        If tempValue.Contains("/") Then
                                            Dim valarr As String() = tempValue.Split("/")
                                            Decimal.TryParse(valarr(0), value)
                                        End If
                                    ElseIf stockChildNode.Name = "DESCRIPTION" Then
                                        description = Trim(stockChildNode.InnerText)
                                    ElseIf stockChildNode.Name = "GSTDETAILS.LIST" Then
                                        For Each stockGrandChildNode As XmlNode In stockChildNode
                                            If stockGrandChildNode.Name = "HSNCODE" Then
                                                hsn = Trim(stockGrandChildNode.InnerText)
                                            ElseIf stockGrandChildNode.Name = "TAXABILITY" Then
                                                Dim taxability As String = Trim(stockGrandChildNode.InnerText)
                                                ' Maps taxability to a scheme label: "Nil Rated"
                                                ' becomes GST@0%, "Exempt" becomes no scheme, and
                                                ' anything else becomes "Taxable". A later matching
                                                ' rate detail in document order overwrites this
                                                ' label.
                                                If taxability = "Nil Rated" Then
                                                    scheme_name = "GST@0%"
                                                ElseIf taxability = "Exempt" Then
                                                    scheme_name = ""
                                                Else
                                                    scheme_name = "Taxable"
                                                End If
                                            ElseIf stockGrandChildNode.Name = "STATEWISEDETAILS.LIST" Then
                                                For Each stockGreatGrandChildNode As XmlNode In stockGrandChildNode
                                                    ' Only a rate entry whose first child is the
                                                    ' GSTRATEDUTYHEAD "Integrated Tax" is used, and its
                                                    ' last child is taken as the percentage.
                                                    If stockGreatGrandChildNode.Name = "RATEDETAILS.LIST" AndAlso stockGreatGrandChildNode.FirstChild IsNot Nothing AndAlso stockGreatGrandChildNode.FirstChild.Name = "GSTRATEDUTYHEAD" AndAlso stockGreatGrandChildNode.FirstChild.InnerText = "Integrated Tax" Then
                                                        Dim taxPercentage As String = Trim(stockGreatGrandChildNode.LastChild.InnerText)
                                                        Dim taxRateAmount As Decimal = 0.0
                                                        Decimal.TryParse(taxPercentage, taxRateAmount)
                                                        ' For example a last child of "18" gives "GST@18%".
                                                        ' Unparsable text gives "GST@0%", because
                                                        ' taxRateAmount stays 0.
                                                        scheme_name = "GST@" & taxRateAmount & "%"
                                                    End If
                                                Next
                                            End If
                                        Next
                                    End If
                                Next
                                ' The item is stored even if none of its child elements were
                                ' found, with empty text and zero numbers.
                                item_param_h.Add(itemName, New ITEM(itemName, units, quantity, value, description, hsn, scheme_name))
                            ElseIf tMessage.Name = "LEDGER" Then
                                Dim accountName As String = tMessage.Attributes("NAME").Value
                                ' An empty name skips the ledger, while a missing NAME attribute
                                ' throws and ends parsing.
                                If accountName = "" OrElse accountName = Nothing Then Continue For
                                ' Single quotes are stripped before the name is used as the key,
                                ' so two names that differ only by quotes collide and the second
                                ' Add throws.
                                accountName = accountName.Replace("'", "")
                                Dim a_type As String = ""
                                Dim address1 As String = ""
                                Dim address2 As String = ""
                                Dim phone As String = ""
                                Dim email As String = ""
                                Dim gstin As String = ""
                                Dim rateOfTax As Decimal = 0.0
                                Dim gstRegistrationType As String = ""
                                Dim opbal As Decimal = 0.0
                                ' Every parsed ledger gets the same tax category.
                                Dim taxCategory As String = "Sale"
                                For Each ledgerChildNode As XmlNode In tMessage.ChildNodes
                                    If ledgerChildNode.Name = "ADDRESS" Then
                                        ' Multiple ADDRESS lines are joined with ", " in document
                                        ' order.
                                        If address1 = "" Then
                                            address1 = ledgerChildNode.InnerText
                                        Else
                                            address1 = address1 & ", " & ledgerChildNode.InnerText
                                        End If
                                    ElseIf ledgerChildNode.Name = "LEDSTATENAME" Then
                                        ' The state is put in front of address2 and the country
                                        ' after it, so the result reads "State, Country" in
                                        ' whichever order the two elements appear.
                                        If address2 = "" Then
                                            address2 = ledgerChildNode.InnerText
                                        Else
                                            address2 = ledgerChildNode.InnerText & ", " & address2
                                        End If
                                    ElseIf ledgerChildNode.Name = "COUNTRYNAME" Then
                                        If address2 = "" Then
                                            address2 = ledgerChildNode.InnerText
                                        Else
                                            address2 = address2 & ", " & ledgerChildNode.InnerText
                                        End If
                                    ElseIf ledgerChildNode.Name = "LEDGERPHONE" Then
                                        phone = ledgerChildNode.InnerText
                                    ElseIf ledgerChildNode.Name = "PARENT" Then
                                        a_type = ledgerChildNode.InnerText
                                    ElseIf ledgerChildNode.Name = "EMAIL" Then
                                        email = ledgerChildNode.InnerText
                                    ElseIf ledgerChildNode.Name = "VATTINNUMBER" Then
                                        ' VATTINNUMBER and PARTYGSTIN both fill gstin, so
                                        ' whichever comes later in the ledger wins.
                                        gstin = ledgerChildNode.InnerText
                                    ElseIf ledgerChildNode.Name = "PARTYGSTIN" Then
                                        gstin = ledgerChildNode.InnerText
                                    ElseIf ledgerChildNode.Name = "GSTREGISTRATIONTYPE" Then
                                        gstRegistrationType = ledgerChildNode.InnerText
                                    ElseIf ledgerChildNode.Name = "OPENINGBALANCE" Then
                                        Dim tempOpbal As String = Trim(ledgerChildNode.InnerText)
                                        ' The opening balance is parsed as a plain signed number.
                                        ' Text that does not parse leaves it at 0.
                                        Decimal.TryParse(tempOpbal, opbal)
                                    ElseIf ledgerChildNode.Name = "RATEOFTAXCALCULATION" Then
                                        Dim rateOfTaxText As String = Trim(ledgerChildNode.InnerText)
                                        Decimal.TryParse(rateOfTaxText, rateOfTax)
                                    End If
                                Next
                                ' A ledger with no PARENT group is dropped here.
                                If a_type <> "" Then ' account type not defined, so don't save it.
                                    account_h.Add(accountName, New ACCOUNT(accountName, a_type, address1, address2, phone, email, gstin, opbal, gstRegistrationType, rateOfTax, taxCategory))
                                End If
                            End If
                        Next
                    End If
                Next
            Next

        Catch exp As Exception
            ' Parse errors are written both to the log file and to txtLog, and the method returns
            ' before the database is opened.
            Dim lg As New LogFile
            ' Parsing failures are logged and nothing is written to the database.
            lg.writeExceptionToLogFile(exp, "Error while parsing XML file." & vbNewLine & exp.Message & vbNewLine & "Kindly regenerate XML file from Tally and try again.", "Operation Failed")
            ' The message is shown in txtLog so the user can see why nothing was imported.
            txtLog.Text = "Error while parsing XML file." & vbNewLine & exp.Message
            Return
        End Try
        '=========end of parse code === 

        txtLog.Text = ""
        ' The database phase inserts units first, then items, then accounts. Items resolve their
        ' unit through getUnitNameGivenSymbol, so the units must already be stored. A record that
        ' fails to insert is listed in txtLog and the loop moves on.
        Dim appHelper As New AppDataHelper
        Try
            ' lastDate is derived from the financial year and is used as the date of every
            ' opening-stock purchase entry.
            appHelper.openDatabase("")
            Dim fy As String = appHelper.getFinYr()
            Dim lastDate As String = appHelper.substractADay(fy)
            ' enter all units
            For Each strName As String In unit_h.Keys
                Dim unitRecord As UNIT = CType(unit_h(strName), UNIT)
                ' Unit name and symbol are trimmed and lower-cased before insertion, and the
                ' symbol here is the unit's NAME element. An item's BASEUNITS text is later looked
                ' up against it.
                If Not appHelper.insertUnitsOfMeasure(LCase(Trim(unitRecord.unitName)), LCase(Trim(unitRecord.symbol)), True, unitRecord.uqc, 0, "", 0) Then
                    ' unit not created
                    txtLog.Text &= unitRecord.unitName & " not created" & vbNewLine
                End If
            Next
            ' enter all items and enter opening balance
            For Each strName As String In item_param_h.Keys
                Dim itemRecord As ITEM = CType(item_param_h(strName), ITEM)
                ' The opening stock purchase is recorded only when the item itself was created. It
                ' is recorded even when the opening quantity is 0.
                If appHelper.insertItemIntoItemMeasure(Trim(itemRecord.itemName), appHelper.getUnitNameGivenSymbol(itemRecord.unit), 1, itemRecord.description, True, "", "", itemRecord.hsn, 0, 0, 0, itemRecord.scheme_name, 0) Then
                    appHelper.insertItemIntoPurchases(lastDate, Trim(itemRecord.itemName), itemRecord.rate, itemRecord.openingQty, False)
                Else
                    ' item not created
                    txtLog.Text &= itemRecord.itemName & " not created" & vbNewLine
                End If
            Next

            ' enter all accounts and enter opening balance
            For Each strName As String In account_h.Keys
                ' Hashtable keys come back in no guaranteed order, so accounts, like units and
                ' items, are inserted in an arbitrary order.
                Dim accountRecord As ACCOUNT = CType(account_h(strName), ACCOUNT)
                ' convert raw type to custom type
                Dim a_type As String = ""
                ' Translates the exported group names into this application's account type names.
                ' Any group not listed passes through unchanged.
                Select Case accountRecord.a_type
                    Case "Bank Accounts"
                        a_type = "Bank A/Cs"
                    Case "Bank OD A/c"
                        a_type = "Bank OD A/C"
                    Case "Purchase Accounts"
                        a_type = "Purchases A/C"
                    Case "Sales Accounts"
                        a_type = "Sales A/C"
                    Case "Direct Incomes"
                        a_type = "Direct Income"
                    Case "Indirect Incomes"
                        a_type = "Indirect Income"
                    Case "Misc. Expenses (ASSET)"
                        a_type = "Misc. Expenses"
                    Case "Deposits (Asset)"
                        a_type = "Deposits (Assets)"
                    Case "Capital Account"
                        a_type = "Capital A/C"
                    Case "Loans & Advances (Asset)"
                        a_type = "Loans & Advances"
                    Case "Secured Loans", "Unsecured Loans"
                        a_type = "Loans (Liability)"
                    Case Else
                        a_type = accountRecord.a_type
                End Select
                ' Any type containing "Duties" becomes a tax account. It is created through
                ' createTaxAccount with its rate and its opening balance unchanged, instead of
                ' going through insertAccountDetail.
                If (a_type.Contains("Duties")) Then
                    a_type = "Duties & Taxes"
                    ' enter opening balance
                    If Not appHelper.createTaxAccount(Trim(accountRecord.aname), accountRecord.rateOfTax, accountRecord.opbal, fy, True) Then
                        ' account not created
                        txtLog.Text &= accountRecord.aname & " not created" & vbNewLine
                    End If
                Else
                    Dim opbal As Decimal = accountRecord.opbal
                    ' Debit-side types are stored with a negated balance, for example an opening
                    ' balance of 500 on a type reported as "d" is saved as -500. Other types keep
                    ' the parsed sign.
                    Dim opBalType As String = appHelper.isAccountDebitOrCredit(a_type)
                    If opBalType = "d" Then
                        opbal = -1 * opbal
                    End If
                    ' address holds the joined ADDRESS lines and address2 holds the state and
                    ' country text.
                    If Not appHelper.insertAccountDetail(Trim(accountRecord.aname), accountRecord.address, accountRecord.phone, a_type, fy, accountRecord.address2, accountRecord.email, accountRecord.gstin, "", opbal, opBalType, 0, "", "", "", "", "", "", "") Then
                        ' account not created
                        txtLog.Text &= accountRecord.aname & " not created" & vbNewLine
                    End If
                End If
            Next
            ' Appended only when every loop finishes without throwing. An exception skips these
            ' lines and is written only to the log file.
            txtLog.Text &= "IMPORT COMPLETE." & vbNewLine
            txtLog.Text &= "KINDLY VERIFY YOUR DATA."

        Catch exp As Exception
            Dim lg As New LogFile
            lg.writeExceptionToLogFile(exp, "Error while importing." & vbNewLine & exp.Message & vbNewLine & "Kindly regenerate XML file from Tally and try again.", "Operation Failed")
        Finally
            ' Runs whether the import succeeds or throws, so the database opened above is always
            ' closed.
            appHelper.closeDatabase()
        End Try


    End Sub

    ''' <summary>
    ''' Opens a help video in the browser through AppReports.displayInIE.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim rpts As New AppReports
        rpts.displayInIE("https://videos.example/how-to-import-from-tally")
    End Sub
End Class
