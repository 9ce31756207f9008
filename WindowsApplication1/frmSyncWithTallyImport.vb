''' <summary>
''' Imports units of measure, stock items and ledger accounts from an accounting export XML file
''' into the application's database. cmdBrowse_Click stores the chosen file in importFileName, and
''' cmdStartImport_Click calls startImport while the importRunning flag is set. startImport first
''' parses the whole file into four hashtables: units, items, ledgers, and a map from each group to
''' its parent. Only if parsing succeeds does it open the database and insert units, then items,
''' then ledgers, because items look up their unit by symbol and ledger types are resolved through
''' the group map. Records that fail on their own are listed in txtLog, and a parse failure imports
''' nothing.
''' </summary>
Public Class frmSyncWithTallyImport

    ''' <summary>
    ''' Full path of the chosen file. It is cleared whenever Browse is opened and set only after a
    ''' file with an .xml extension is picked, so an empty value means no file is selected.
    ''' </summary>
    Dim importFileName As String
    ''' <summary>
    ''' True while startImport runs. The import loops call Application.DoEvents, so clicks are
    ''' processed mid-import, and this flag makes Start and Quit ignore them.
    ''' </summary>
    Dim importRunning As Boolean

    ''' <summary>
    ''' One unit of measure read from a UNIT element: unitName comes from ORIGINALNAME, symbol from
    ''' NAME and uqc from GSTREPUOM.
    ''' </summary>
    Public Structure UNIT
        Public unitName As String
        Public symbol As String
        Public uqc As String

        Public Sub New(_unitName As String, _symbol As String, _uqc As String)
            unitName = _unitName
            symbol = _symbol
            uqc = _uqc
        End Sub
    End Structure

    ''' <summary>
    ''' One stock item collected from a STOCKITEM element. openingQty and rate are the numeric parts
    ''' of the opening balance and rate texts, and scheme_name is the tax scheme label built from
    ''' the GST details.
    ''' </summary>
    Public Structure ITEM
        Public itemName As String
        Public unit As String
        Public openingQty As Decimal
        Public rate As Decimal
        Public description As String
        Public hsn As String
        Public scheme_name As String
        Public additional_cess As Decimal
        Public taxPercent As Decimal   'for e.g 18.00 for Ipad(value only without symbol)

        Public Sub New(_itemName As String, _unit As String, _openingQty As Decimal, _rate As Decimal,
                        _description As String, _hsn As String, _scheme_name As String, _additional_cess As Decimal, _taxPercent As Decimal)
            itemName = _itemName
            unit = _unit
            openingQty = _openingQty
            rate = _rate
            description = _description
            hsn = _hsn
            scheme_name = _scheme_name
            additional_cess = _additional_cess
            taxPercent = _taxPercent
        End Sub
    End Structure

    ''' <summary>
    ''' One ledger collected from a LEDGER element. a_type holds the raw PARENT group name, which
    ''' startImport later walks up through the group map and translates into one of the
    ''' application's account types; taxCategory is always "Sale" as built here.
    ''' </summary>
    Public Structure ACCOUNT
        Public aname As String
        Public a_type As String
        Public address As String
        Public address2 As String
        Public phone As String
        Public email As String
        Public gstin As String
        Public opbal As Decimal

        Public gstRegistrationType As String
        Public rateOfTax As Decimal
        Public taxCategory As String
        Public state As String
        Public country As String
        Public pincode As String


        Public Sub New(_aname As String, _a_type As String, _address As String, _address2 As String,
                       _phone As String, _email As String, _gstin As String, _opbal As Decimal, _gstRegistrationType As String, _rateOfTax As Decimal,
                       _taxCategory As String, _country As String, _state As String, _pincode As String)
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
            country = _country
            state = _state
            pincode = _pincode
        End Sub

    End Structure

    ''' <summary>
    ''' Form code passed to getErrorCode so the error codes shown in message boxes identify this
    ''' form.
    ''' </summary>
    Public Const SyncWithTallyImport_FormCode As Integer = 1054
    ''' <summary>
    ''' Closes the form at once when checkPermisions denies access. Otherwise it translates the
    ''' controls and fills the type combo with two entries, selecting the first.
    ''' </summary>
    Private Sub frmSyncWithTally_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If checkPermisions(Me.Name, "", "", "", True) = False Then
            Me.Hide()
            Me.Close()
            ' Dispose is queued with BeginInvoke so it runs after the Load handler has returned,
            ' not while the form is still loading.
            Me.BeginInvoke(New MethodInvoker(AddressOf Dispose))
        Else
            loadControlsLanguage(Me)
            Dim arr = New String() {"Ledger", "Inventory"}
            For Each entry In arr
                cmbVoucherType.Items.Add(entry)
            Next
            cmbVoucherType.SelectedIndex = 0
        End If
    End Sub

    Private Sub frmSyncWithTally_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        adjustForm(Me, False, True)
    End Sub

    ''' <summary>
    ''' Handles both the menu item and the toolbar button. Closing is refused while an import runs,
    ''' because DoEvents inside the import loops would otherwise let the form be disposed under the
    ''' running loops.
    ''' </summary>
    Private Sub QuitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuitToolStripMenuItem.Click, quitToolbarButton.Click
        If importRunning Then
            Exit Sub
        End If
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

#Region "File Functions"

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        OpenFileDialog1.Filter = "Tally XML File|*.xml"
        OpenFileDialog1.FileName = "Master.xml"
        OpenFileDialog1.InitialDirectory = Microsoft.VisualBasic.FileIO.SpecialDirectories.Desktop
        ' Cleared before the dialog opens, so cancelling or picking a file with another extension
        ' leaves no file selected, and Start then reports an error.
        importFileName = ""
        lblFileName.Text = ""
        If OpenFileDialog1.ShowDialog() = DialogResult.Cancel Then
            Exit Sub
        End If
        Dim extension As String = System.IO.Path.GetExtension(OpenFileDialog1.FileName)
        ' The comparison ignores case, so "Master.XML" is accepted.
        If Not String.Equals(extension, ".xml", StringComparison.OrdinalIgnoreCase) Then
            MsgBox(convertToSecondryLanguage("1213") + vbNewLine + vbNewLine + "ERRCODE: " + getErrorCode("1213", SyncWithTallyImport_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            Exit Sub
        End If
        ' The label shows only the file name; the full path stays in importFileName.
        importFileName = OpenFileDialog1.FileName
        lblFileName.Text = System.IO.Path.GetFileName(importFileName)
    End Sub


    ''' <summary>
    ''' Checks the selection before importing: an empty importFileName and a missing file both show
    ''' the same message code and stop.
    ''' </summary>
    Private Sub cmdStartImport_Click(sender As Object, e As EventArgs) Handles cmdStartImport.Click
        If importRunning Then
            Exit Sub
        End If
        sendAnalytics("Tools", "SyncWithTally", "Save")
        If importFileName = "" Then
            MsgBox(convertToSecondryLanguage("1214") + vbNewLine + vbNewLine + "ERRCODE: " + getErrorCode("1214", SyncWithTallyImport_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            Exit Sub
        End If
        ' The file is checked again here because it can be moved or deleted after it was chosen.
        If Not System.IO.File.Exists(importFileName) Then
            MsgBox(convertToSecondryLanguage("1214") + vbNewLine + vbNewLine + "ERRCODE: " + getErrorCode("1214", SyncWithTallyImport_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        importRunning = True
        ' The Finally clears importRunning even if startImport throws, so the form can still be
        ' closed and another import started.
        Try
            startImport(importFileName)
        Finally
            importRunning = False
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Runs in two phases. The first loads the XML and collects units, items, groups and ledgers
    ''' into hashtables keyed by name, skipping records that lack the required name or parent. Any
    ''' exception in that phase is logged and shown in txtLog, and the method returns before the
    ''' database is touched. The second phase opens the database and inserts the collected entries
    ''' in a fixed order (units, items, ledgers), logging each record that is not created and
    ''' advancing the progress bar.
    ''' </summary>
    Private Sub startImport(xmlFileName As String)
        ProgressBar1.Visible = True
        ProgressBar1.Value = 0
        ' Each Hashtable copies an empty dictionary, so it is untyped and values are read back
        ' with CType. Add throws on a repeated key. That ends parsing at the catch below, and
        ' nothing is imported.
        Dim db As New Hashtable(New Dictionary(Of String, UNIT))
        Dim ditem As New Hashtable(New Dictionary(Of String, ITEM))
        Dim daccount As New Hashtable(New Dictionary(Of String, ACCOUNT))
        Dim dparents As New Hashtable(New Dictionary(Of String, String))
        Try
            Dim doc As Xml.XmlDocument = New Xml.XmlDocument()
            ' With no resolver, the loader fetches no external DTDs or entities that the file
            ' references.
            doc.XmlResolver = Nothing
            doc.Load(xmlFileName)
            ' Only REQUESTDATA nodes at this exact path are read; elements elsewhere in the file
            ' are ignored.
            Dim nodelist As Xml.XmlNodeList = doc.SelectNodes("/ENVELOPE/BODY/IMPORTDATA/REQUESTDATA")

            For Each node As Xml.XmlNode In nodelist
                For Each child As Xml.XmlNode In node.ChildNodes
                    If child.Name = "TALLYMESSAGE" Then
                        For Each msgNode As Xml.XmlNode In child.ChildNodes
                            ' Each message child is dispatched by element name. Only UNIT,
                            ' STOCKITEM, GROUP and LEDGER are handled, and within each, child
                            ' elements are matched by exact name.
                            If msgNode.Name = "UNIT" Then
                                Dim unitAlternate As String = ""
                                Dim unitSymbol As String = ""
                                Dim unitUqc As String = ""

                                For Each subNode As Xml.XmlNode In msgNode.ChildNodes
                                    If subNode.Name = "NAME" Then
                                        unitSymbol = subNode.InnerText
                                    ElseIf subNode.Name = "ORIGINALNAME" Then
                                        unitAlternate = subNode.InnerText
                                    ElseIf subNode.Name = "GSTREPUOM" Then
                                        unitUqc = subNode.InnerText
                                    End If
                                Next
                                ' A unit needs both an original name and a symbol. Units are keyed
                                ' by original name, so two units with the same original name make
                                ' Add throw.
                                If unitAlternate <> "" AndAlso unitSymbol <> "" Then
                                    db.Add(unitAlternate, New UNIT(unitAlternate, unitSymbol, unitUqc))
                                End If
                            ElseIf msgNode.Name = "STOCKITEM" Then
                                ' Items with an empty name are skipped and never reach the item
                                ' table.
                                Dim _itemName As String = msgNode.Attributes("NAME").Value
                                If _itemName = "" OrElse _itemName = Nothing Then
                                    Continue For
                                End If

                                Dim _itemUnit As String = ""
                                ' Decimal locals set to Nothing start at 0, so a missing or
                                ' unparsable value ends up as 0.
                                Dim _itemOpeningQty As Decimal = Nothing
                                Dim _itemOpeningRate As Decimal = Nothing
                                Dim _itemDescription As String = ""
                                Dim _itemHSN As String = ""
                                Dim _itemScheme As String = ""
                                Dim _itemAddCess As Decimal = Nothing
                                Dim _itemTaxPercent As Decimal = Nothing

                                For Each subNode As Xml.XmlNode In msgNode.ChildNodes
                                    If subNode.Name = "BASEUNITS" Then
                                        _itemUnit = Trim(subNode.InnerText)
                                        ' Only the first word of the base unit is kept, e.g. "Kgs
                                        ' of 1000 Gms" becomes "Kgs".
                                        If _itemUnit.Contains(" ") Then
                                            Dim doublerate() As String = _itemUnit.Split(" "c)
                                            _itemUnit = doublerate(0).Trim()
                                        End If
                                    ElseIf subNode.Name = "OPENINGBALANCE" Then
                                        ' The opening balance is read as a quantity followed by a
                                        ' unit, e.g. "10 Nos" gives 10. Text with no space is not
                                        ' parsed, and the quantity stays 0.
                                        Dim u As String = Trim(subNode.InnerText)
                                        If u.Contains(" ") Then
                                            Dim doubleQty() As String = u.Split(" "c)
                                            Decimal.TryParse(doubleQty(0), _itemOpeningQty)
                                        End If
                                    ElseIf subNode.Name = "OPENINGRATE" Then
                                        ' The rate is read as price per unit, e.g. "250.00/Nos"
                                        ' gives 250.00. Text with no slash leaves the rate at 0.
                                        Dim u As String = Trim(subNode.InnerText)
                                        If u.Contains("/") Then
                                            Dim doubleRate() As String = u.Split("/"c)
                                            Decimal.TryParse(doubleRate(0), _itemOpeningRate)
                                        End If
                                    ElseIf subNode.Name = "DESCRIPTION" Then
                                        _itemDescription = Trim(subNode.InnerText)
                                    ElseIf subNode.Name = "GSTDETAILS.LIST" Then
                                        For Each gst As Xml.XmlNode In subNode
                                            If gst.Name = "HSNCODE" Then
                                                _itemHSN = Trim(gst.InnerText)
                                            ElseIf gst.Name = "TAXABILITY" Then
                                                ' Taxability sets a default scheme: "Nil Rated"
                                                ' gives "GST@0%", "Exempt" gives an empty scheme,
                                                ' and any other value gives "Taxable". Children are
                                                ' visited in document order, so a later rate entry
                                                ' overwrites this scheme, and a TAXABILITY that
                                                ' comes after the rates overwrites the rate-based
                                                ' one.
                                                Dim hsnTaxability As String = Trim(gst.InnerText)
                                                If hsnTaxability = "Nil Rated" Then
                                                    _itemScheme = "GST@0%"
                                                ElseIf hsnTaxability = "Exempt" Then
                                                    _itemScheme = ""
                                                Else
                                                    _itemScheme = "Taxable"
                                                End If
                                            ElseIf gst.Name = "STATEWISEDETAILS.LIST" Then
                                                For Each state As Xml.XmlNode In gst
                                                    ' A rate entry is used only when its first child is
                                                    ' GSTRATEDUTYHEAD naming the duty; the rate itself
                                                    ' is then taken from the entry's last child.
                                                    If state.Name = "RATEDETAILS.LIST" AndAlso state.FirstChild IsNot Nothing Then
                                                        If state.FirstChild.Name = "GSTRATEDUTYHEAD" AndAlso state.FirstChild.InnerText = "Integrated Tax" Then
                                                            Dim tmpHsnRate As String = Trim(state.LastChild.InnerText)
                                                            Dim tempHsnPerc As Decimal = Nothing
                                                            Decimal.TryParse(tmpHsnRate, tempHsnPerc)

                                                            _itemTaxPercent = tempHsnPerc
                                                            _itemScheme = "GST@" & _itemTaxPercent & "%"
                                                        End If

                                                        ' The quantity-based cess is stored as
                                                        ' additional_cess; an unparsable value leaves it at
                                                        ' 0.
                                                        If state.FirstChild.Name = "GSTRATEDUTYHEAD" AndAlso state.FirstChild.InnerText = "Cess on Qty" Then
                                                            Dim tmpHsnAdditonalCess As String = Trim(state.LastChild.InnerText)
                                                            Decimal.TryParse(tmpHsnAdditonalCess, _itemAddCess)
                                                        End If
                                                    End If
                                                Next
                                            End If
                                        Next
                                    End If
                                Next

                                ' Items are keyed by name, so a repeated item name makes Add
                                ' throw, and the whole import stops before any database work.
                                ditem.Add(_itemName, New ITEM(_itemName, _itemUnit, _itemOpeningQty, _itemOpeningRate,
                                                             _itemDescription, _itemHSN, _itemScheme, _itemAddCess, _itemTaxPercent))
                            ElseIf msgNode.Name = "GROUP" Then
                                ' Groups are collected only to build the child-to-parent map used
                                ' later to resolve ledger types; a group without PARENT is not
                                ' stored.
                                Dim groupName As String = msgNode.Attributes("NAME").Value
                                Dim groupParent As String = ""
                                For Each subNode As Xml.XmlNode In msgNode.ChildNodes
                                    If subNode.Name = "PARENT" Then
                                        groupParent = subNode.InnerText
                                    End If
                                Next
                                If groupParent <> "" Then
                                    dparents.Add(groupName, groupParent)
                                End If
                            ElseIf msgNode.Name = "LEDGER" Then
                                Dim accname As String = msgNode.Attributes("NAME").Value
                                If accname = "" OrElse accname = Nothing Then
                                    Continue For
                                End If
                                ' Apostrophes and double quotes are removed from ledger names, so
                                ' the stored name and key can differ from the file's. Two names
                                ' that differ only by these characters collide and make Add throw.
                                accname = accname.Replace("'", "")
                                accname = accname.Replace(ControlChars.Quote, "")
                                Dim parent As String = ""
                                Dim address As String = ""
                                Dim address2 As String = ""
                                Dim phone As String = ""
                                Dim gstin As String = ""
                                Dim email As String = ""
                                Dim retOpbal As Decimal = Nothing
                                Dim gstRegtyp As String = ""
                                Dim gstPerc As Decimal = Nothing
                                Dim taxCat As String = "Sale"
                                Dim country As String = ""
                                Dim state As String = ""
                                Dim pincode As String = ""

                                For Each subNode As Xml.XmlNode In msgNode.ChildNodes
                                    If subNode.Name = "ADDRESS.LIST" Then
                                        ' The first address line goes to address, and the
                                        ' remaining lines are joined into address2 with ", ".
                                        ' LEDSTATENAME is placed in front of address2, so lines
                                        ' "A", "B", "C" with state "X" give address "A" and
                                        ' address2 "X, B, C" whichever comes first.
                                        For Each _unit As Xml.XmlNode In subNode
                                            If address = "" Then
                                                address = _unit.InnerText
                                            Else
                                                If address2 = "" Then
                                                    address2 = _unit.InnerText
                                                Else
                                                    address2 += ", " + _unit.InnerText
                                                End If
                                            End If
                                        Next
                                    ElseIf subNode.Name = "ADDRESS" Then
                                        ' A plain ADDRESS element is appended to address, after
                                        ' any first line taken from an address list.
                                        If address = "" Then
                                            address = subNode.InnerText
                                        Else
                                            address += ", " + subNode.InnerText
                                        End If
                                    ElseIf subNode.Name = "LEDSTATENAME" Then
                                        If address2 = "" Then
                                            address2 = subNode.InnerText
                                        Else
                                            address2 = subNode.InnerText + ", " + address2
                                        End If
                                        state = subNode.InnerText
                                    ElseIf subNode.Name = "COUNTRYNAME" Then
                                        country = subNode.InnerText
                                    ElseIf subNode.Name = "PINCODE" Then
                                        pincode = subNode.InnerText
                                    ElseIf subNode.Name = "LEDGERPHONE" Then
                                        phone = subNode.InnerText
                                    ElseIf subNode.Name = "PARENT" Then
                                        parent = subNode.InnerText
                                    ElseIf subNode.Name = "EMAIL" Then
                                        email = subNode.InnerText
                                    ElseIf subNode.Name = "VATTINNUMBER" Then
                                        ' VATTINNUMBER and PARTYGSTIN both fill gstin; whichever
                                        ' comes later in the ledger wins.
                                        gstin = subNode.InnerText
                                    ElseIf subNode.Name = "PARTYGSTIN" Then
                                        gstin = subNode.InnerText
                                    ElseIf subNode.Name = "GSTREGISTRATIONTYPE" Then
                                        gstRegtyp = subNode.InnerText
                                    ElseIf subNode.Name = "OPENINGBALANCE" Then
                                        Dim u As String = Trim(subNode.InnerText)
                                        ' The opening balance is parsed with its sign as written;
                                        ' a failed parse leaves 0.
                                        Decimal.TryParse(u, retOpbal)
                                    ElseIf subNode.Name = "RATEOFTAXCALCULATION" Then
                                        Dim u As String = Trim(subNode.InnerText)
                                        Decimal.TryParse(u, gstPerc)
                                    End If
                                Next
                                ' Ledgers without a parent group are dropped, since their type
                                ' could not be resolved later.
                                If parent <> "" Then
                                    daccount.Add(accname, New ACCOUNT(accname, parent, address, address2, phone, email, gstin, retOpbal, gstRegtyp, gstPerc, taxCat, country, state, pincode))
                                End If
                            End If
                        Next
                    End If
                Next
            Next

        Catch ex As Exception
            ' A parse failure is logged and shown, and nothing is imported.
            Dim lf As New LogFile
            lf.writeExceptionToLogFile(ex, convertToSecondryLanguage("1376") + vbNewLine + ex.Message + vbNewLine + convertToSecondryLanguage("1377"), "Operation Failed")
            txtLog.Text = convertToSecondryLanguage("1376") + vbNewLine + ex.Message
            ProgressBar1.Visible = False
            Exit Sub
        Finally

        End Try

        ' The total counts all collected entries. When it is 0, no loop
        ' runs, so there is no division by zero.
        Dim total As Integer = 0
        total += db.Count
        total += ditem.Count
        total += daccount.Count

        Dim s As Integer = 0
        txtLog.Text = ""
        ' One helper instance holds the open database for the whole insert phase and is closed in
        ' the Finally below.
        Dim dbHelper As New AppDataHelper

        Try
            dbHelper.openDatabase("")
            Dim _finyr As String = dbHelper.getFinYr()
            ' The value derived from the financial year by substractADay is used as the date of
            ' each item's opening purchase entry.
            Dim _finStartDt As String = dbHelper.substractADay(_finyr)

            ' Hashtable key order is not insertion order, so records of one kind are inserted in
            ' no set order; only the order of the three kinds is fixed.
            For Each key In db.Keys
                ' DoEvents lets the label, progress bar and log repaint during the long loop; it
                ' is also why importRunning guards the buttons.
                Application.DoEvents()
                Dim _unititem As UNIT = CType(db(key), UNIT)
                lblStatus.Text = "Importing Unit Of Measurement: " & _unititem.unitName

                ' Names and symbols are trimmed and lowercased before insertion, and the UQC is
                ' passed as read. A failed insert is only logged, and the import continues.
                If dbHelper.insertUnitsOfMeasure(LCase(Trim(_unititem.unitName)), LCase(Trim(_unititem.symbol)), True, _unititem.uqc, 0, "", 0, "") = False Then
                    txtLog.Text &= _unititem.unitName & " not created" + vbNewLine
                End If

                s += 1
                ' Progress is the share of collected entries handled so far, e.g. s = 1 of total =
                ' 3 gives 33.33, stored as 33 in the integer Value.
                ProgressBar1.Value = (s / total) * 100
            Next

            For Each key In ditem.Keys
                Application.DoEvents()
                Dim _item As ITEM = CType(ditem(key), ITEM)
                lblStatus.Text = "Importing Item: " & _item.itemName

                ' The item's unit symbol is lowercased to match how symbols were inserted above,
                ' then passed to getUnitNameGivenSymbol to get the unit name to store.
                If dbHelper.insertItemIntoItemMeasure(Trim(_item.itemName), dbHelper.getUnitNameGivenSymbol(LCase(Trim(_item.unit))), 1, _item.description, True, "", "", _item.hsn, 0, 0, 0, _item.scheme_name,
                                                  0, _item.additional_cess, 50, 0, 0, 0, 0, 1, "") Then
                    ' The opening stock is recorded as a purchase at the file's rate and quantity,
                    ' and only when the item itself was created.
                    dbHelper.insertItemIntoPurchases(_finStartDt, Trim(_item.itemName), _item.rate, _item.openingQty, False)

                Else
                    txtLog.Text &= _item.itemName + " not created" + vbNewLine
                End If
                s += 1
                Application.DoEvents()
                ProgressBar1.Value = (s / total) * 100
            Next

            ' Internal account type names, followed by alternative names that the Select Case
            ' below translates. A ledger whose group chain reaches none of these is not created.
            Dim validAccountTypes() As String = New String() {"Cash-in-hand", "Bank A/Cs", "Sundry Debtors", "Sundry Creditors", "Purchases A/C",
                                                             "Purchases Return", "Sales A/C", "Sales Return", "Capital A/C", "Direct Expenses", "Indirect Expenses", "Direct Income",
                                                             "Indirect Income", "Current Assets", "Current Liabilities", "Misc. Expenses", "Misc. Income", "Loans (Liability)",
                                                             "Loans & Advances", "Fixed Assets", "Investments", "Bank OD A/C", "Deposits (Assets)", "Provisions", "Reserves & Surplus",
                                                             "Duties & Taxes", "Bank Accounts", "Bank OD A/c", "Purchase Accounts",
                                                                "Sales Accounts", "Direct Incomes", "Indirect Incomes", "Misc. Expenses (ASSET)", "Deposits (Asset)",
                                                                "Capital Account", "Loans & Advances (Asset)", "Secured Loans", "Unsecured Loans"
                                                            }

            For Each key In daccount.Keys
                Application.DoEvents()
                Dim _account As ACCOUNT = CType(daccount(key), ACCOUNT)
                lblStatus.Text = "Importing Ledger Account: " & _account.aname

                Dim targetAccountType As String = ""
                Dim accountType As String = _account.a_type

                ' Climbs the group map from the ledger's parent until a listed type is found or a
                ' group has no known parent. For example, parent "Branch X" with a map entry from
                ' "Branch X" to "Sundry Debtors" resolves to "Sundry Debtors".
                While True
                    If validAccountTypes.Contains(accountType) Then
                        Exit While
                    Else
                        'parent invalid -eg. branch/divisiosn
                        If dparents.Contains(accountType) Then
                            'get parent's parent.
                            accountType = dparents(accountType)
                        Else
                            'if no parent then- do not create account
                            Exit While
                        End If
                    End If
                End While

                ' Translates alternative names to internal ones, e.g. both "Secured Loans" and
                ' "Unsecured Loans" become "Loans (Liability)"; any other value passes through
                ' unchanged.
                Select Case accountType
                    Case "Sundry Debtors"
                        targetAccountType = "Sundry Debtors"
                    Case "Sundry Creditors"
                        targetAccountType = "Sundry Creditors"
                    Case "Bank Accounts"
                        targetAccountType = "Bank A/Cs"
                    Case "Bank OD A/c"
                        targetAccountType = "Bank OD A/C"
                    Case "Purchase Accounts"
                        targetAccountType = "Purchases A/C"
                    Case "Sales Accounts"
                        targetAccountType = "Sales A/C"
                    Case "Direct Incomes"
                        targetAccountType = "Direct Income"
                    Case "Indirect Incomes"
                        targetAccountType = "Indirect Income"
                    Case "Misc. Expenses (ASSET)"
                        targetAccountType = "Misc. Expenses"
                    Case "Deposits (Asset)"
                        targetAccountType = "Deposits (Assets)"
                    Case "Capital Account"
                        targetAccountType = "Capital A/C"
                    Case "Loans & Advances (Asset)"
                        targetAccountType = "Loans & Advances"
                    Case "Secured Loans"
                        targetAccountType = "Loans (Liability)"
                    Case "Unsecured Loans"
                        targetAccountType = "Loans (Liability)"
                    Case Else
                        targetAccountType = accountType
                End Select

                ' Not all accounts are of valid account type so we check 
                If validAccountTypes.Contains(targetAccountType) = False Then
                    ' Skipped ledgers are logged with the type that was reached and do not advance
                    ' s, so the bar can stop short of 100.
                    txtLog.Text &= _account.aname & " not created (Invalid account type:" & accountType & ")" + vbNewLine
                    Continue For
                End If

                ' Any type containing "Duties" is created as a tax account, using the rate read
                ' from RATEOFTAXCALCULATION, instead of as a normal ledger.
                If targetAccountType.Contains("Duties") Then
                    targetAccountType = "Duties & Taxes"
                    Dim rateOfTax As Decimal = CType(_account.rateOfTax, Decimal)
                    If dbHelper.createTaxAccount(Trim(_account.aname), rateOfTax, _account.opbal, _finyr, True, "") = False Then
                        txtLog.Text &= _account.aname & " not created" & vbNewLine
                    End If

                Else
                    Dim openingBalance As Decimal = _account.opbal
                    ' When the helper reports the type as "d", the opening balance sign is
                    ' flipped, so a parsed -5000 is passed as 5000; other types pass it unchanged.
                    Dim isDebitBalance As String = dbHelper.isAccountDebitOrCredit(targetAccountType)
                    If isDebitBalance = "d" Then
                        openingBalance = -1 * openingBalance
                    End If

                    ' Only address, contact, GSTIN, location and balance fields come from the
                    ' file; the rest are passed as empty strings or 0.
                    If dbHelper.insertAccountDetail(Trim(_account.aname), _account.address, _account.phone, targetAccountType, _finyr, _account.address2, _account.email, _account.gstin,
                               "", openingBalance, isDebitBalance, 0, "", "", "", "", "", "", "", _account.country, _account.state,
                               _account.pincode, "", "", 0, "", "", "") = False Then
                        txtLog.Text &= _account.aname & " not created" + vbNewLine
                    End If
                End If

                s += 1
                ProgressBar1.Value = (s / total) * 100
            Next


            ' Written only if all three loops finish without an exception.
            txtLog.Text &= "IMPORT COMPLETE." + vbNewLine
            txtLog.Text &= "KINDLY VERIFY YOUR DATA."
        Catch ex As Exception
            ' An exception here is written to the log file only. Entries inserted before it stay
            ' in the database, since nothing here undoes them.
            Dim lf As New LogFile
            lf.writeExceptionToLogFile(ex, convertToSecondryLanguage("1378") + vbNewLine + ex.Message + vbNewLine + convertToSecondryLanguage("1377"), "Operation Failed")
        Finally
            ' Runs on success and failure alike, so the database is closed and the progress
            ' display cleared either way.
            dbHelper.closeDatabase()
            ProgressBar1.Visible = False
            lblStatus.Text = ""
        End Try

    End Sub

    ''' <summary>
    ''' Opens a web page through AppReports.displayInIE.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim apr As New AppReports
        apr.displayInIE("https://www.youtube.com/watch?v=dMM7lTbjzKo")
    End Sub

#End Region

End Class
