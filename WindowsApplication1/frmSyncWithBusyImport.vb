''' <summary>
''' Imports units of measure, item categories and subcategories, stock items with their GST tax
''' groups, and ledger accounts from an XML file chosen with a .DAT extension into the application
''' database. cmdBrowse_Click stores the chosen path in importFileName, and cmdStartImport_Click
''' checks that path and then calls startImport. startImport first reads the XML into in-memory
''' Hashtables of UNIT, ITEM and ACCOUNT structures. It then writes them through AppDataHelper in a
''' fixed order: units, categories, subcategories, items, then accounts. Account group names from
''' the file are translated through accGrpBusyBkMappingHashMap, which mapAccGrpFromBusy must fill
''' before parsing, and loadTaxAccounts supplies the existing tax accounts and tax groups that each
''' item is matched against or added to.
''' </summary>
Public Class frmSyncWithBusyImport
    ''' <summary>
    ''' Form-specific code that getErrorCode combines with a message number to build the ERRCODE
    ''' text shown in this form's error boxes.
    ''' </summary>
    Public Const SyncWithBusyImport_FormCode As Integer = 1053

    ''' <summary>
    ''' Full path of the selected file. It is cleared at the start of every browse and set only
    ''' after the extension check passes, so an empty value means no usable file has been chosen.
    ''' </summary>
    Private importFileName As String
    ''' <summary>
    ''' Maps account group names found in the file to this application's group names. The Dictionary
    ''' passed to the constructor is empty and only seeds the Hashtable, so keys and values are
    ''' untyped. Looking up a name that is not present returns Nothing instead of throwing.
    ''' </summary>
    Dim accGrpBusyBkMappingHashMap As Hashtable = New Hashtable(New Dictionary(Of String, String))

    Private Sub frmSyncWithBusyImport_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Re-lays out the form's controls through adjustForm each time the window is resized.
        adjustForm(Me, False, True)
    End Sub

    Private Sub quitToolbarButton_Click(sender As System.Object, e As System.EventArgs) Handles quitToolbarButton.Click
        ' The form is hidden first so it disappears at once, and then it is closed and disposed so
        ' its resources are released.
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub QuitToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles quitToolbarButton.Click, QuitToolStripMenuItem.Click
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub cmdBrowse_Click(sender As Object, e As EventArgs) Handles cmdBrowse.Click
        ' Only .DAT files are offered. The default file name and the Desktop folder are only
        ' starting points inside the dialog.
        OpenFileDialog1.Filter = "Busy DAT File|*.DAT"
        OpenFileDialog1.FileName = "Test.DAT"
        OpenFileDialog1.InitialDirectory = Microsoft.VisualBasic.FileIO.SpecialDirectories.Desktop
        ' The path and label are cleared before the dialog opens. A cancelled dialog or a rejected
        ' file therefore leaves no stale selection for cmdStartImport_Click to use.
        importFileName = ""
        lblFileName.Text = ""
        ' Any dialog result other than Cancel is treated as a selection.
        If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then

            ' The extension is compared in upper case, so "data.dat" and "DATA.DAT" both pass. A
            ' file name typed by hand with another extension is refused with message 1213, and
            ' nothing is kept.
            If UCase(IO.Path.GetExtension(OpenFileDialog1.FileName)) <> ".DAT" Then
                MsgBox(convertToSecondryLanguage("1213") & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1213", SyncWithBusyImport_FormCode), vbExclamation, _msgBoxOperationFailed)
                Exit Sub
            End If

            importFileName = OpenFileDialog1.FileName
            ' Only the file name is displayed; the full path stays in importFileName for the
            ' import.
            lblFileName.Text = IO.Path.GetFileName(importFileName)
        End If
    End Sub

    Private Sub cmdStartImport_Click(sender As Object, e As EventArgs) Handles cmdStartImport.Click
        ' The analytics event is sent before any checks, so it is recorded even when the import is
        ' refused below.
        sendAnalytics("Tools", "SyncWithBusy", "Save")
        ' An empty path and a path whose file no longer exists both show the same message 1214 and
        ' stop before any work.
        If importFileName = "" Then
            MsgBox(convertToSecondryLanguage("1214") & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1214", SyncWithBusyImport_FormCode), vbExclamation, _msgBoxOperationFailed)
            Exit Sub
        End If

        If IO.File.Exists(importFileName) = False Then
            MsgBox(convertToSecondryLanguage("1214") & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1214", SyncWithBusyImport_FormCode), vbExclamation, _msgBoxOperationFailed)
            Exit Sub
        End If

        ' startImport runs on the UI thread. The wait cursor stays on for the whole run, and the
        ' window is kept responsive only by the Application.DoEvents calls inside startImport.
        Me.Cursor = Cursors.WaitCursor

        startImport(importFileName)

        ' startImport catches exceptions from both its parsing and its database work in its own
        ' Catch blocks, so the cursor is restored after those failures as well.
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Holds one ledger account read from the file until the database phase writes it with
    ''' insertAccountDetail. Accounts are kept in allAccountsHash, keyed by account name. The detail
    ''' and tax_regn fields receive values read from inside the account's Address element: tax_regn2
    ''' gets ITPAN, tax_regn3 gets TINNo, and detail1 to detail3 get AccNo, C4 and C5.
    ''' </summary>
    Public Structure ACCOUNT
        Dim detail1 As String
        Dim detail2 As String
        Dim detail3 As String
        Dim aname As String
        ''' <summary>
        ''' After parsing, this holds the mapped group name from accGrpBusyBkMappingHashMap, not the
        ''' name as written in the file.
        ''' </summary>
        Dim a_type As String
        Dim address As String
        Dim address2 As String
        Dim phone As String
        Dim email As String
        Dim gstin As String
        ''' <summary>
        ''' Opening balance as parsed from OPBal. It stays 0 when the element is missing or its text
        ''' is not a number.
        ''' </summary>
        Dim opbal As Decimal
        ''' <summary>
        ''' startImport fills this with Regular, Unregistered, Composition or Unknown. Unknown is
        ''' the value when the file has no dealer type.
        ''' </summary>
        Dim gstRegistrationType As String
        Dim rateOfTax As Decimal
        Dim taxCategory As String
        Dim state As String
        Dim country As String
        Dim pincode As String
        Dim tax_regn2 As String
        Dim tax_regn3 As String
        ''' <summary>
        ''' Stored as text. The Integer passed in is converted implicitly on construction and turned
        ''' back into a number with CInt when the account is written.
        ''' </summary>
        Dim credit_period As String
        ''' <summary>
        ''' The file's print name, or the account name when the print name is empty.
        ''' </summary>
        Dim display_name As String
        ''' <summary>
        ''' Parameters do not follow the field order. _country comes before _state, and
        ''' _credit_period sits between _tax_regn2 and _tax_regn3, so callers must pass arguments
        ''' positionally in exactly this sequence.
        ''' </summary>
        Public Sub New(_aname As String, _a_type As String, _address As String, _address2 As String, _phone As String, _email As String, _gstin As String, _opbal As Decimal, _gstRegistrationType As String, _rateOfTax As Decimal, _taxCategory As String, _country As String, _state As String, _pincode As String, _tax_regn2 As String, _credit_period As String, _tax_regn3 As String, _detail1 As String, _detail2 As String, _detail3 As String, _display_name As String)
            Me.aname = _aname
            Me.a_type = _a_type
            Me.address = _address
            Me.address2 = _address2
            Me.phone = _phone
            Me.email = _email
            Me.gstin = _gstin
            Me.opbal = _opbal
            Me.gstRegistrationType = _gstRegistrationType
            Me.rateOfTax = _rateOfTax
            Me.taxCategory = _taxCategory
            Me.country = _country
            Me.state = _state
            Me.pincode = _pincode
            Me.tax_regn2 = _tax_regn2
            Me.credit_period = _credit_period
            Me.tax_regn3 = _tax_regn3
            Me.detail1 = _detail1
            Me.detail2 = _detail2
            Me.detail3 = _detail3
            Me.display_name = _display_name
        End Sub
    End Structure
    ''' <summary>
    ''' Holds one stock item read from the file, keyed by item name in allItemsHash. description
    ''' holds the item's address lines joined with line breaks. The two default prices are already
    ''' tax-exclusive when the file marked them as tax-inclusive.
    ''' </summary>
    Public Structure ITEM
        Dim itemName As String
        Dim unit As String
        Dim hsn As String
        Dim description As String
        ''' <summary>
        ''' openingQty and openingValue come from OPStockInMainUnit and OPAmount. They are written
        ''' as an opening purchase dated the day given by prevFinYrStart.
        ''' </summary>
        Dim openingQty As Decimal
        Dim openingValue As Decimal
        Dim mrp As Decimal
        ''' <summary>
        ''' Taken from TaxRateCentral. Used to find or create the IGST tax account for the item.
        ''' </summary>
        Dim centralTaxPercent As Decimal
        ''' <summary>
        ''' Sum of TaxRateLocal and TaxRateLocal1. The database phase halves it into the CGST and
        ''' SGST rates, for example 18 gives 9 and 9.
        ''' </summary>
        Dim localTaxPercent As Decimal
        ''' <summary>
        ''' Taken from SchgRateLocal. It is stored with the item but is not used in the database
        ''' phase.
        ''' </summary>
        Dim localCessTaxPercent As Decimal
        ''' <summary>
        ''' Taken from SchgRateCentral. A value above 0 adds a cess account to the item's tax group.
        ''' </summary>
        Dim centralCessTaxPercent As Decimal
        Dim defaultPurchasePrice As Decimal
        Dim defaultSellingPrice As Decimal
        Dim defaultDiscountPercentage As Decimal
        Dim additional_cess As Decimal
        Dim itemGrp As String
        Dim reorderQty As Decimal
        ''' <summary>
        ''' True when the file's TaxCategory contains "exempt" in any letter case. Such items are
        ''' saved with an empty tax group name.
        ''' </summary>
        Dim isExempt As Boolean
        ''' <summary>
        ''' _isExempt is declared ByRef but is only read, never assigned.
        ''' </summary>
        Public Sub New(_itemName As String, _unit As String, _hsn As String, _description As String, _openingQty As Decimal, _openingValue As Decimal, _mrp As Decimal, _centralTaxPercent As Decimal,
                       _localTaxPercent As Decimal, _localCessTaxPercent As Decimal, _centralCessTaxPercent As Decimal, _defaultPurchasePrice As Decimal, _defaultSellingPrice As Decimal,
                       _defaultDiscountPercentage As Decimal, _additional_cess As Decimal, _itemGrp As String, _reorderQty As Decimal, ByRef _isExempt As Boolean)
            Me.itemName = _itemName
            Me.unit = _unit
            Me.hsn = _hsn
            Me.description = _description
            Me.openingQty = _openingQty
            Me.openingValue = _openingValue
            Me.mrp = _mrp
            Me.centralTaxPercent = _centralTaxPercent
            Me.localTaxPercent = _localTaxPercent
            Me.localCessTaxPercent = _localCessTaxPercent
            Me.centralCessTaxPercent = _centralCessTaxPercent
            Me.defaultPurchasePrice = _defaultPurchasePrice
            Me.defaultSellingPrice = _defaultSellingPrice
            Me.defaultDiscountPercentage = _defaultDiscountPercentage
            Me.additional_cess = _additional_cess
            Me.itemGrp = _itemGrp
            Me.reorderQty = _reorderQty
            Me.isExempt = _isExempt
        End Sub
    End Structure
    ''' <summary>
    ''' Holds one unit of measure, keyed by unit name in tmpBusyItemGrpCodeHashMap. It starts from a
    ''' Units entry and gains a second unit and a conversion factor when a UnitConversion entry
    ''' names it as the main unit.
    ''' </summary>
    Public Structure UNIT
        Dim unitName As String
        Dim symbol As String
        Dim uqc As String
        Dim secondUnit As String
        Dim conversion As Decimal
        Dim isSimpleUnit As Boolean
        ''' <summary>
        ''' secondUnit starts as Nothing and conversion starts as Nothing, which is 0 for a Decimal,
        ''' until updateCompound is called.
        ''' </summary>
        Public Sub New(_unitName As String, _symbol As String, _uqc As String)
            Me.unitName = _unitName
            Me.symbol = _symbol
            Me.uqc = _uqc
            Me.secondUnit = Nothing
            Me.conversion = Nothing
            Me.isSimpleUnit = False
        End Sub
        ''' <summary>
        ''' UNIT is a structure, so this changes only the copy it is called on. The caller must
        ''' store that copy back into the table. It also sets isSimpleUnit to True, which
        ''' startImport passes to insertUnitsOfMeasure as 1.
        ''' </summary>
        Public Sub updateCompound(_secondUnit As String, _conversion As Decimal)
            Me.secondUnit = _secondUnit
            Me.conversion = _conversion
            Me.isSimpleUnit = True
        End Sub
    End Structure
    Private Sub mapAccGrpFromBusy()
        ' Clearing first is needed because Hashtable.Add throws on a duplicate key, and this
        ' method runs both when the form loads and at the start of every import.
        accGrpBusyBkMappingHashMap.Clear()
        ' Several source groups share one target. For example, Stock-in-hand, Investments and
        ' Securities & Deposits (Asset) all become Current Assets. Any name missing from this
        ' table yields Nothing on lookup, and startImport drops accounts whose parent group is
        ' missing.
        accGrpBusyBkMappingHashMap.Add("Capital Account", "Capital A/C")
        accGrpBusyBkMappingHashMap.Add("Reserves & Surplus", "Reserves & Surplus")
        accGrpBusyBkMappingHashMap.Add("Current Assets", "Current Assets")
        accGrpBusyBkMappingHashMap.Add("Cash-in-hand", "Cash-in-hand")
        accGrpBusyBkMappingHashMap.Add("Bank Accounts", "Bank A/Cs")
        accGrpBusyBkMappingHashMap.Add("Securities & Deposits (Asset)", "Current Assets")
        accGrpBusyBkMappingHashMap.Add("Loans & Advances (Asset)", "Loans & Advances")
        accGrpBusyBkMappingHashMap.Add("Stock-in-hand", "Current Assets")
        accGrpBusyBkMappingHashMap.Add("Sundry Debtors", "Sundry Debtors")
        accGrpBusyBkMappingHashMap.Add("Current Liabilities", "Current Liabilities")
        accGrpBusyBkMappingHashMap.Add("Sundry Creditors", "Sundry Creditors")
        accGrpBusyBkMappingHashMap.Add("Duties & Taxes", "Duties & Taxes")
        accGrpBusyBkMappingHashMap.Add("Provisions/Expenses Payable", "Provisions")
        accGrpBusyBkMappingHashMap.Add("Fixed Assets", "Fixed Assets")
        accGrpBusyBkMappingHashMap.Add("Investments", "Current Assets")
        accGrpBusyBkMappingHashMap.Add("Loans (Liability)", "Loans (Liability)")
        accGrpBusyBkMappingHashMap.Add("Unsecured Loans", "Loans (Liability)")
        accGrpBusyBkMappingHashMap.Add("Bank O/D Account", "Bank OD A/C")
        accGrpBusyBkMappingHashMap.Add("Pre-Operative Expenses", "Misc. Expenses")
        accGrpBusyBkMappingHashMap.Add("Profit & Loss", "Capital A/C")

        ' Revenue-side groups. Both Revenue Accounts and Sale map to Sales A/C, and Suspense
        ' Account is treated like Pre-Operative Expenses as Misc. Expenses.
        accGrpBusyBkMappingHashMap.Add("Revenue Accounts", "Sales A/C")
        accGrpBusyBkMappingHashMap.Add("Purchase", "Purchases A/C")
        accGrpBusyBkMappingHashMap.Add("Sale", "Sales A/C")
        accGrpBusyBkMappingHashMap.Add("Expenses (Direct/Mfg.)", "Direct Expenses")
        accGrpBusyBkMappingHashMap.Add("Expenses (Indirect/Admn.)", "Indirect Expenses")
        accGrpBusyBkMappingHashMap.Add("Income (Direct/Opr.)", "Direct Income")
        accGrpBusyBkMappingHashMap.Add("Income (Indirect)", "Indirect Income")
        accGrpBusyBkMappingHashMap.Add("Suspense Account", "Misc. Expenses")
    End Sub
    ''' <summary>
    ''' Works in two phases. A parse phase fills local tables from the XML, and a database phase
    ''' writes them. If parsing throws, the error is logged and the database phase still runs with
    ''' whatever had been collected before the failure. The file is loaded as XML even though it has
    ''' a .DAT extension.
    ''' </summary>
    Private Sub startImport(ByVal xmlFileName As String)
        ' Numeric account group code mapped to the translated group name. It is filled during
        ' parsing only.
        Dim accountGrps As New Hashtable(New Dictionary(Of Integer, String))
        ' Holds UNIT values keyed by unit name, whatever the variable name suggests.
        Dim tmpBusyItemGrpCodeHashMap As Hashtable = New Hashtable(New Dictionary(Of String, UNIT))
        Dim allItemsHash As Hashtable = New Hashtable(New Dictionary(Of String, ITEM))
        Dim allAccountsHash As Hashtable = New Hashtable(New Dictionary(Of String, ACCOUNT))
        ' During parsing this maps subcategory name to parent category name. It is replaced later
        ' by a table that maps subcategory name to its database id.
        Dim itemSubCatGroupBalHash As Hashtable = New Hashtable(New Dictionary(Of String, String))
        ' Top-level item categories, meaning groups with no tmpParentGrpCode element.
        Dim itemCatList As List(Of String) = New List(Of String)

        ' The mapping is refilled before parsing so that every group and account lookup below sees
        ' the full table.
        mapAccGrpFromBusy()
        Try
            Dim xmlDoc As New System.Xml.XmlDocument
            ' Malformed XML throws here and goes to the Catch, so the parse phase is skipped
            ' entirely and the database phase writes nothing new.
            xmlDoc.Load(xmlFileName)
            Dim xmlNode As System.Xml.XmlNodeList
            ' Only direct children of the root element are examined. Each recognised section name
            ' is handled by one branch below, and other sections are ignored. Sections may come in
            ' any order, except that a UnitConversion entry can only update units already read
            ' from an earlier Units section.
            xmlNode = xmlDoc.SelectNodes("/BusyData")
            For Each rootNode As System.Xml.XmlNode In xmlNode
                For Each node As System.Xml.XmlNode In rootNode
                    ' ACCOUNT GROUP INFORMATION
                    If node.Name = "AccountGroups" Then
                        For Each groupNode As System.Xml.XmlNode In node
                            If groupNode.Name = "AccountGroup" Then
                                Dim tmpAccGrpCode As Integer = 0
                                Dim tmpGrpName As String = ""
                                For Each childNode As System.Xml.XmlNode In groupNode
                                    If childNode.Name = "Name" Then
                                        ' An unmapped group name gives Nothing here.
                                        tmpGrpName = accGrpBusyBkMappingHashMap(childNode.InnerText)
                                    ElseIf childNode.Name = "tmpCode" Then
                                        ' Assigning the text to an Integer relies on implicit
                                        ' conversion. Text that is not a number raises an
                                        ' exception that ends the parse phase in the Catch below.
                                        tmpAccGrpCode = (childNode.InnerText)
                                    End If
                                Next
                                ' A code of 0, which is also the value when tmpCode is missing, is
                                ' not stored. For a repeated code, the first group seen is kept.
                                If tmpAccGrpCode <> 0 Then
                                    If IsNothing(accountGrps(tmpAccGrpCode)) Then accountGrps.Add(tmpAccGrpCode, tmpGrpName)
                                End If
                            End If
                        Next
                    ElseIf node.Name = "Accounts" Then
                        ' Account Information
                        '<Account>
                        ' <Name>TESTTCcds</Name>
                        ' <PrintName />
                        ' <ParentGroup>Capital Account</ParentGroup>
                        ' <OPBal>0.00</OPBal>
                        ' <Address>
                        ' <Address1 />
                        ' <Address2 />
                        ' <Address3 />
                        ' <Address4 />
                        ' <PANIT />
                        ' <TINNo />
                        ' <Mobile />
                        ' <TelNo />
                        ' <Email />
                        ' <GSTNo />
                        ' </Address>
                        ' <VATSaleAccount>No</VATSaleAccount>
                        ' <TypeOfDealerVAT>14% VAT Registered</TypeOfDealerVAT>
                        ' <VATRateSale>14.00</VATRateSale>
                        ' <SalesTaxRate>15.000000</SalesTaxRate>
                        ' <VATNo>1</VATNo>
                        ' <ECCNo />
                        ' <RangeCode />
                        ' <Division />
                        ' <Commissionerate />
                        ' <CSTRegNo />
                        ' <CSTForm />
                        ' <TypeOfCustomer1>Individual</TypeOfCustomer1>
                        ' <ParticularsOfExcise />
                        ' <TypeOfDealerGST>UIN Holder</TypeOfDealerGST>
                        ' <IREPNumber />
                        ' <NPWPRegNo />
                        ' <NPWPShopType />
                        ' <NPWPShopCode />
                        ' <NPWPBranchCode />
                        ' <IRN />
                        ' <AuthToken />
                        ' <BankAccount />
                        ' <AccNo />
                        ' <TypeOfTransaction>Current</TypeOfTransaction>
                        ' <MICRNo />
                        ' <CreditDaysForSale />
                        ' <CreditDaysForPurc />
                        ' <CreditLimit />
                        ' <Pay-InSlip />
                        ' <STRegNo />
                        ' <TypeOfCustomer2>Service Receiver</TypeOfCustomer2>
                        ' <D2>No</D2>
                        ' <D3>No</D3>
                        ' <D4>No</D4>
                        ' <D5>No</D5>
                        ' <D6>No</D6>
                        ' <D7 />
                        ' <D8 />
                        ' <Department>General</Department>
                        ' <C1>No</C1>
                        ' <DefaultBank />
                        ' <C3>No</C3>
                        ' <C4>Generic</C4>
                        ' <C5>Normal</C5>
                        ' <CashFlowGroup>Balance Sheet</CashFlowGroup>
                        ' <TCSType>%TDS 206C(1)</TCSType>
                        ' <Currency />
                        '</Account>

                        For Each accountNode As System.Xml.XmlNode In node
                            ' Each Account element is gathered field by field into locals and then
                            ' becomes one ACCOUNT structure.
                            If accountNode.Name = "Account" Then
                                Dim tmpName As String = ""
                                Dim tmpPrintName As String = ""
                                Dim tmpParentGroup As String = ""
                                Dim tmpAddress1 As String = ""
                                Dim tmpAddress2 As String = ""
                                Dim tmpMobile As String = ""
                                Dim tmpEmail As String = ""
                                Dim tmpGSTNo As String = ""
                                Dim tmpOPBAL As Decimal = 0
                                ' Unknown is kept when the account has no TypeOfDealerGST element.
                                Dim tmpTypeOfDealerGST As String = "Unknown"
                                ' The rate of tax and the tax category are not read from the file.
                                ' Every account is created with 0 and "Sale".
                                Dim tmprateOfTax As Decimal = 0
                                Dim tmpTaxCategory As String = "Sale"
                                Dim tmpCountry As String = ""
                                Dim tmpState As String = ""
                                Dim tmpPincode As String = ""
                                Dim credit_period As Integer = 0
                                Dim PAN As String = "" ' itpan
                                Dim TIN As String = "" 'tin
                                Dim D1 As String = "" 'accno
                                Dim D2 As String = "" ' c4
                                Dim D3 As String = "" 'c5
                                ' Four address slots, filled by position from Address1 to
                                ' Address4. They are joined into two address lines after the child
                                ' loop.
                                Dim addressBuilder As String() = New String(3) {"", "", "", ""}

                                For Each childNode As System.Xml.XmlNode In accountNode
                                    If childNode.Name = "Name" Then
                                        tmpName = childNode.InnerText
                                        ' Double and single quotes are removed from the name. For
                                        ' example, Ram's "Store" becomes Rams Store.
                                        tmpName = tmpName.Replace("""", "")
                                        tmpName = tmpName.Replace("'", "")
                                        If tmpName = "" OrElse tmpName = Nothing Then Continue For
                                    ElseIf childNode.Name = "PrintName" Then
                                        tmpPrintName = childNode.InnerText
                                    ElseIf childNode.Name = "ParentGroup" Then
                                        ' Nothing when the group is not in the mapping. In VB,
                                        ' Nothing compares equal to "", so the check before adding
                                        ' the account then fails and the account is dropped.
                                        tmpParentGroup = accGrpBusyBkMappingHashMap(childNode.InnerText)
                                    ElseIf childNode.Name = "OPBal" Then
                                        Dim bal As String = Trim(childNode.InnerText)
                                        ' Decimal.TryParse sets the balance to 0 when the text
                                        ' cannot be parsed.
                                        Decimal.TryParse(bal, tmpOPBAL)
                                    ElseIf childNode.Name = "Address" Then
                                        ' Contact, tax and location fields are read from inside
                                        ' the Address element, not from the account level.
                                        For Each adressNode As System.Xml.XmlNode In childNode
                                            If adressNode.Name = "Address1" Then
                                                addressBuilder(0) = adressNode.InnerText
                                            ElseIf adressNode.Name = "Address2" Then
                                                addressBuilder(1) = adressNode.InnerText
                                            ElseIf adressNode.Name = "Address3" Then
                                                addressBuilder(2) = adressNode.InnerText
                                            ElseIf adressNode.Name = "Address4" Then
                                                addressBuilder(3) = adressNode.InnerText
                                            ElseIf adressNode.Name = "Mobile" Then
                                                ' Mobile always overwrites the phone. A TelNo is
                                                ' therefore used only when it appears after an empty
                                                ' or missing Mobile, as in the element order of the
                                                ' sample above.
                                                tmpMobile = adressNode.InnerText
                                            ElseIf adressNode.Name = "TelNo" Then
                                                If tmpMobile = "" Then
                                                    tmpMobile = adressNode.InnerText
                                                End If
                                            ElseIf adressNode.Name = "Email" Then
                                                tmpEmail = adressNode.InnerText
                                            ElseIf adressNode.Name = "GSTNo" Then
                                                tmpGSTNo = adressNode.InnerText
                                            ElseIf adressNode.Name = "ITPAN" Then
                                                PAN = adressNode.InnerText
                                            ElseIf adressNode.Name = "TINNo" Then
                                                TIN = adressNode.InnerText
                                            ElseIf adressNode.Name = "CountryName" Then
                                                tmpCountry = adressNode.InnerText
                                            ElseIf adressNode.Name = "StateName" Then
                                                tmpState = adressNode.InnerText
                                            ElseIf adressNode.Name = "PINCode" Then
                                                tmpPincode = adressNode.InnerText
                                            ElseIf adressNode.Name = "AccNo" Then
                                                D1 = adressNode.InnerText
                                            ElseIf adressNode.Name = "C4" Then
                                                D2 = adressNode.InnerText
                                            ElseIf adressNode.Name = "C5" Then
                                                D3 = adressNode.InnerText
                                            End If
                                        Next
                                    ElseIf childNode.Name = "CreditDaysForSale" OrElse childNode.Name = "CreditDaysForPurc" Then
                                        ' The credit period is the larger of sale and purchase
                                        ' credit days. For example, 30 and 45 give 45. Text that
                                        ' cannot be parsed counts as 0 and never lowers a value
                                        ' already found.
                                        Dim tmpCreditPeriod As Integer = 0
                                        Integer.TryParse(childNode.InnerText, tmpCreditPeriod)
                                        If tmpCreditPeriod > credit_period Then
                                            credit_period = tmpCreditPeriod
                                        End If
                                    ElseIf childNode.Name = "TypeOfDealerGST" Then
                                        ' Registered becomes Regular and Un-Registered becomes
                                        ' Unregistered. Composition is kept as it is. UIN Holder
                                        ' and every other value become Unknown.
                                        tmpTypeOfDealerGST = childNode.InnerText
                                        If tmpTypeOfDealerGST = "Registered" Then
                                            tmpTypeOfDealerGST = "Regular"
                                        ElseIf tmpTypeOfDealerGST = "Un-Registered" Then
                                            tmpTypeOfDealerGST = "Unregistered"
                                        ElseIf tmpTypeOfDealerGST = "Composition" Then
                                            tmpTypeOfDealerGST = "Composition"
                                        ElseIf tmpTypeOfDealerGST = "UIN Holder" Then
                                            tmpTypeOfDealerGST = "Unknown"
                                        Else
                                            tmpTypeOfDealerGST = "Unknown"
                                        End If
                                    End If
                                Next

                                For Each addressField As String In addressBuilder
                                    If addressField <> "" Then
                                        If tmpAddress1 = "" Then
                                            tmpAddress1 = addressField
                                        ElseIf tmpAddress2 = "" Then
                                            tmpAddress2 = addressField
                                        Else
                                            tmpAddress2 = tmpAddress2 & ", " & addressField
                                        End If
                                    End If
                                Next
                                ' Accounts without a mapped parent group are skipped. For a
                                ' repeated account name, the first account read is kept and later
                                ' ones are ignored.
                                If tmpParentGroup <> "" Then
                                    ' PAN goes into tax_regn2, TIN into tax_regn3, and AccNo, C4
                                    ' and C5 into the three detail fields. IIf falls back to the
                                    ' account name as display name when the print name is empty.
                                    If IsNothing(allAccountsHash(tmpName)) Then allAccountsHash.Add(tmpName, New ACCOUNT(tmpName, tmpParentGroup, tmpAddress1, tmpAddress2, tmpMobile, tmpEmail, tmpGSTNo, tmpOPBAL, tmpTypeOfDealerGST, tmprateOfTax, tmpTaxCategory, tmpCountry, tmpState, tmpPincode, PAN, credit_period, TIN, D1, D2, D3, IIf(tmpPrintName = "", tmpName, tmpPrintName)))
                                End If
                            End If
                        Next
                    ElseIf node.Name = "ItemGroups" Then
                        ' Item Groups Information 
                        '<ItemGroup>
                        ' <Name>Category-A</Name>
                        ' <ParentGroupName />
                        ' <tmpPrimaryGrpCode />
                        ' <tmpParentGrpCode>0</tmpParentGrpCode>
                        '</ItemGroup>
                        '<ItemGroup>
                        ' <Name>Category-B</Name>
                        ' <ParentGroupName>Category-A</ParentGroupName>
                        ' <tmpPrimaryGrpCode />
                        ' <tmpParentGrpCode>1</tmpParentGrpCode>
                        For Each childNode As System.Xml.XmlNode In node
                            ' Each ItemGroup becomes either a top-level category or a subcategory
                            ' with a named parent.
                            If childNode.Name = "ItemGroup" Then
                                Dim tmpItemGrpName As String = ""
                                Dim tmpIsSubCategorySimpleCategory As Boolean = False
                                Dim tmpSubCategorySimpleCategory As String = ""
                                For Each itemGrpNode As System.Xml.XmlNode In childNode
                                    If itemGrpNode.Name = "Name" Then
                                        tmpItemGrpName = itemGrpNode.InnerText
                                    ElseIf itemGrpNode.Name = "ParentGroupName" Then
                                        tmpSubCategorySimpleCategory = itemGrpNode.InnerText
                                    ElseIf itemGrpNode.Name = "tmpParentGrpCode" Then
                                        ' The mere presence of tmpParentGrpCode marks the group as
                                        ' a subcategory, whatever its value, even 0 or empty.
                                        ' ParentGroupName then gives its parent, which may be
                                        ' empty.
                                        tmpIsSubCategorySimpleCategory = True
                                    End If
                                Next
                                If tmpIsSubCategorySimpleCategory Then
                                    ' Hashtable.Add throws if the same subcategory name appears
                                    ' twice, and that ends the parse phase in the Catch.
                                    itemSubCatGroupBalHash.Add(tmpItemGrpName, tmpSubCategorySimpleCategory)
                                Else
                                    ' Repeated category names are kept in the list. Each entry is
                                    ' passed to createItemCategory, which decides what happens
                                    ' with duplicates.
                                    itemCatList.Add(tmpItemGrpName)
                                End If
                            End If
                        Next
                    ElseIf node.Name = "Units" Then
                        ' Units
                        '<Unit>
                        ' <Name>Nos</Name>
                        ' <PrintName>Number</PrintName>
                        ' <UQC>NOS-NUMBERS</UQC>
                        '</Unit>
                        '<Unit>
                        ' <Name>kg</Name>
                        '</Unit>
                        For Each childNode As System.Xml.XmlNode In node
                            If childNode.Name = "Unit" Then
                                Dim unitName As String = ""
                                Dim printName As String = ""
                                Dim uqc As String = ""
                                For Each unitNode As System.Xml.XmlNode In childNode
                                    If unitNode.Name = "Name" Then
                                        unitName = unitNode.InnerText
                                    ElseIf unitNode.Name = "PrintName" Then
                                        printName = unitNode.InnerText
                                    ElseIf unitNode.Name = "UQC" Then
                                        uqc = unitNode.InnerText
                                    End If
                                Next
                                ' The print name falls back to the unit name and is stored as the
                                ' unit's symbol.
                                If printName = "" Then
                                    printName = unitName
                                End If
                                ' Units with an empty name are skipped. For a repeated unit name,
                                ' the first one read is kept.
                                If unitName <> "" AndAlso IsNothing(tmpBusyItemGrpCodeHashMap(unitName)) Then
                                    tmpBusyItemGrpCodeHashMap.Add(unitName, New UNIT(unitName, printName, uqc))
                                End If
                            End If
                        Next
                    ElseIf node.Name = "UnitConversion" Then
                        ' Unit Conversion
                        '<UnitConversion>
                        ' <MainUnitName>bag</MainUnitName>
                        ' <SubUnitName>kg</SubUnitName>
                        ' <ConFactor>50.000000</ConFactor>
                        '</UnitConversion>

                        For Each childNode As System.Xml.XmlNode In node
                            If childNode.Name = "UnitConversion" Then
                                Dim mainUnitName As String = ""
                                Dim printName As String = ""
                                Dim subUnitName As String = ""
                                Dim secondUnitConFactor As String = ""
                                Dim secondUnitConFactorDecimal As Decimal = 0
                                For Each conversionNode As System.Xml.XmlNode In childNode
                                    If conversionNode.Name = "MainUnitName" Then
                                        mainUnitName = conversionNode.InnerText
                                    ElseIf conversionNode.Name = "SubUnitName" Then
                                        subUnitName = conversionNode.InnerText
                                    ElseIf conversionNode.Name = "ConFactor" Then
                                        ' The factor stays 0 when ConFactor is missing or cannot
                                        ' be parsed.
                                        Decimal.TryParse(conversionNode.InnerText, secondUnitConFactorDecimal)
                                    End If
                                Next
                                ' A conversion whose main unit was not read earlier is ignored.
                                ' The sub-unit name is stored without checking that it exists.
                                If Not IsNothing(tmpBusyItemGrpCodeHashMap(mainUnitName)) Then
                                    ' Reading a UNIT out of the Hashtable unboxes a copy of the
                                    ' structure.
                                    Dim mainUnit As UNIT = tmpBusyItemGrpCodeHashMap(mainUnitName)
                                    mainUnit.updateCompound(subUnitName, secondUnitConFactorDecimal)
                                    ' Writing the changed copy back is what makes updateCompound
                                    ' take effect. Without this line the table would still hold
                                    ' the simple unit.
                                    tmpBusyItemGrpCodeHashMap(mainUnitName) = mainUnit
                                End If
                            End If
                        Next
                    ElseIf node.Name = "Items" Then
                        ' Items

                        '<Item>
                        ' <Name>cola</Name>
                        ' <ParentGroup>Category-A</ParentGroup>
                        ' <MainUnit>bag</MainUnit>
                        ' <OPQty>0.000000</OPQty>
                        ' <OPValue>0.000000</OPValue>
                        ' <StockQty>24.000000</StockQty>
                        ' <OPStockInMainUnit>0.000000</OPStockInMainUnit>
                        ' <OPAmount>0.000000</OPAmount>
                        ' <Address>
                        ' <Address1 />
                        ' <Address2 />
                        ' <Address3 />
                        ' <Address4 />
                        ' </Address>
                        ' <Details1 />
                        ' <Details2 />
                        ' <Details3 />
                        ' <Details4 />
                        ' <Details5 />
                        ' <Details6 />
                        ' <Details7 />
                        ' <Details8 />
                        ' <Details9 />
                        ' <Details10 />
                        ' <Details11 />
                        ' <Details12 />
                        ' <Details13 />
                        ' <C1 />
                        ' <C2 />
                        ' <C3 />
                        ' <Style />
                        ' <SalesAccount>bsgh</SalesAccount>
                        ' <PurchaseAccount>3. input kgst</PurchaseAccount>
                        ' <SalesRateIncTax>No</SalesRateIncTax>
                        ' <PurchaseRateIncTax>No</PurchaseRateIncTax>
                        ' <SalesDiscount>0.000000</SalesDiscount>
                        ' <MRP>0.000000</MRP>
                        ' <ReorderLevel>0.000000</ReorderLevel>
                        ' <SalesTax>0.000000</SalesTax>
                        ' <PurchaseTax>0.000000</PurchaseTax>
                        ' <AddCess>0.000000</AddCess>
                        ' <VAT>0.000000</VAT>
                        ' <CST>0.000000</CST>
                        ' <TaxCategory>Taxable</TaxCategory>
                        ' <InputTaxPer />
                        ' <OutputTaxPer />
                        ' <ExciseType />
                        ' <Brand />
                        ' <LocalTaxRate>0.000000</LocalTaxRate>
                        ' <LocalSchgRate>0.000000</LocalSchgRate>
                        ' <CentralTaxRate>0.000000</CentralTaxRate>
                        ' <CentralSchgRate>0.000000</CentralSchgRate>
                        ' <UTTaxRate>0.000000</UTTaxRate>
                        ' <UTSchgRate>0.000000</UTSchgRate>
                        ' <IGSTRate>0.000000</IGSTRate>
                        ' <SGSTRate>0.000000</SGSTRate>
                        ' <CGSTRate>0.000000</CGSTRate>
                        ' <HSNCode />
                        ' <OtherTaxRate />
                        ' <ISTaxRate>0.000000</ISTaxRate>
                        ' <ISSchgRate>0.000000</ISSchgRate>
                        ' <ManufacturingDate />
                        ' <ExpiryDate />
                        ' <Batch_No />
                        ' <Standardcost>0.000000</Standardcost>
                        ' <tmpVatAccYear />
                        ' <OPSalesAmt>0.000000</OPSalesAmt>
                        ' <OPPurcAmt>0.000000</OPPurcAmt>
                        ' <OPVATAmount>0.000000</OPVATAmount>
                        ' <ItemImage />
                        ' <tmpSecionIndex />
                        ' <AlternateUnits>
                        ' <tmpAlternateUnit1Code>1</tmpAlternateUnit1Code>
                        ' <tmpAlternateUnit2Code>0</tmpAlternateUnit2Code>
                        ' <tmpAlternateUnit3Code>0</tmpAlternateUnit3Code>
                        ' </AlternateUnits>
                        '</Item>
                        For Each childNode As System.Xml.XmlNode In node
                            ' Each Item element is gathered into locals and then becomes one ITEM
                            ' structure.
                            If childNode.Name = "Item" Then
                                Dim tmpItemName As String = ""
                                Dim tmpUnit As String = ""
                                Dim tmpItemGrp As String = ""
                                Dim tmpAddress As String = ""
                                Dim tmpHsn As String = ""
                                Dim tmpOpeningStock As Decimal = 0
                                Dim tmpOpeningValue As Decimal = 0
                                Dim tmpMrp As Decimal = 0
                                Dim tmpDefaultPurchasePrice As Decimal = 0
                                Dim reorder As Decimal = 0
                                Dim tmpDefaultSellingPrice As Decimal = 0
                                Dim tmpDefaultDiscountPercentage As Decimal = 0
                                Dim tmpPurchaseTaxRateCentral As Decimal = 0
                                Dim tmpPurchaseTaxRateState As Decimal = 0
                                Dim tmpPurchaseTaxRateLocal As Decimal = 0
                                Dim addCess As Decimal = 0
                                Dim totalRate As Decimal = 0
                                Dim isTaxIncludedSaleRate As Boolean = False
                                Dim isTaxIncludedPurcRate As Boolean = False
                                Dim isExempt As Boolean = False
                                Dim addressBuilder As String() = New String(3) {"", "", "", ""}

                                For Each childNode2 As System.Xml.XmlNode In childNode
                                    If childNode2.Name = "Name" Then
                                        tmpItemName = childNode2.InnerText
                                        If tmpItemName = "" OrElse tmpItemName = Nothing Then
                                            Continue For
                                        End If
                                    ElseIf childNode2.Name = "ParentGroup" Then
                                        tmpItemGrp = childNode2.InnerText
                                    ElseIf childNode2.Name = "MainUnit" Then
                                        tmpUnit = childNode2.InnerText
                                    ElseIf childNode2.Name = "OPStockInMainUnit" Then
                                        ' Opening quantity comes from OPStockInMainUnit, not from
                                        ' OPQty.
                                        Decimal.TryParse(childNode2.InnerText, tmpOpeningStock)
                                    ElseIf childNode2.Name = "OPAmount" Then
                                        Decimal.TryParse(childNode2.InnerText, tmpOpeningValue)
                                    ElseIf childNode2.Name = "SalePrice" Then
                                        Decimal.TryParse(childNode2.InnerText, tmpDefaultSellingPrice)
                                    ElseIf childNode2.Name = "PurchasePrice" Then
                                        Decimal.TryParse(childNode2.InnerText, tmpDefaultPurchasePrice)
                                    ElseIf childNode2.Name = "SalesDiscount" Then
                                        Decimal.TryParse(childNode2.InnerText, tmpDefaultDiscountPercentage)
                                    ElseIf childNode2.Name = "MRP" Then
                                        Decimal.TryParse(childNode2.InnerText, tmpMrp)
                                    ElseIf childNode2.Name = "HSNCode" Then
                                        tmpHsn = childNode2.InnerText
                                    ElseIf childNode2.Name = "TaxRateLocal" Then
                                        Dim cgstPercentage As Decimal = 0
                                        Decimal.TryParse(childNode2.InnerText, cgstPercentage)
                                        ' The two local tax rates are added together. For example,
                                        ' TaxRateLocal 9 and TaxRateLocal1 9 give a total of 18,
                                        ' which is later split again into two halves.
                                        totalRate = totalRate + cgstPercentage
                                    ElseIf childNode2.Name = "TaxRateLocal1" Then
                                        Dim sgstPercentage As Decimal = 0
                                        Decimal.TryParse(childNode2.InnerText, sgstPercentage)
                                        totalRate = totalRate + sgstPercentage
                                    ElseIf childNode2.Name = "TaxRateCentral" Then
                                        ' The central and surcharge rates are stored in locals
                                        ' whose names do not match their source elements.
                                        ' TaxRateCentral feeds the item's centralTaxPercent,
                                        ' SchgRateLocal feeds localCessTaxPercent, and
                                        ' SchgRateCentral feeds centralCessTaxPercent.
                                        Decimal.TryParse(childNode2.InnerText, tmpPurchaseTaxRateCentral)
                                    ElseIf childNode2.Name = "SchgRateLocal" Then
                                        Decimal.TryParse(childNode2.InnerText, tmpPurchaseTaxRateState)
                                    ElseIf childNode2.Name = "SchgRateCentral" Then
                                        Decimal.TryParse(childNode2.InnerText, tmpPurchaseTaxRateLocal)
                                    ElseIf childNode2.Name = "AddCess" Then
                                        Decimal.TryParse(childNode2.InnerText, addCess)
                                    ElseIf childNode2.Name = "TaxCategory" Then
                                        ' Any tax category containing "exempt", in any letter
                                        ' case, marks the item exempt.
                                        If childNode2.InnerText.ToLower.Contains("exempt") Then
                                            isExempt = True
                                        End If
                                    ElseIf childNode2.Name = "TaxInclSalePrice" Then
                                        Dim tmpIsTaxIncludedSaleRate As String = childNode2.InnerText
                                        ' Only text that contains "true", in any letter case, sets
                                        ' the flag. Values such as "Yes" leave the price as given.
                                        If tmpIsTaxIncludedSaleRate.ToLower.Contains("true") Then
                                            isTaxIncludedSaleRate = True
                                        End If
                                    ElseIf childNode2.Name = "TaxInclPurcPrice" Then
                                        Dim tmpIsTaxIncludedPurcRate As String = childNode2.InnerText
                                        If tmpIsTaxIncludedPurcRate.ToLower.Contains("true") Then
                                            isTaxIncludedPurcRate = True
                                        End If
                                    ElseIf childNode2.Name = "ReorderLevel" Then
                                        Decimal.TryParse(childNode2.InnerText, reorder)
                                    ElseIf childNode2.Name = "Address" Then
                                        For Each adressNode As System.Xml.XmlNode In childNode2
                                            If adressNode.Name = "Address1" Then
                                                addressBuilder(0) = adressNode.InnerText
                                            ElseIf adressNode.Name = "Address2" Then
                                                addressBuilder(1) = adressNode.InnerText
                                            ElseIf adressNode.Name = "Address3" Then
                                                addressBuilder(2) = adressNode.InnerText
                                            ElseIf adressNode.Name = "Address4" Then
                                                addressBuilder(3) = adressNode.InnerText
                                            End If
                                        Next
                                    End If
                                Next

                                ' The item's address lines become its description and are joined
                                ' with line breaks rather than commas.
                                For Each addressField As String In addressBuilder
                                    If addressField <> "" Then
                                        If tmpAddress = "" Then
                                            tmpAddress = addressField
                                        Else
                                            tmpAddress = tmpAddress & vbCrLf & addressField
                                        End If
                                    End If
                                Next
                                ' The tax-inclusive price is reduced to its pre-tax amount using
                                ' only the combined local rate. For example, 118 at a totalRate of
                                ' 18 becomes 118 / 1.18 = 100. A rate of 0 leaves the price
                                ' unchanged.
                                If isTaxIncludedPurcRate Then
                                    tmpDefaultPurchasePrice = tmpDefaultPurchasePrice / (1 + (totalRate / 100))
                                End If
                                If isTaxIncludedSaleRate Then
                                    tmpDefaultSellingPrice = tmpDefaultSellingPrice / (1 + (totalRate / 100))
                                End If

                                ' For a repeated item name, the first item read is kept.
                                If IsNothing(allItemsHash(tmpItemName)) Then
                                    ' Argument positions decide the fields. totalRate goes into
                                    ' localTaxPercent, and the two surcharge rates go into
                                    ' localCessTaxPercent and centralCessTaxPercent.
                                    allItemsHash.Add(tmpItemName, New ITEM(tmpItemName, tmpUnit, tmpHsn, tmpAddress, tmpOpeningStock, tmpOpeningValue, tmpMrp, tmpPurchaseTaxRateCentral, totalRate, tmpPurchaseTaxRateState, tmpPurchaseTaxRateLocal, tmpDefaultPurchasePrice, tmpDefaultSellingPrice, tmpDefaultDiscountPercentage, addCess, tmpItemGrp, reorder, isExempt))
                                End If
                            End If
                        Next
                    End If
                Next
            Next
        Catch ex As Exception
            Dim lf As LogFile = New LogFile
            ' Parse failures are only logged. Execution continues into the database phase with the
            ' partly filled tables.
            lf.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
        End Try


        ' Estimate total import operation (used for progress information)
        Dim totalOperations As Integer = 0
        totalOperations += itemCatList.Count
        totalOperations += itemSubCatGroupBalHash.Count
        totalOperations += tmpBusyItemGrpCodeHashMap.Count
        totalOperations += allItemsHash.Count
        totalOperations += allAccountsHash.Count
        Dim progressUnitOfMeasurement As Integer = 0

        Dim db As New AppDataHelper
        Try
            ' finYr is passed to each account insert. prevFinYrStart, derived from it by
            ' substractADay, dates every new tax account and every opening-stock purchase.
            db.openDatabase("")
            Dim finYr As String = db.getFinYr()
            Dim prevFinYrStart As String = db.substractADay(finYr)

            ' Units are written first so that items inserted later can refer to them by name.
            For Each singleUnitMeasure In tmpBusyItemGrpCodeHashMap.Keys
                Application.DoEvents()
                Dim tmpItemGrpObj As UNIT = tmpBusyItemGrpCodeHashMap(singleUnitMeasure)
                lblStatus.Text = "Importing Unit Of Measurement: " & tmpItemGrpObj.unitName
                ' Names and symbols are trimmed and lower-cased. A Nothing second unit becomes ""
                ' through the VB Trim function. The conversion factor is passed as a whole number
                ' through Convert.ToInt32, which rounds to nearest even, so 50.000000 becomes 50
                ' and 2.5 becomes 2.
                If Not db.insertUnitsOfMeasure(LCase(Trim(tmpItemGrpObj.unitName)), LCase(Trim(tmpItemGrpObj.symbol)), True, tmpItemGrpObj.uqc, IIf(tmpItemGrpObj.isSimpleUnit, 1, 0), LCase(Trim(tmpItemGrpObj.secondUnit)), Convert.ToInt32(tmpItemGrpObj.conversion), "") Then
                    ' A failed insert is noted in the log, and the import continues with the next
                    ' unit.
                    txtLog.Text += tmpItemGrpObj.unitName & " not created" & vbCrLf
                End If
                progressUnitOfMeasurement += 1
            Next

            For Each tmaItemCat In itemCatList
                Application.DoEvents()
                lblStatus.Text = "Importing Item Category: " & tmaItemCat
                ' A category named General is created as "default".
                If tmaItemCat = "General" Then tmaItemCat = "default"
                If Not db.createItemCategory(tmaItemCat, "") Then
                    txtLog.Text += tmaItemCat & " not created" & vbCrLf
                End If
                progressUnitOfMeasurement += 1
            Next

            ' Subcategories are created after categories so that each parent category already
            ' exists.
            For Each tmpItemSubCatKey In itemSubCatGroupBalHash.Keys
                Dim catItemGrpTmp As String = itemSubCatGroupBalHash(tmpItemSubCatKey)
                Dim subCatItemGrpTmp As String = tmpItemSubCatKey.ToString
                Application.DoEvents()
                lblStatus.Text = "Importing Item Sub Category: " & subCatItemGrpTmp
                If subCatItemGrpTmp = "General" Then subCatItemGrpTmp = "default"
                ' A parent named General is renamed the same way as the category, so that it
                ' matches the "default" category created above.
                If catItemGrpTmp = "General" Then catItemGrpTmp = "default"
                If Not db.createItemSubCategory(subCatItemGrpTmp, catItemGrpTmp, "") Then
                    ' The log shows the name as it appeared in the file, before any renaming.
                    txtLog.Text += tmpItemSubCatKey.ToString & " not created" & vbCrLf
                End If
                progressUnitOfMeasurement += 1
            Next

            ' reload the subcategories, including the newly created ones
            Dim SQLReader As SQLite.SQLiteDataReader = Nothing
            ' Items need subcategory ids, not names. The table is rebuilt from the database so
            ' that it covers both subcategories that already existed and ones just created.
            db.selectFromDatabase("select subcategory_name,subcategory_id from item_subcategory;", SQLReader, Nothing)
            itemSubCatGroupBalHash = New Hashtable()
            While SQLReader.Read()
                ' Hashtable.Add throws if the query returns the same subcategory name twice, and
                ' the database phase then ends in its Catch.
                itemSubCatGroupBalHash.Add(SQLReader("subcategory_name").ToString(), SQLReader("subcategory_id").ToString())
            End While

            ' Items are written after units and subcategories because each insert refers to both.
            For Each tmpItemObject In allItemsHash.Keys
                Dim tmpItemObj As ITEM = allItemsHash(tmpItemObject)
                Application.DoEvents()
                lblStatus.Text = "Importing Item: " & tmpItemObj.itemName
                Dim salesGstGrpName As String = ""
                Dim sgstPercent As Decimal = 0
                Dim tmpSgstPercent As Decimal = 0
                Dim tmpCGstPercent As Decimal = 0
                Dim centralTaxPercent As Decimal = 0
                Dim centralCessTaxPercent As Decimal = 0

                Dim dtCGST As DataTable = New DataTable
                Dim dtSGST As DataTable = New DataTable
                Dim dtIGST As DataTable = New DataTable
                Dim dtCess As DataTable = New DataTable
                Dim dtTaxGroup As DataTable = New DataTable
                ' Tax tables are reloaded for every item, so tax accounts and groups created for
                ' earlier items are found rather than created again.
                loadTaxAccounts(db, dtCGST, dtSGST, dtIGST, dtCess, dtTaxGroup)

                Decimal.TryParse(tmpItemObj.localTaxPercent, sgstPercent)
                ' The combined local rate is split into two equal halves. For example, 18 gives a
                ' CGST rate of 9 and an SGST rate of 9.
                tmpSgstPercent = sgstPercent / 2
                tmpCGstPercent = sgstPercent / 2
                Decimal.TryParse(tmpItemObj.centralTaxPercent, centralTaxPercent)
                Decimal.TryParse(tmpItemObj.centralCessTaxPercent, centralCessTaxPercent)

                ' Matching is numeric on the Decimal percentage column. relatedSGSTTaxAccounts is
                ' matched against dtCGST and, when missing, created with a CGST@ name.
                ' relatedCGSTTaxAccounts is matched against dtSGST and created with an SGST@ name.
                Dim relatedSGSTTaxAccounts As DataRow() = dtCGST.Select("percentage = " & tmpSgstPercent)
                Dim relatedCGSTTaxAccounts As DataRow() = dtSGST.Select("percentage = " & tmpCGstPercent)
                Dim relatedIGSTTaxAccounts As DataRow() = dtIGST.Select("percentage = " & centralTaxPercent)
                Dim relatedCessTaxAccounts As DataRow() = dtCess.Select("percentage = " & centralCessTaxPercent)

                Dim appCreatedANewTaxAccount As Boolean = False
                Dim appCreatedANewTaxGroupAccount As Boolean = False

                If Not relatedSGSTTaxAccounts.Count > 0 Then
                    ' When no account has this rate, one is created in the database. A row is then
                    ' built but not added to the table, so that the group lookup below still has a
                    ' scheme name to use.
                    appCreatedANewTaxAccount = db.createTaxAccount("CGST@" & tmpSgstPercent.ToString & "%", tmpSgstPercent, 0, prevFinYrStart, True, "")
                    Dim row As DataRow = dtCGST.NewRow()
                    row("scheme_name") = "CGST@" & tmpSgstPercent.ToString & "%"
                    row("percentage") = tmpSgstPercent
                    relatedSGSTTaxAccounts = {row}
                End If

                If Not relatedCGSTTaxAccounts.Count > 0 Then
                    appCreatedANewTaxAccount = db.createTaxAccount("SGST@" & tmpCGstPercent.ToString & "%", tmpCGstPercent, 0, prevFinYrStart, True, "")
                    Dim row As DataRow = dtSGST.NewRow()
                    row("scheme_name") = "SGST@" & tmpCGstPercent.ToString & "%"
                    row("percentage") = tmpCGstPercent
                    relatedCGSTTaxAccounts = {row}
                End If

                If Not relatedIGSTTaxAccounts.Count > 0 Then
                    appCreatedANewTaxAccount = db.createTaxAccount("IGST@" & centralTaxPercent.ToString & "%", centralTaxPercent, 0, prevFinYrStart, True, "")
                    Dim row As DataRow = dtIGST.NewRow()
                    row("scheme_name") = "IGST@" & centralTaxPercent.ToString & "%"
                    row("percentage") = centralTaxPercent
                    relatedIGSTTaxAccounts = {row}
                End If

                ' A cess account is created only when the cess rate is above 0. With no cess,
                ' relatedCessTaxAccounts may stay empty and is not read.
                If Not relatedCessTaxAccounts.Count > 0 AndAlso centralCessTaxPercent > 0 Then
                    appCreatedANewTaxAccount = db.createTaxAccount("Cess@" & centralCessTaxPercent.ToString & "%", centralCessTaxPercent, 0, prevFinYrStart, True, "")
                    Dim row As DataRow = dtCess.NewRow()
                    row("scheme_name") = "Cess@" & centralCessTaxPercent.ToString & "%"
                    row("percentage") = centralCessTaxPercent
                    relatedCessTaxAccounts = {row}
                End If


                Dim searchedGrp As DataRow()
                ' Without cess, the group must have an empty cess member, so a group that includes
                ' a cess is not chosen. With cess, the cess scheme name must match as well.
                If centralCessTaxPercent = 0 Then
                    searchedGrp = dtTaxGroup.Select("cgst = '" + relatedSGSTTaxAccounts(0)("scheme_name").ToString() + "' AND sgst = '" + relatedCGSTTaxAccounts(0)("scheme_name").ToString() + "' AND cess = ''")
                Else
                    searchedGrp = dtTaxGroup.Select("cgst = '" + relatedSGSTTaxAccounts(0)("scheme_name").ToString() + "' AND sgst = '" + relatedCGSTTaxAccounts(0)("scheme_name").ToString() + "' AND cess = '" & relatedCessTaxAccounts(0)("scheme_name") & "'")
                End If
                salesGstGrpName = ""
                If searchedGrp.Count = 0 Then

                    ' GST@14%
                    ' 	-CGST@7%
                    ' 	-SGST@7%
                    Dim taxgroupMixed As String = "GST@" & (tmpSgstPercent + tmpCGstPercent + centralCessTaxPercent).ToString & "%"
                    Dim taxgroupAllIGST As String = "IGST@" & (tmpSgstPercent + tmpCGstPercent + centralCessTaxPercent).ToString & "%"

                    ' Each tax_group row links the group name to one member scheme. A mixed group
                    ' always gets its CGST and SGST rows.
                    db.nativeInsertUpdateDelete(String.Format("INSERT INTO tax_group VALUES('{0}','{1}');", taxgroupMixed, relatedSGSTTaxAccounts(0)("scheme_name")), False, Nothing, False)
                    db.nativeInsertUpdateDelete(String.Format("INSERT INTO tax_group VALUES('{0}','{1}');", taxgroupMixed, relatedCGSTTaxAccounts(0)("scheme_name")), False, Nothing, False)
                    ' Only when there is cess is the cess row added to the mixed group and a
                    ' separate IGST group created with its IGST and cess members.
                    If centralCessTaxPercent > 0 Then

                        db.nativeInsertUpdateDelete(String.Format("INSERT INTO tax_group VALUES('{0}','{1}');", taxgroupMixed, relatedCessTaxAccounts(0)("scheme_name")), False, Nothing, False)

                        db.nativeInsertUpdateDelete(String.Format("INSERT INTO tax_group VALUES('{0}','{1}');", taxgroupAllIGST, relatedIGSTTaxAccounts(0)("scheme_name")), False, Nothing, False)
                        db.nativeInsertUpdateDelete(String.Format("INSERT INTO tax_group VALUES('{0}','{1}');", taxgroupAllIGST, relatedCessTaxAccounts(0)("scheme_name")), False, Nothing, False)
                        ' The IGST group is also created as a tax account, using the IGST rate
                        ' plus cess as its percentage.
                        db.createTaxAccount(taxgroupAllIGST, centralTaxPercent + centralCessTaxPercent, 0, prevFinYrStart, False, "")
                    End If

                    ' The mixed group itself is created as a tax account, with the summed
                    ' percentage.
                    db.createTaxAccount(taxgroupMixed, tmpSgstPercent + tmpCGstPercent + centralCessTaxPercent, 0, prevFinYrStart, False, "")

                    salesGstGrpName = taxgroupMixed
                    ' Setting this flag causes the tax tables to be reloaded before the next item.
                    appCreatedANewTaxAccount = True
                Else
                    ' An existing group with the same members is reused, so identical rates share
                    ' one group.
                    salesGstGrpName = searchedGrp(0)("grpName")
                End If

                If tmpItemObj.isExempt Then
                    ' Exempt items are saved with no tax group, whatever rates the file gives
                    ' them.
                    salesGstGrpName = ""
                End If

                If appCreatedANewTaxAccount Then
                    ' reload the tax account data
                    loadTaxAccounts(db, dtCGST, dtSGST, dtIGST, dtCess, dtTaxGroup)
                End If

                ' The subcategory id is looked up by the item's group name and falls back to 1
                ' when that name is unknown. The unit is trimmed and lower-cased the same way
                ' units were inserted, so the two names match.
                If db.insertItemIntoItemMeasure(Trim(tmpItemObj.itemName), LCase(Trim(tmpItemObj.unit)), IIf(IsNothing(itemSubCatGroupBalHash(tmpItemObj.itemGrp)), 1, itemSubCatGroupBalHash(tmpItemObj.itemGrp)), tmpItemObj.description, True, "", "", tmpItemObj.hsn, tmpItemObj.defaultSellingPrice, tmpItemObj.defaultPurchasePrice, tmpItemObj.defaultDiscountPercentage, salesGstGrpName, tmpItemObj.mrp, tmpItemObj.additional_cess, tmpItemObj.reorderQty, 0, 0, 0, 0, 1, "") Then
                    ' Opening stock is recorded as a purchase only after the item has been created
                    ' successfully.
                    db.insertItemIntoPurchases(prevFinYrStart, Trim(tmpItemObj.itemName), tmpItemObj.openingValue, tmpItemObj.openingQty, False)
                Else
                    txtLog.Text += tmpItemObj.itemName & " not created" & vbCrLf
                End If
                progressUnitOfMeasurement += 1
                Application.DoEvents()
            Next

            ' Accounts are written last, after all item and tax data.
            For Each tmpAccKey In allAccountsHash.Keys
                Application.DoEvents()
                Dim tmpAccBalance As ACCOUNT = allAccountsHash(tmpAccKey)
                lblStatus.Text = "Importing Ledger Account: " & tmpAccBalance.aname
                Dim accDefault As String = ""
                ' Some group names are translated to this application's names. Any value not
                ' listed is passed through unchanged.
                Select Case tmpAccBalance.a_type
                    Case "Bank Accounts" : accDefault = "Bank A/Cs"
                    Case "Bank OD A/c" : accDefault = "Bank OD A/C"
                    Case "Purchase Accounts" : accDefault = "Purchases A/C"
                    Case "Sales Accounts" : accDefault = "Sales A/C"
                    Case "Direct Incomes" : accDefault = "Direct Income"
                    Case "Indirect Incomes" : accDefault = "Indirect Income"
                    Case "Misc. Expenses (ASSET)" : accDefault = "Misc. Expenses"
                    Case "Deposits (Asset)" : accDefault = "Deposits (Assets)"
                    Case "Capital Account" : accDefault = "Capital A/C"
                    Case "Loans & Advances (Asset)" : accDefault = "Loans & Advances"
                    Case "Secured Loans", "Unsecured Loans" : accDefault = "Loans (Liability)"
                    Case Else : accDefault = tmpAccBalance.a_type
                End Select


                ' Accounts whose group name contains "Duties" are not created. Only the other
                ' branch writes anything.
                If accDefault.Contains("Duties") Then
                Else
                    Dim opbal As Decimal = tmpAccBalance.opbal
                    ' Whether the opening balance is a debit or a credit is decided from the
                    ' account's group.
                    Dim opdrcr As String = db.isAccountDebitOrCredit(accDefault)
                    ' A False result means the account was not created. It is logged and the
                    ' import continues with the next account.
                    If db.insertAccountDetail(Trim(tmpAccBalance.aname), tmpAccBalance.address, tmpAccBalance.phone, accDefault, finYr, tmpAccBalance.address2, tmpAccBalance.email, tmpAccBalance.gstin, tmpAccBalance.tax_regn2, opbal, opdrcr, CInt(tmpAccBalance.credit_period), "", "", tmpAccBalance.detail1, tmpAccBalance.detail2, tmpAccBalance.detail3, "", tmpAccBalance.display_name, tmpAccBalance.country, tmpAccBalance.state, tmpAccBalance.pincode, tmpAccBalance.tax_regn3, "", 0, "", "", "") = False Then
                        txtLog.Text += tmpAccBalance.aname & " not created" & vbCrLf
                    End If
                End If
                progressUnitOfMeasurement += 1
            Next
            ' The completion text is appended even when some records failed. Those failures are
            ' listed above it in the log.
            txtLog.Text += "IMPORT COMPLETE." & vbCrLf
            txtLog.Text += "KINDLY VERIFY YOUR DATA."
        Catch ex As Exception
            Dim lf As LogFile = New LogFile
            ' Database errors are logged. The import stops at that point, and the records already
            ' written stay in the database.
            lf.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            ' The Finally block always closes the database and clears the status label, whether
            ' the import finished or failed.
            db.closeDatabase()
            lblStatus.Text = ""
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the CGST, SGST, IGST and cess account tables and the tax-group table from the
    ''' database. All five are ByRef and are replaced with new DataTables, so earlier references to
    ''' the old tables are not updated. The percentage column is declared as Decimal before loading,
    ''' so filters such as "percentage = 9" in startImport compare numbers.
    ''' </summary>
    Private Sub loadTaxAccounts(ByVal db As AppDataHelper, ByRef dtCGST As DataTable, ByRef dtSGST As DataTable, ByRef dtIGST As DataTable, ByRef dtCess As DataTable, ByRef dtTaxGroup As DataTable)
        'Tax
        dtCGST = New DataTable
        dtSGST = New DataTable
        dtIGST = New DataTable
        dtCess = New DataTable
        dtCGST.Columns.Add("scheme_name", GetType(String))
        dtCGST.Columns.Add("percentage", GetType(Decimal))

        dtSGST.Columns.Add("scheme_name", GetType(String))
        dtSGST.Columns.Add("percentage", GetType(Decimal))

        dtIGST.Columns.Add("scheme_name", GetType(String))
        dtIGST.Columns.Add("percentage", GetType(Decimal))

        dtCess.Columns.Add("scheme_name", GetType(String))
        dtCess.Columns.Add("percentage", GetType(Decimal))

        Dim SQLReaderCGST As SQLite.SQLiteDataReader = Nothing
        Dim SQLReaderSGST As SQLite.SQLiteDataReader = Nothing
        Dim SQLReaderIGST As SQLite.SQLiteDataReader = Nothing
        Dim SQLReaderCess As SQLite.SQLiteDataReader = Nothing
        ' Accounts are sorted into tables by a substring of the scheme name. SQLite LIKE ignores
        ' ASCII letter case, so "%Cess%" also matches "cess". A name containing more than one
        ' marker appears in more than one table.
        db.selectFromDatabase("select scheme_name,percentage from tax where scheme_name like '%CGST%'", SQLReaderCGST, Nothing)
        dtCGST.Load(SQLReaderCGST)
        db.selectFromDatabase("select scheme_name,percentage from tax where scheme_name like '%SGST%'", SQLReaderSGST, Nothing)
        dtSGST.Load(SQLReaderSGST)
        db.selectFromDatabase("select scheme_name,percentage from tax where scheme_name like '%IGST%'", SQLReaderIGST, Nothing)
        dtIGST.Load(SQLReaderIGST)
        db.selectFromDatabase("select scheme_name,percentage from tax where scheme_name like '%Cess%'", SQLReaderCess, Nothing)
        dtCess.Load(SQLReaderCess)

        'taxgroup
        dtTaxGroup = New DataTable
        Dim TaxgroupSQLReader As SQLite.SQLiteDataReader = Nothing
        ' Returns one row per distinct tax group name, with its CGST, SGST and cess member scheme
        ' names in columns. A missing member is returned as an empty string, which is what lets
        ' startImport match groups with cess = ''.
        Dim taxGrpLoadSql As String = "select grp.group_Name as grpName, ifNull(s.scheme_name,'') as sgst, ifNull(c.scheme_name,'') as cgst, ifNull(cess.scheme_name,'') as cess  from " & vbCrLf &
                               "                               (select distinct (group_name) group_name from tax_group)grp" & vbCrLf &
                               "                               left join" & vbCrLf &
                               "                               (select * from tax_group where scheme_name like '%CGST%')c" & vbCrLf &
                               "                               on grp.group_name=c.group_name" & vbCrLf &
                               "                               left Join " & vbCrLf &
                               "                               (select * from tax_group where scheme_name like '%SGST%')s" & vbCrLf &
                               "                               on grp.group_name=s.group_name" & vbCrLf &
                               "                               left join" & vbCrLf &
                               "                               (select * from tax_group where scheme_name like '%cess%')cess" & vbCrLf &
                               "                               on grp.group_name=cess.group_name" & vbCrLf &
                               "                               where not(sgst isnull and cgst isnull and cess isnull)"
        db.selectFromDatabase(taxGrpLoadSql, TaxgroupSQLReader, Nothing)
        ' startImport reads columns grpName, cgst, sgst and cess from this table when choosing an
        ' existing group.
        dtTaxGroup.Load(TaxgroupSQLReader)
    End Sub

    Private Sub frmSyncWithBusyImport_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Applies the current language to the form's captions.
        loadControlsLanguage(Me)
        ' The import-type list has a single entry, which is selected right away.
        For Each voucherType As String In {"Items/Accounts"}
            cmbVoucherType.Items.Add(voucherType)
        Next
        cmbVoucherType.SelectedIndex = 0
        ' The mapping is filled at load time as well. startImport also refills it before every
        ' import.
        mapAccGrpFromBusy()
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim reports As AppReports = New AppReports
        ' Opens a help video page in the browser through AppReports.displayInIE.
        reports.displayInIE("https://www.youtube.com/watch?v=5m_bUCd4pNs")
    End Sub
End Class
