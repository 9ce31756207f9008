Imports System.Data.SQLite
Imports System.IO

''' <summary>
''' Masters of the company database: company, settings and settings2 rows, accounts and groups,
''' items, units, services, tax accounts and groups, warehouses, users, employees, and date text.
''' Every member runs on con, which the caller opens and closes. Statements go through vchReader,
''' vchValue and vchExecute, so values are always bound as parameters.
''' </summary>
Partial Public Class AppDataHelper

#Region "Dates (sqlite text yyyy-MM-dd)"

    ''' <summary>
    ''' period is "date" (days), "month" or "year"; count may be negative.
    ''' </summary>
    Public Function addAPeriod(sqliteDate As String, period As String, count As Integer) As String
        Dim dt As Date = convertDateFromSqliteToDisplayFormat(sqliteDate)
        Select Case period
            Case "month" : dt = dt.AddMonths(count)
            Case "year" : dt = dt.AddYears(count)
            Case Else : dt = dt.AddDays(count)
        End Select
        Return convertDateFromDisplayToSqliteFormat(dt)
    End Function

    Public Function addADay(sqliteDate As String) As String
        Return addAPeriod(sqliteDate, "date", 1)
    End Function

    Public Function substractAYear(sqliteDate As String) As String
        Return addAPeriod(sqliteDate, "year", -1)
    End Function

    ''' <summary>
    ''' yyyy-MM, the month part of the sqlite date text.
    ''' </summary>
    Public Function convertDateFromDisplayToSqliteFormatAndReturnMonth(displayDate As Date) As String
        Return displayDate.ToString("yyyy-MM")
    End Function

    Public Function getSqliteCurrentMonth() As String
        Return convertDateFromDisplayToSqliteFormatAndReturnMonth(Now)
    End Function

    ''' <summary>
    ''' The year chosen in the main menu ("2023-2024") with the company's starting day and month:
    ''' from its first day to the day before the next year starts. With no year chosen, the
    ''' company's first year.
    ''' </summary>
    Public Sub getStartDateAndEndDateForSelectedFinancialYear(ByRef startDate As String, ByRef endDate As String)
        Dim finYr As String = getFinYr()
        Dim years As String = frmNewMainMenu.cmbFinancialYear.Text
        If years.Length < 9 Then years = Left(finYr, 4) & "-" & (CInt(Left(finYr, 4)) + 1)
        startDate = Left(years, 4) & Mid(finYr, 5)
        endDate = substractADay(Mid(years, 6, 4) & Mid(finYr, 5))
    End Sub

#End Region

#Region "Company, settings and settings2"

    Public Function getFinYr() As String
        Return CStr(vchValue("SELECT fin_yr FROM company;"))
    End Function

    ''' <summary>
    ''' The company name; with includeAddress, followed by its two address lines.
    ''' </summary>
    Public Function getCompanyName(Optional includeAddress As Boolean = False) As String
        Using rs As SQLiteDataReader = vchReader("SELECT c_name, address1, address2 FROM company;")
            If rs.Read() Then Return rs("c_name").ToString() & If(includeAddress, vbNewLine & rs("address1").ToString() & vbNewLine & rs("address2").ToString(), "")
        End Using
        Return ""
    End Function

    Public Function getCompanyLogo() As String
        Return CStr(vchValue("SELECT logo_path FROM company;"))
    End Function

    Public Function getCompanySignature() As String
        Return CStr(vchValue("SELECT signature_path FROM company;"))
    End Function

    Public Function returnCompanyGSTIN() As String
        Return CStr(vchValue("SELECT tax_regn FROM company;"))
    End Function

    ''' <summary>
    ''' GST state code: the first two digits of the company GSTIN, else the state saved with the
    ''' company.
    ''' </summary>
    Public Function findCompanyState() As String
        Dim code As String = returnStateCodeFromGSTIN(returnCompanyGSTIN())
        Return If(code <> "", code, returnStateCode(My.Settings.companyState))
    End Function

    Public ReadOnly Property returnCompanyFolderPath As String
        Get
            Return AppDevices.returnCompanyFolderPath()
        End Get
    End Property

    ''' <summary>
    ''' A company fetched from the web is kept in a .bk file.
    ''' </summary>
    Public ReadOnly Property isBKWebCompany As Boolean
        Get
            Return Path.GetExtension(frmNewMainMenu.fname).ToLower() = ".bk"
        End Get
    End Property

    ''' <summary>
    ''' The company table's rows, each a column-to-value Hashtable, as the web API takes them.
    ''' </summary>
    Public ReadOnly Property companyTableArrayList As ArrayList
        Get
            Return tableRowsForJson("company")
        End Get
    End Property

    ''' <summary>
    ''' Body of the create-company call: the company key with the company's base masters.
    ''' </summary>
    Public ReadOnly Property jsonForCreateCompany As String
        Get
            Dim json As New Hashtable From {{"company_key", companyKeyForBKWeb}}
            For Each tableName As String In {"company", "settings", "groups", "account_detail", "tax", "tax_group", "units_measure"}
                json.Add(tableName, tableRowsForJson(tableName))
            Next
            Return AppExportImport.createJson(json)
        End Get
    End Property

    Private Function tableRowsForJson(tableName As String) As ArrayList
        Return New ArrayList(reportTable("SELECT * FROM " & tableName & ";").Rows.Cast(Of DataRow).Select(AddressOf rowAsHashtable).ToList())
    End Function

    ''' <summary>
    ''' A row as a column-to-value Hashtable, the shape AppExportImport.createJson writes.
    ''' </summary>
    Private Function rowAsHashtable(row As DataRow) As Hashtable
        Return New Hashtable(row.Table.Columns.Cast(Of DataColumn).ToDictionary(Function(c) c.ColumnName, Function(c) row(c)))
    End Function

    ''' <summary>
    ''' A yes/no preference of the settings row; stored as 'yes' or 1.
    ''' </summary>
    Private Function settingIsOn(column As String) As Boolean
        Return {"yes", "1"}.Contains(LCase(CStr(vchValue("SELECT " & column & " FROM settings;"))))
    End Function

    Public Function isGSTIndiaOn() As Boolean
        Return settingIsOn("gstIndia_pref")
    End Function

    Public Function isVATGCCOn() As Boolean
        Return settingIsOn("vatGCC_pref")
    End Function

    Public Function isCompositionIndia() As Boolean
        Return settingIsOn("composition_pref")
    End Function

    Public Function isManufacturing() As Boolean
        Return settingIsOn("manufacturing_pref")
    End Function

    Public Function isWarehouse() As Boolean
        Return settingIsOn("warehouse_pref")
    End Function

    Public Function isCompanyWithInventory() As Boolean
        Return settingIsOn("inventory_pref")
    End Function

    Public Function getCompositionPercentage() As String
        Return CStr(vchValue("SELECT composition_percentage FROM settings;"))
    End Function

    ''' <summary>
    ''' A new company keeps exactly one settings row, which the preference updates then change.
    ''' </summary>
    Public Sub updateSettingsTable()
        If vchDecimal(vchValue("SELECT COUNT(*) FROM settings;")) = 0 Then vchExecute("INSERT INTO settings (language_pref, currency_symbol) VALUES (@language, @currency);", "@language", My.Settings.secondryLanguage, "@currency", My.Settings.CurrencySymbol)
    End Sub

    ''' <summary>
    ''' True when settings2 has a row with the name; its label, status (as a flag) and remarks are
    ''' handed back.
    ''' </summary>
    Public Function isSetting2ForGivenSettingAvailable(name As String, Optional ByRef label As String = "", Optional ByRef status As Boolean = False, Optional ByRef remarks As String = "") As Boolean
        Using rs As SQLiteDataReader = vchReader("SELECT label, status, remarks FROM settings2 WHERE name = @name;", "@name", name)
            If rs Is Nothing OrElse Not rs.Read() Then Return False
            label = rs("label").ToString()
            status = vchDecimal(rs("status")) <> 0
            remarks = rs("remarks").ToString()
        End Using
        Return True
    End Function

    ''' <summary>
    ''' Inserts the settings2 row, or updates the one with the name (inserting it when there is
    ''' none). settingsJson receives the row as the web API takes it.
    ''' </summary>
    Public Function insertOrUpdateRowsInSetting2Table(isInsert As Boolean, name As String, label As String, status As Integer, remarks As String, Optional ByRef settingsJson As String = Nothing) As Boolean
        Dim values As Object() = {"@name", name, "@label", label, "@status", status, "@remarks", remarks}
        Dim done As Boolean = Not isInsert AndAlso vchExecute("UPDATE settings2 SET label = @label, status = @status, remarks = @remarks WHERE name = @name;", values) AndAlso isSetting2ForGivenSettingAvailable(name)
        If Not done Then done = vchExecute("INSERT INTO settings2 (name, label, status, remarks) VALUES (@name, @label, @status, @remarks);", values)
        settingsJson = AppExportImport.createJson(New Hashtable From {{"name", name}, {"label", label}, {"status", status}, {"remarks", remarks}})
        Return done
    End Function

    ''' <summary>
    ''' Copies the company's groups of My.Settings into settings2, one row per setting (value as
    ''' label, the saving form as remarks). Each flag picks one group, by setting-name prefix.
    ''' </summary>
    Public Function updateSettings2Table(isNewCompany As Boolean, formName As String, itemTable As Boolean, Optional transactionSettings As Boolean = False,
                                         Optional header As Boolean = False, Optional footer As Boolean = False, Optional email As Boolean = False, Optional barcode As Boolean = False) As Boolean
        Dim chosen As Boolean() = {itemTable, transactionSettings, header, footer, email, barcode}
        Dim prefixes As String() = {"itemtable_", "transactionsettings_", "header_", "footer_", "email_", "barcode_"}
        Dim saved As Boolean = True
        For Each setting As Configuration.SettingsProperty In My.Settings.Properties
            If prefixes.Where(Function(p, i) chosen(i)).Any(Function(p) setting.Name.ToLower().StartsWith(p)) Then
                saved = saved And insertOrUpdateRowsInSetting2Table(isNewCompany, setting.Name, Convert.ToString(My.Settings(setting.Name)), 1, formName)
            End If
        Next
        Return saved
    End Function

    Public Function checkIsOldAdmin() As Boolean
        Dim status As Boolean = False
        isSetting2ForGivenSettingAvailable("oldAdmin", "", status)
        Return status
    End Function

    ''' <summary>
    ''' Brings the devices table of an older company file up to date: created when absent, and
    ''' given the device_name column when it lacks it.
    ''' </summary>
    Public Sub updateDevicesTable()
        vchExecute("CREATE TABLE IF NOT EXISTS devices (id INTEGER PRIMARY KEY AUTOINCREMENT, device_id TEXT, device_type TEXT, isAdmin INTEGER DEFAULT 0, device_name TEXT);")
        If reportTable("PRAGMA table_info(devices);").Select("name = 'device_name'").Length = 0 Then vchExecute("ALTER TABLE devices ADD COLUMN device_name TEXT;")
    End Sub

    ''' <summary>
    ''' Checks a company file with PRAGMA integrity_check and, with optimize, rebuilds it with
    ''' VACUUM, which cannot run inside a transaction and so goes straight to con. True when the
    ''' file is sound.
    ''' </summary>
    Public Function pragmaFix(fileName As String, optimize As Boolean) As Boolean
        Dim sound As Boolean = False
        If openDatabase(fileName) Then
            Try
                sound = CStr(vchValue("PRAGMA integrity_check;")) = "ok"
                If sound AndAlso optimize Then
                    Using cmd As New SQLiteCommand("VACUUM;", con)
                        cmd.ExecuteNonQuery()
                    End Using
                End If
            Catch ex As Exception
                Dim log As New LogFile
                log.writeExceptionToLogFile(ex)
                sound = False
            Finally
                closeDatabase()
            End Try
        End If
        Return sound
    End Function

#End Region

#Region "Lists"

    ''' <summary>
    ''' The first column of each row, closed by an empty entry: the shape fillStrInCombo and the
    ''' callers' loops read (they stop at the first "").
    ''' </summary>
    Private Function masterList(sql As String, ParamArray nameValues() As Object) As String()
        Dim names As New List(Of String)
        Using rs As SQLiteDataReader = vchReader(sql, nameValues)
            While rs.Read()
                names.Add(rs(0).ToString())
            End While
        End Using
        names.Add("")
        Return names.ToArray()
    End Function

    ''' <summary>
    ''' For each item, the distinct non-empty values of column in its purchase lines.
    ''' </summary>
    Private Function purchaseValuesByItem(column As String) As Hashtable
        Dim map As New Hashtable
        For Each row As DataRow In reportTable("SELECT DISTINCT item, " & column & " FROM purchases WHERE IFNULL(" & column & ",'') <> '' ORDER BY item, " & column & ";").Rows
            If Not map.ContainsKey(row(0).ToString()) Then map.Add(row(0).ToString(), New ArrayList)
            CType(map(row(0).ToString()), ArrayList).Add(row(1).ToString())
        Next
        Return map
    End Function

#End Region

#Region "Accounts and groups"

    ''' <summary>
    ''' WindowsApplication1's shape of insertAccountDetail: no account status (stored empty), and everything after
    ''' displayName optional. The leading values may come straight from an imported JSON record.
    ''' </summary>
    Public Function insertAccountDetail(aname As Object, address As Object, phone As Object, atype As Object, _date As Object, address2 As Object, emailid As Object,
                                        taxRegNo As Object, taxRegNo2 As Object, opBal As Object, type As Object, creditPeriod As Object, shipAddress1 As Object, shipAddress2 As Object,
                                        detail1 As String, detail2 As String, detail3 As String, remarks As String, displayName As String,
                                        Optional country As String = "", Optional state As String = "", Optional pincode As String = "", Optional taxRegNo3 As String = "",
                                        Optional account_group As String = "", Optional creditLimit As Decimal = 0, Optional remarks1 As String = "", Optional remarks2 As String = "",
                                        Optional uniqueserverid As String = "") As Boolean
        Return insertAccountDetail(CStr(aname), CStr(address), CStr(phone), CStr(atype), CStr(_date), CStr(address2), CStr(emailid), CStr(taxRegNo), CStr(taxRegNo2), CDec(opBal), CStr(type),
                                   CInt(creditPeriod), CStr(shipAddress1), CStr(shipAddress2), "", detail1, detail2, detail3, remarks, displayName, country, state, pincode, taxRegNo3,
                                   account_group, creditLimit, remarks1, remarks2, "", uniqueserverid)
    End Function

    ''' <summary>
    ''' An account with only a name, group and opening balance, dated from the financial year. An
    ''' account of that name already there is left as it is.
    ''' </summary>
    Public Function createAccount(aname As String, group As String, opBal As Decimal, uniqueServerId As String) As Boolean
        If accountExists(aname) Then Return False
        Return insertAccountDetail(aname, "", "", group, getFinYr(), "", "", "", "", opBal, isAccountDebitOrCredit(group), 0, "", "", "", "", "", "", "", "", "", "", "", "", 0, "", "", uniqueServerId)
    End Function

    ''' <summary>
    ''' "d" for a debit group, "c" for a credit group (groups.g_type Dr/Cr).
    ''' </summary>
    Public Function isAccountDebitOrCredit(group As String) As String
        Return LCase(Left(CStr(vchValue("SELECT g_type FROM groups WHERE g_name = @group;", "@group", group)), 1))
    End Function

    ''' <summary>
    ''' The account's group (a_type).
    ''' </summary>
    Public Function getAccountType(aname As String) As String
        Return CStr(vchValue("SELECT a_type FROM account_detail WHERE aname = @aname;", "@aname", convertWritableString(aname)))
    End Function

    Public Function getAccountDisplayName(aname As String) As String
        Return CStr(vchValue("SELECT display_name FROM account_detail WHERE aname = @aname;", "@aname", convertWritableString(aname)))
    End Function

    Public Function getPhoneNumberGivenAccName(aname As String) As String
        Return CStr(vchValue("SELECT phone FROM account_detail WHERE aname = @aname;", "@aname", convertWritableString(aname)))
    End Function

    ''' <summary>
    ''' The account row; its rate type for multiple pricing (remarks1) is also given as
    ''' CustomerType.
    ''' </summary>
    Public Sub getAccountDetails(aname As String, ByRef dr As SQLiteDataReader)
        dr = vchReader("SELECT *, IFNULL(remarks1,'') AS CustomerType FROM account_detail WHERE aname = @aname;", "@aname", convertWritableString(aname))
    End Sub

    ''' <summary>
    ''' The account's billing name (display name, else the account name), phone, address and tax
    ''' number; with a non-empty phone, the account with that phone.
    ''' </summary>
    Public Sub getAccountBuyerDetail(aname As String, ByRef name As String, ByRef phone As String, ByRef address As String, ByRef taxRegNo As String, searchPhone As String)
        Using rs As SQLiteDataReader = vchReader("SELECT * FROM account_detail WHERE " & If(searchPhone = "", "aname = @key;", "phone = @key;"), "@key", If(searchPhone = "", aname, searchPhone))
            If rs.Read() Then
                name = If(rs("display_name").ToString() = "", rs("aname").ToString(), rs("display_name").ToString())
                phone = rs("phone").ToString()
                address = (rs("address").ToString() & vbNewLine & rs("address2").ToString()).Trim()
                taxRegNo = rs("tax_regn").ToString()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' The account's shipping name, phone and address (ship_addr_1 and 2).
    ''' </summary>
    Public Sub getAccountShippingDetail(aname As String, ByRef name As String, ByRef phone As String, ByRef address As String)
        Using rs As SQLiteDataReader = vchReader("SELECT * FROM account_detail WHERE aname = @aname;", "@aname", aname)
            If rs.Read() Then
                name = If(rs("display_name").ToString() = "", rs("aname").ToString(), rs("display_name").ToString())
                phone = rs("phone").ToString()
                address = (rs("ship_addr_1").ToString() & vbNewLine & rs("ship_addr_2").ToString()).Trim()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' GST state code of a party: from its GSTIN, else from its state and address.
    ''' </summary>
    Public Function findPartyState(aname As String) As String
        Using rs As SQLiteDataReader = vchReader("SELECT tax_regn, state, address, address2 FROM account_detail WHERE aname = @aname;", "@aname", aname)
            If Not rs.Read() Then Return ""
            Dim code As String = returnStateCodeFromGSTIN(rs("tax_regn").ToString())
            Return If(code <> "", code, returnStateCode(rs("state").ToString() & " " & rs("address").ToString() & " " & rs("address2").ToString()))
        End Using
    End Function

    Public Function getAccountList() As String()
        Return masterList("SELECT aname FROM account_detail ORDER BY aname;")
    End Function

    Public Sub getAccountListGivenGroupName(group As String, ByRef dr As SQLiteDataReader)
        dr = vchReader("SELECT aname FROM account_detail WHERE a_type = @group ORDER BY aname;", "@group", group)
    End Sub

    ''' <summary>
    ''' The number of accounts in the group, and the name of the first.
    ''' </summary>
    Public Function getAccountsCountAndNameInGroup(group As String, ByRef count As Integer) As String
        Dim names As String() = masterList("SELECT aname FROM account_detail WHERE a_type = @group ORDER BY aname;", "@group", group)
        count = names.Length - 1
        Return names(0)
    End Function

    ''' <summary>
    ''' Accounts of the groups listed (up to the first ""), group by group; names, phones and
    ''' emails also go into the lists given, in the same order.
    ''' </summary>
    Public Function getGroupList(groups() As String, Optional names As List(Of String) = Nothing, Optional phones As List(Of String) = Nothing, Optional emails As List(Of String) = Nothing) As String()
        Dim accounts As New List(Of String)
        For Each list In {names, phones, emails}
            If list IsNot Nothing Then list.Clear()
        Next
        For Each group As String In groups.TakeWhile(Function(g) g <> "")
            For Each row As DataRow In reportTable("SELECT aname, IFNULL(phone,'') AS phone, IFNULL(email_id,'') AS email_id FROM account_detail WHERE a_type = @group ORDER BY aname;", "@group", group).Rows
                accounts.Add(row("aname").ToString())
                If names IsNot Nothing Then names.Add(row("aname").ToString())
                If phones IsNot Nothing Then phones.Add(row("phone").ToString())
                If emails IsNot Nothing Then emails.Add(row("email_id").ToString())
            Next
        Next
        accounts.Add("")
        Return accounts.ToArray()
    End Function

    Public Sub getGroups(ByRef dr As SQLiteDataReader)
        dr = vchReader("SELECT g_name FROM groups ORDER BY g_name;")
    End Sub

    ''' <summary>
    ''' The account groups users give their accounts (account_group), each once.
    ''' </summary>
    Public Sub getAccountGroup(ByRef dr As SQLiteDataReader)
        dr = vchReader("SELECT DISTINCT account_group FROM account_detail WHERE IFNULL(account_group,'') <> '' ORDER BY account_group;")
    End Sub

    ''' <summary>
    ''' The account groups of customers and suppliers, as group_name.
    ''' </summary>
    Public Sub getCustomerSuplierGroups(ByRef dr As SQLiteDataReader)
        dr = vchReader("SELECT DISTINCT IFNULL(account_group,'') AS group_name FROM account_detail WHERE a_type IN (@debtors, @creditors) ORDER BY group_name;", "@debtors", _group_debtors, "@creditors", _group_creaditors)
    End Sub

    ''' <summary>
    ''' Sales persons named on vouchers (detail4).
    ''' </summary>
    Public Sub findListOfSalesPerson(ByRef dr As SQLiteDataReader)
        dr = vchReader("SELECT DISTINCT detail4 FROM vouchers WHERE IFNULL(detail4,'') <> '' ORDER BY detail4;")
    End Sub

#End Region

#Region "Items, categories and units"

    ''' <summary>
    ''' Item names, closed by ""; activeOnly leaves out items marked inactive (status 0).
    ''' </summary>
    Public Function getInventoryItemsList(Optional activeOnly As Boolean = True) As String()
        Return masterList("SELECT item FROM item_measure" & If(activeOnly, " WHERE IFNULL(status,'1') <> '0'", "") & " ORDER BY item;")
    End Function

    ''' <summary>
    ''' Items with description, barcode and units in stock (result), for "Active Items",
    ''' "Inactive Items" or any other text for all.
    ''' </summary>
    Public Sub getInventoryItemsListWithItemDescAndStatus(ByRef dr As SQLiteDataReader, status As String)
        Dim condition As String = If(status = "Active Items", " WHERE IFNULL(i.status,'1') <> '0'", If(status = "Inactive Items", " WHERE i.status = '0'", ""))
        dr = vchReader("SELECT i.item, IFNULL(i.item_desc,'') AS [desc], IFNULL(i.barcode,'') AS barcode, i.status, CAST(IFNULL((SELECT SUM(units) FROM purchases p WHERE p.item = i.item),0) - IFNULL((SELECT SUM(units) FROM sales s WHERE s.item = i.item),0) AS INTEGER) AS result FROM item_measure i" & condition & " ORDER BY i.item;")
    End Sub

    Public Sub getInventoryItemsListWithItemDescBarcodeSKU(ByRef dr As SQLiteDataReader, activeOnly As Boolean)
        dr = vchReader("SELECT item, item_desc, barcode, sku FROM item_measure" & If(activeOnly, " WHERE IFNULL(status,'1') <> '0'", "") & " ORDER BY item;")
    End Sub

    Public Sub getServiceTable(ByRef dr As SQLiteDataReader)
        dr = vchReader("SELECT service_name, service_desc, units_name, remarks, sku, scheme_name FROM service ORDER BY service_name;")
    End Sub

    Public Function itemExists(itemName As String) As Boolean
        Return isItemExist(itemName)
    End Function

    ''' <summary>
    ''' WindowsApplication1's shape: the item's row comes back in dr.
    ''' </summary>
    Public Function isItemExist(itemName As String, ByRef dr As SQLiteDataReader) As Boolean
        dr = vchReader("SELECT * FROM item_measure WHERE item = @item;", "@item", convertWritableString(itemName))
        Return dr.Read()
    End Function

    Public Function itemIsService(name As String) As Boolean
        Return isServiceExist(name)
    End Function

    ''' <summary>
    ''' The item's rowid, a number no other item has.
    ''' </summary>
    Public Function findRowIdOfItem(itemName As String) As Integer
        Return CInt(vchDecimal(vchValue("SELECT rowid FROM item_measure WHERE item = @item;", "@item", itemName)))
    End Function

    Public Function barcodeExists(barcode As String) As Boolean
        Return vchValue("SELECT 1 FROM item_measure WHERE barcode = @barcode;", "@barcode", barcode) IsNot Nothing
    End Function

    Public Function IsItemAlreadyHaveBarcode(itemName As String) As Boolean
        Return CStr(vchValue("SELECT barcode FROM item_measure WHERE item = @item;", "@item", itemName)) <> ""
    End Function

    Public Function updateBarcode(itemName As String, barcode As String) As Boolean
        Return vchExecute("UPDATE item_measure SET barcode = @barcode WHERE item = @item;", "@barcode", barcode, "@item", itemName)
    End Function

    Public Function updateSKU(itemName As String, sku As String) As Boolean
        Return vchExecute("UPDATE item_measure SET sku = @sku WHERE item = @item;", "@sku", sku, "@item", itemName)
    End Function

    ''' <summary>
    ''' Sets the item's default purchase price (isPurchase) or sale price.
    ''' </summary>
    Public Function updatePurchaseSalePriceForItem(itemName As String, isPurchase As Boolean, price As Decimal) As Boolean
        Return vchExecute("UPDATE item_measure SET " & If(isPurchase, "defaultpurchaseprice", "defaultsellingprice") & " = @price WHERE item = @item;", "@price", price, "@item", itemName)
    End Function

    Public Function getDefaultPurchaseSalePriceGivenItemName(itemName As String, isPurchase As Boolean) As Decimal
        Return vchDecimal(vchValue("SELECT " & If(isPurchase, "defaultpurchaseprice", "defaultsellingprice") & " FROM item_measure WHERE item = @item;", "@item", itemName))
    End Function

    ''' <summary>
    ''' The tax scheme set on the item, or on the service when isItem is False.
    ''' </summary>
    Public Function getDefaultTaxAccountGivenItemName(name As String, isItem As Boolean) As String
        Return CStr(vchValue(If(isItem, "SELECT scheme_name FROM item_measure WHERE item = @name;", "SELECT scheme_name FROM service WHERE service_name = @name;"), "@name", name))
    End Function

    Public Function getItemDescription(itemName As String) As String
        Return CStr(vchValue("SELECT item_desc FROM item_measure WHERE item = @item;", "@item", itemName))
    End Function

    Public Function getServiceDescription(serviceName As String) As String
        Return CStr(vchValue("SELECT service_desc FROM service WHERE service_name = @name;", "@name", serviceName))
    End Function

    Public Function getItemMRP(itemName As String) As Decimal
        Return vchDecimal(vchValue("SELECT mrp FROM item_measure WHERE item = @item;", "@item", itemName))
    End Function

    Public Function returnAdditionalCessForItem(itemName As String) As Decimal
        Return vchDecimal(vchValue("SELECT additional_cess FROM item_measure WHERE item = @item;", "@item", itemName))
    End Function

    ''' <summary>
    ''' Marks the item active (status 1) or inactive (0).
    ''' </summary>
    Public Function markActiveInactiveItem(itemName As String, isActive As Boolean) As Boolean
        Return vchExecute("UPDATE item_measure SET status = @status WHERE item = @item;", "@status", If(isActive, "1", "0"), "@item", itemName)
    End Function

    ''' <summary>
    ''' Renames an item and sets its units and description.
    ''' </summary>
    Public Function alterInvInItemMeasure(oldInvName As String, newInvName As String, newUnitsName As String, itemDesc As String) As Boolean
        Return vchExecute("UPDATE item_measure SET item = @new, units_name = @units, item_desc = @desc WHERE item = @old;",
                          "@new", convertWritableString(newInvName), "@units", convertWritableString(newUnitsName), "@desc", convertWritableString(itemDesc), "@old", convertWritableString(oldInvName))
    End Function

    ''' <summary>
    ''' WindowsApplication1's full alter of an item, found by its old name: everything but its subcategory and
    ''' active status.
    ''' </summary>
    Public Function alterInvInItemMeasure(oldInvName As String, newInvName As String, newUnitsName As String, itemDesc As String, remarks As String, barcode As String, sku As String,
                                          defaultsellingprice As Decimal, defaultpurchaseprice As Decimal, defaultDiscountPercentage As Decimal, scheme_name As String, mrp As Decimal,
                                          additional_cess As Decimal, reOrderQty As Decimal, rate1 As Decimal, rate2 As Decimal, rate3 As Decimal, rate4 As Decimal) As Boolean
        Return alterInvInItemMeasure(oldInvName, newInvName, newUnitsName, itemDesc) AndAlso
            vchExecute("UPDATE item_measure SET remarks = @remarks, barcode = @barcode, sku = @sku, defaultsellingprice = @sp, defaultpurchaseprice = @pp, defaultdiscountpercent = @disc, scheme_name = @scheme, mrp = @mrp, additional_cess = @cess, reorder_qty = @reorder, rate1 = @rate1, rate2 = @rate2, rate3 = @rate3, rate4 = @rate4 WHERE item = @item;",
                       "@remarks", convertWritableString(remarks), "@barcode", convertWritableString(barcode), "@sku", convertWritableString(sku), "@sp", defaultsellingprice, "@pp", defaultpurchaseprice,
                       "@disc", defaultDiscountPercentage, "@scheme", scheme_name, "@mrp", mrp, "@cess", additional_cess, "@reorder", reOrderQty, "@rate1", rate1, "@rate2", rate2, "@rate3", rate3, "@rate4", rate4,
                       "@item", convertWritableString(newInvName))
    End Function

    ''' <summary>
    ''' The opening stock (purchases with v_id -1) may move to openDate only when no voucher of
    ''' the item is dated before it.
    ''' </summary>
    Public Function openDateCanBeChanged(itemName As String, openDate As String) As Boolean
        Return vchValue("SELECT 1 FROM purchases WHERE item = @item AND v_id <> -1 AND date < @date UNION SELECT 1 FROM sales WHERE item = @item AND date < @date;", "@item", itemName, "@date", openDate) Is Nothing
    End Function

    ''' <summary>
    ''' The opening quantity may become qty only when the stock stays at or above zero.
    ''' </summary>
    Public Function canUnitsBeChanged(itemName As String, qty As Decimal) As Boolean
        Return qty + vchDecimal(vchValue("SELECT IFNULL((SELECT SUM(units) FROM purchases WHERE item = @item AND v_id <> -1),0) - IFNULL((SELECT SUM(units) FROM sales WHERE item = @item),0);", "@item", itemName)) >= 0
    End Function

    Public Function getItemBrandHashMap() As Hashtable
        Return purchaseValuesByItem("brand")
    End Function

    Public Function getItemCategories() As ArrayList
        Return New ArrayList(masterList("SELECT category_name FROM item_category ORDER BY category_name;").TakeWhile(Function(n) n <> "").ToList())
    End Function

    Public Function getItemSubCategoriesForGivenItemCategory(categoryName As String) As ArrayList
        Return New ArrayList(masterList("SELECT s.subcategory_name FROM item_subcategory s JOIN item_category c ON c.category_id = s.category_id WHERE c.category_name = @category ORDER BY s.subcategory_name;", "@category", categoryName).TakeWhile(Function(n) n <> "").ToList())
    End Function

    ''' <summary>
    ''' WindowsApplication1's shape: the id is given by the table.
    ''' </summary>
    Public Function createItemCategory(categoryName As String, uniqueServerID As String) As Boolean
        Return vchExecute("INSERT INTO item_category (category_name, unique_server_id) VALUES (@name, @usid);", "@name", convertWritableString(categoryName), "@usid", uniqueServerID)
    End Function

    ''' <summary>
    ''' WindowsApplication1's shape: the subcategory goes under the category of that name; its id is given by the
    ''' table.
    ''' </summary>
    Public Function createItemSubCategory(subCategoryName As String, categoryName As String, uniqueServerID As String) As Boolean
        Return vchExecute("INSERT INTO item_subcategory (subcategory_name, category_id, unique_server_id) SELECT @name, category_id, @usid FROM item_category WHERE category_name = @category;",
                          "@name", convertWritableString(subCategoryName), "@usid", uniqueServerID, "@category", convertWritableString(categoryName))
    End Function

    ''' <summary>
    ''' The subcategory id for the two names, creating the category and subcategory that are
    ''' missing.
    ''' </summary>
    Public Function createItemCatSubcat(subCategoryName As String, categoryName As String) As Integer
        If getCategoryIndex(categoryName) = 0 Then createItemCategory(categoryName, "")
        Dim id As Integer = getSubCategoryIdGivenCategoryNameAndSubCategoryName(categoryName, subCategoryName)
        If id = 0 AndAlso createItemSubCategory(subCategoryName, categoryName, "") Then id = getSubCategoryIdGivenCategoryNameAndSubCategoryName(categoryName, subCategoryName)
        Return id
    End Function

    Public Function getSubCategoryIdGivenCategoryNameAndSubCategoryName(categoryName As String, subCategoryName As String) As Integer
        Return CInt(vchDecimal(vchValue("SELECT s.subcategory_id FROM item_subcategory s JOIN item_category c ON c.category_id = s.category_id WHERE c.category_name = @category AND s.subcategory_name = @name;",
                                        "@category", convertWritableString(categoryName), "@name", convertWritableString(subCategoryName))))
    End Function

    Public Function getSubcategoryIdGivenItemName(itemName As String) As Integer
        Return CInt(vchDecimal(vchValue("SELECT item_subcategory_id FROM item_measure WHERE item = @item;", "@item", itemName)))
    End Function

    Public Function getSubcategoryNameGivenItemName(itemName As String) As String
        Return CStr(vchValue("SELECT s.subcategory_name FROM item_measure i JOIN item_subcategory s ON s.subcategory_id = i.item_subcategory_id WHERE i.item = @item;", "@item", itemName))
    End Function

    Public Function getcategoryNameGivenSubCategoryId(subCategoryId As Integer) As String
        Return CStr(vchValue("SELECT c.category_name FROM item_subcategory s JOIN item_category c ON c.category_id = s.category_id WHERE s.subcategory_id = @id;", "@id", subCategoryId))
    End Function

    Public Function updateSubCategoryIdInItemMeasureGivenItemNameAndSubCategoryId(itemName As String, subCategoryId As Integer) As Boolean
        Return vchExecute("UPDATE item_measure SET item_subcategory_id = @id WHERE item = @item;", "@id", subCategoryId, "@item", convertWritableString(itemName))
    End Function

    ''' <summary>
    ''' A category created on the web takes the id the server gave it; its subcategories and
    ''' items follow through the caller's own update.
    ''' </summary>
    Public Function updateIDForCreatedItemCategory(categoryName As String, serverId As String) As Boolean
        Return vchExecute("UPDATE item_category SET category_id = @id WHERE category_name = @name;", "@id", serverId, "@name", categoryName)
    End Function

    ''' <summary>
    ''' A subcategory created on the web takes the server's id, in its items too.
    ''' </summary>
    Public Function updateIDForCreatedItemSubCategory(subCategoryName As String, serverId As String, categoryName As String) As Boolean
        Dim oldId As Integer = getSubCategoryIdGivenCategoryNameAndSubCategoryName(categoryName, subCategoryName)
        Return vchExecute("UPDATE item_subcategory SET subcategory_id = @id WHERE subcategory_id = @old;", "@id", serverId, "@old", oldId) AndAlso
            vchExecute("UPDATE item_measure SET item_subcategory_id = @id WHERE item_subcategory_id = @old;", "@id", serverId, "@old", oldId)
    End Function

    ''' <summary>
    ''' Unit names, closed by "".
    ''' </summary>
    Public Function getUnitsOfMeasure() As String()
        Return masterList("SELECT units_name FROM units_measure ORDER BY units_name;")
    End Function

    ''' <summary>
    ''' The unit with that symbol (or name); the text itself when there is none.
    ''' </summary>
    Public Function getUnitNameGivenSymbol(symbol As String) As String
        Dim name As String = CStr(vchValue("SELECT units_name FROM units_measure WHERE symbol = @symbol OR units_name = @symbol;", "@symbol", symbol))
        Return If(name = "", symbol, name)
    End Function

    ''' <summary>
    ''' WindowsApplication1's shape: the unit found by its name is renamed and given the symbol.
    ''' </summary>
    Public Function alterUnitsInUnitMeasure(oldUnitName As String, unitName As String, symbol As String) As Boolean
        Return vchExecute("UPDATE units_measure SET units_name = @name, symbol = @symbol WHERE units_name = @old;", "@name", unitName, "@symbol", symbol, "@old", oldUnitName)
    End Function

    ''' <summary>
    ''' Carries a unit rename into the items, services and compound units that name it.
    ''' </summary>
    Public Function alterUnitsInItemMeasure(oldUnitName As String, unitName As String) As Boolean
        Dim done As Boolean = True
        For Each sql As String In {"UPDATE item_measure SET units_name = @name WHERE units_name = @old;", "UPDATE service SET units_name = @name WHERE units_name = @old;", "UPDATE units_measure SET second_unit = @name WHERE second_unit = @old;"}
            done = done AndAlso vchExecute(sql, "@name", unitName, "@old", oldUnitName)
        Next
        Return done
    End Function

    ''' <summary>
    ''' Deletes a unit no item or service uses; False when one does.
    ''' </summary>
    Public Function deleteUnitsOfMeasure(unitName As String) As Boolean
        If vchValue("SELECT 1 FROM item_measure WHERE units_name = @name UNION SELECT 1 FROM service WHERE units_name = @name;", "@name", unitName) IsNot Nothing Then Return False
        Return vchExecute("DELETE FROM units_measure WHERE units_name = @name;", "@name", unitName)
    End Function

    ''' <summary>
    ''' The symbol of the item's unit; with unitName, the unit's name.
    ''' </summary>
    Public Function getSymbol(itemName As String, unitName As Boolean) As String
        Return CStr(vchValue("SELECT " & If(unitName, "u.units_name", "IFNULL(NULLIF(u.symbol,''), i.units_name)") & " FROM item_measure i LEFT JOIN units_measure u ON u.units_name = i.units_name WHERE i.item = @item;", "@item", itemName))
    End Function

    Public Function getSymbolOfService(serviceName As String) As String
        Return CStr(vchValue("SELECT IFNULL(NULLIF(u.symbol,''), s.units_name) FROM service s LEFT JOIN units_measure u ON u.units_name = s.units_name WHERE s.service_name = @name;", "@name", serviceName))
    End Function

    ''' <summary>
    ''' The unit of every item and service (or of the one named), keyed by its name. A compound
    ''' unit has a second unit and a conversion: how many of the second unit make one of the main.
    ''' </summary>
    Public Function getItemAndServiceUomHashMap(Optional name As String = Nothing) As Hashtable
        Dim map As New Hashtable
        Dim units As String = " LEFT JOIN units_measure u ON u.units_name = x.units_name LEFT JOIN units_measure s ON s.units_name = u.second_unit"
        Dim columns As String = "IFNULL(NULLIF(u.symbol,''), x.units_name) AS mainSymbol, IFNULL(NULLIF(s.symbol,''), IFNULL(u.second_unit,'')) AS secondrySymbol, IFNULL(u.conversion,0) AS conversion"
        For Each row As DataRow In reportTable("SELECT x.item AS name, " & columns & " FROM item_measure x" & units & If(name Is Nothing, "", " WHERE x.item = @name") &
                                               " UNION ALL SELECT x.service_name, " & columns & " FROM service x" & units & If(name Is Nothing, "", " WHERE x.service_name = @name") & ";", "@name", name).Rows
            Dim unit As New compoundUnitStruct With {.mainSymbol = row("mainSymbol").ToString(), .secondrySymbol = row("secondrySymbol").ToString(), .conversion = CInt(vchDecimal(row("conversion")))}
            unit.isSimpleUnit = unit.conversion <= 0 OrElse unit.secondrySymbol = ""
            map(row("name").ToString()) = unit
        Next
        Return map
    End Function

    ''' <summary>
    ''' The item's unit from itemCompoundUnitHashMap, read into it when missing (or refresh).
    ''' </summary>
    Private Function compoundUnitOf(name As String, refresh As Boolean) As compoundUnitStruct
        If refresh OrElse Not itemCompoundUnitHashMap.ContainsKey(name) Then
            For Each entry As DictionaryEntry In getItemAndServiceUomHashMap(name)
                itemCompoundUnitHashMap(entry.Key) = entry.Value
            Next
        End If
        Return If(itemCompoundUnitHashMap.ContainsKey(name), CType(itemCompoundUnitHashMap(name), compoundUnitStruct), New compoundUnitStruct With {.isSimpleUnit = True})
    End Function

    ''' <summary>
    ''' A quantity in the item's main unit as shown: for a compound unit whole main units, a
    ''' hyphen and the rest in second units ("2-6" for 2.5 boxes of 12); withSymbols adds the
    ''' symbols ("2 box-6 pcs"). mainSymbol and secondSymbol replace the stored symbols when given.
    ''' </summary>
    Public Function convertDecimalUnitsToHyphen(itemName As String, qty As Decimal, withSymbols As Boolean, Optional mainSymbol As String = "", Optional secondSymbol As String = "",
                                                Optional negativeAsZero As Boolean = False, Optional refresh As Boolean = False) As String
        Dim unit As compoundUnitStruct = compoundUnitOf(itemName, refresh)
        If negativeAsZero AndAlso qty < 0 Then qty = 0
        mainSymbol = If(withSymbols, " " & If(mainSymbol = "", unit.mainSymbol, mainSymbol), "")
        If unit.isSimpleUnit Then Return Format(qty, decimalFormatQty) & mainSymbol
        Dim whole As Decimal = Decimal.Truncate(Math.Abs(qty))
        Dim rest As Decimal = Math.Round((Math.Abs(qty) - whole) * unit.conversion, 2)
        Return If(qty < 0, "-", "") & whole & mainSymbol & "-" & Format(rest, decimalFormatQty) & If(withSymbols, " " & If(secondSymbol = "", unit.secondrySymbol, secondSymbol), "")
    End Function

    ''' <summary>
    ''' The reverse of convertDecimalUnitsToHyphen: "2-6" of a box of 12 gives 2.5.
    ''' </summary>
    Public Function convertHyphenUnitsToDecimal(itemName As String, displayQty As String) As Decimal
        Dim parts As String() = displayQty.Split("-"c)
        Dim unit As compoundUnitStruct = compoundUnitOf(itemName, False)
        If parts.Length < 2 OrElse unit.isSimpleUnit Then Return CDec(Val(displayQty))
        Return CDec(Val(parts(0))) + CDec(Val(parts(1))) / unit.conversion
    End Function

#End Region

#Region "Tax accounts and groups"

    ''' <summary>
    ''' A tax scheme with its percentage; with isAccount also its account under Duties & Taxes
    ''' (a tax group has the scheme only).
    ''' </summary>
    Public Function createTaxAccount(schemeName As String, percentage As Decimal, opBal As Decimal, dateCreated As String, isAccount As Boolean, Optional uniqueServerId As String = "") As Boolean
        Return insertIntoTaxTable(schemeName, "yes", "sale", percentage, uniqueServerId) AndAlso
            (Not isAccount OrElse insertAccountDetail(schemeName, "0", "0", _group_duties_taxes, dateCreated, "", "", "", "", opBal, "c", 0, "", "", "", "", "", "", ""))
    End Function

    Public Function createTaxAccountFromCreateCompany(schemeName As String, percentage As Decimal) As Boolean
        Return taxAccountExists(schemeName) OrElse createTaxAccount(schemeName, percentage, 0, getFinYr(), True)
    End Function

    ''' <summary>
    ''' The GST rates' accounts: CGST@r/2%, SGST@r/2% and IGST@r% for each rate, and the group
    ''' GST@r% of the CGST and SGST halves. Existing ones are kept. json receives the body of the
    ''' create-company call.
    ''' </summary>
    Public Sub createGSTTaxAccounts(ByRef json As String)
        Dim finYr As String = getFinYr()
        For Each rate As Decimal In {0D, 0.25D, 3D, 5D, 12D, 18D, 28D}
            Dim half As Decimal = rate / 2
            For Each account In {New With {.name = "CGST@" & half & "%", .rate = half}, New With {.name = "SGST@" & half & "%", .rate = half}, New With {.name = "IGST@" & rate & "%", .rate = rate}}
                If Not taxAccountExists(account.name) Then createTaxAccount(account.name, account.rate, 0, finYr, True)
            Next
            Dim group As String = "GST@" & rate & "%"
            If Not taxAccountExists(group) AndAlso createTaxAccount(group, rate, 0, finYr, False) Then
                insertIntoTaxGroupTable(group, "CGST@" & half & "%", "")
                insertIntoTaxGroupTable(group, "SGST@" & half & "%", "")
            End If
        Next
        json = jsonForCreateCompany
    End Sub

    ''' <summary>
    ''' The GCC VAT accounts (0%, 5% and 15%); existing ones are kept.
    ''' </summary>
    Public Sub createGCCVatAccounts()
        For Each rate As Decimal In {0D, 5D, 15D}
            createTaxAccountFromCreateCompany("VAT@" & rate & "%", rate)
        Next
    End Sub

    ''' <summary>
    ''' Older company files may lack the tax_group table.
    ''' </summary>
    Public Sub createTaxGroupTable()
        vchExecute("CREATE TABLE IF NOT EXISTS tax_group (group_name TEXT, scheme_name TEXT, unique_server_id TEXT);")
    End Sub

    Public Function taxAccountExists(schemeName As String) As Boolean
        Return vchValue("SELECT 1 FROM tax WHERE scheme_name = @name;", "@name", schemeName) IsNot Nothing
    End Function

    Public Function taxGroupExists(groupName As String) As Boolean
        Return vchValue("SELECT 1 FROM tax_group WHERE group_name = @name;", "@name", groupName) IsNot Nothing
    End Function

    Public Function isTaxSchemeNameIsAGroup(schemeName As String) As Boolean
        Return taxGroupExists(schemeName)
    End Function

    ''' <summary>
    ''' A group is in use when an item, service, voucher line, order line or voucher tax names it.
    ''' </summary>
    Public Function taxGroupBeingUsed(groupName As String) As Boolean
        Return vchValue("SELECT 1 FROM item_measure WHERE scheme_name = @name UNION SELECT 1 FROM service WHERE scheme_name = @name UNION SELECT 1 FROM sales WHERE scheme_name = @name" &
                        " UNION SELECT 1 FROM purchases WHERE scheme_name = @name UNION SELECT 1 FROM service_sales WHERE scheme_name = @name UNION SELECT 1 FROM po_so_item WHERE scheme_name = @name" &
                        " UNION SELECT 1 FROM voucher_tax WHERE scheme_name = @name;", "@name", groupName) IsNot Nothing
    End Function

    Public Sub getTaxGroupComponents(groupName As String, ByRef dr As SQLiteDataReader)
        dr = vchReader("SELECT t.scheme_name, x.percentage FROM tax_group t JOIN tax x ON x.scheme_name = t.scheme_name WHERE t.group_name = @name;", "@name", groupName)
    End Sub

    Public Function getTaxPercentage(schemeName As String) As Decimal
        Return vchDecimal(vchValue("SELECT percentage FROM tax WHERE scheme_name = @name;", "@name", schemeName))
    End Function

    ''' <summary>
    ''' The scheme as the tax lists show it (its stored name); "" when there is no such scheme.
    ''' </summary>
    Public Function getTaxDetails(schemeName As String) As String
        Return CStr(vchValue("SELECT scheme_name FROM tax WHERE scheme_name = @name;", "@name", Trim(schemeName)))
    End Function

    Public Function getTaxSchemeNameOnly(shownName As String) As String
        Return getTaxDetails(shownName)
    End Function

    ''' <summary>
    ''' The stored scheme for the name given, with its percentage.
    ''' </summary>
    Public Function returnSchemeNameFromTax(schemeName As String, ByRef percentage As Decimal) As String
        percentage = getTaxPercentage(schemeName)
        Return getTaxDetails(schemeName)
    End Function

    ''' <summary>
    ''' subTotal with the scheme's tax added; unchanged when incEx says it already includes it.
    ''' </summary>
    Public Function returnTaxIncValueGivenTaxNameAndSubTotal(incEx As String, subTotal As Decimal, schemeName As String) As Decimal
        Return If(incEx = "inc", subTotal, subTotal + subTotal * getTaxPercentage(schemeName) / 100)
    End Function

    ''' <summary>
    ''' Tax schemes for a trade voucher, closed by "". With GST India on, a local supply leaves
    ''' out the IGST schemes and an interstate one the CGST/SGST/GST ones. accountsOnly leaves out
    ''' the tax groups.
    ''' </summary>
    Public Function getTaxAccountDetailGivenTaxCategory(isLocal As Boolean, accountsOnly As Boolean) As String()
        Dim condition As String = If(Not isGSTIndiaOn(), "1", If(isLocal, "scheme_name NOT LIKE 'IGST@%'", "(scheme_name NOT LIKE '%GST@%' OR scheme_name LIKE 'IGST@%')"))
        Return masterList("SELECT scheme_name FROM tax WHERE " & condition & If(accountsOnly, " AND scheme_name IN (SELECT aname FROM account_detail)", "") & " ORDER BY scheme_name;")
    End Function

#End Region

#Region "Warehouses and users"

    ''' <summary>
    ''' Warehouses (w_name, w_address, w_id); withMainLocation adds "Main Location", where stock
    ''' not given to a warehouse is kept.
    ''' </summary>
    Public Sub getWarehouseTable(ByRef dr As SQLiteDataReader, withMainLocation As Boolean)
        dr = vchReader("SELECT w_name, w_address, w_id FROM warehouse" & If(withMainLocation, " UNION SELECT 'Main Location', '', 0 WHERE NOT EXISTS (SELECT 1 FROM warehouse WHERE w_name = 'Main Location')", "") & " ORDER BY w_id;")
    End Sub

    ''' <summary>
    ''' True when the warehouse exists; its address is handed back.
    ''' </summary>
    Public Function getWarehouseDetail(warehouseName As String, ByRef address As String) As Boolean
        Using rs As SQLiteDataReader = vchReader("SELECT w_address FROM warehouse WHERE w_name = @name;", "@name", Trim(warehouseName))
            If Not rs.Read() Then Return False
            address = rs(0).ToString()
        End Using
        Return True
    End Function

    ''' <summary>
    ''' WindowsApplication1's shape of updateWarehouse: the warehouse is found by its w_id.
    ''' </summary>
    Public Function updateWarehouse(w_id As Integer, w_name As String, w_address As String) As Boolean
        Return vchExecute("UPDATE warehouse SET w_name = @name, w_address = @address WHERE w_id = @w_id;", "@name", Trim(w_name), "@address", Trim(w_address), "@w_id", w_id)
    End Function

    Public Function getw_idOfWarehouse(warehouseName As String) As Integer
        Return CInt(vchDecimal(vchValue("SELECT w_id FROM warehouse WHERE w_name = @name;", "@name", Trim(warehouseName))))
    End Function

    ''' <summary>
    ''' A user's warehouse permission (field 13 of the role) names a warehouse; the name as the
    ''' warehouse table has it, or "ALL" when it names none.
    ''' </summary>
    Public Function getActualWarehouseNameFromPermission(permission As String) As String
        Dim name As String = CStr(vchValue("SELECT w_name FROM warehouse WHERE w_name = @name COLLATE NOCASE;", "@name", Trim(permission)))
        Return If(name = "", "ALL", name)
    End Function

    ''' <summary>
    ''' Renames the warehouse in the users' permissions; the users changed are handed back as
    ''' rows for the web API.
    ''' </summary>
    Public Function updatePasswordTableWithNewWarehouse(oldName As String, newName As String) As ArrayList
        Dim users As New ArrayList
        For Each row As DataRow In reportTable("SELECT * FROM passwords;").Rows
            Dim perm As String() = row("role").ToString().Split("-"c)
            If perm.Length > 12 AndAlso perm(12) = oldName Then
                perm(12) = newName
                row("role") = String.Join("-", perm)
                If vchExecute("UPDATE passwords SET role = @role WHERE uname = @uname;", "@role", row("role"), "@uname", row("uname")) Then users.Add(rowAsHashtable(row))
            End If
        Next
        Return users
    End Function

    Public Function getUserCount() As Integer
        Return CInt(vchDecimal(vchValue("SELECT COUNT(*) FROM passwords;")))
    End Function

    Public Sub getUserList(ByRef dr As SQLiteDataReader)
        dr = vchReader("SELECT uname, remarks FROM passwords ORDER BY uname;")
    End Sub

    ''' <summary>
    ''' True when the user has a row; its web id is handed back.
    ''' </summary>
    Public Function isUserExistsInPasswordtable(userName As String, ByRef uniqueServerId As String) As Boolean
        Using rs As SQLiteDataReader = vchReader("SELECT IFNULL(unique_server_id,'') FROM passwords WHERE uname = @uname;", "@uname", userName)
            If rs Is Nothing OrElse Not rs.Read() Then Return False
            uniqueServerId = rs(0).ToString()
        End Using
        Return True
    End Function

#End Region

#Region "Employees"

    Public Function insertEmployeeDetails(empCode As String, empName As String, gender As String, country As String, state As String, pincode As String, cAdd1 As String, cAdd2 As String, cAdd3 As String,
                                          phone As String, email As String, department As String, designation As String, dob As Date, doj As Date, fatherName As String, aadhaar As String, pan As String,
                                          maritalStatus As String, bankName As String, accNumber As String, ifscCode As String, branchName As String, pAdd1 As String, pAdd2 As String, pAdd3 As String,
                                          motherName As String, spouceName As String) As Boolean
        Return vchExecute("INSERT INTO employee (empCode, empName, gender, country, state, pincode, cAdd1, cAdd2, cAdd3, phone, email, department, designation, DOB, DOJ, fatherName, aadhaar, PAN, maritalStatus, bankName, accNumber, ifscCode, branchName, pAdd1, pAdd2, pAdd3, motherName, spouceName)" &
                          " VALUES (@empCode, @empName, @gender, @country, @state, @pincode, @cAdd1, @cAdd2, @cAdd3, @phone, @email, @department, @designation, @DOB, @DOJ, @fatherName, @aadhaar, @PAN, @maritalStatus, @bankName, @accNumber, @ifscCode, @branchName, @pAdd1, @pAdd2, @pAdd3, @motherName, @spouceName);",
                          "@empCode", empCode, "@empName", empName, "@gender", gender, "@country", country, "@state", state, "@pincode", pincode, "@cAdd1", cAdd1, "@cAdd2", cAdd2, "@cAdd3", cAdd3,
                          "@phone", phone, "@email", email, "@department", department, "@designation", designation, "@DOB", convertDateFromDisplayToSqliteFormat(dob), "@DOJ", convertDateFromDisplayToSqliteFormat(doj),
                          "@fatherName", fatherName, "@aadhaar", aadhaar, "@PAN", pan, "@maritalStatus", maritalStatus, "@bankName", bankName, "@accNumber", accNumber, "@ifscCode", ifscCode,
                          "@branchName", branchName, "@pAdd1", pAdd1, "@pAdd2", pAdd2, "@pAdd3", pAdd3, "@motherName", motherName, "@spouceName", spouceName)
    End Function

    Public Function getMaxEmpID() As Integer
        Return CInt(vchDecimal(vchValue("SELECT MAX(empId) FROM employee;")))
    End Function

    ''' <summary>
    ''' The salary structure: "Basic Salary" with the basic amount, then each head of salaryHeads
    ''' (frmCreateEmployee.salaryStructure) with its fixed amount or percentage.
    ''' </summary>
    Public Function insertSalaryDetails(empId As Integer, basicSalary As Decimal, salaryHeads As ArrayList) As Boolean
        Const sql As String = "INSERT INTO salary (empId, salaryHead, amount, percentage, isFixed) VALUES (@empId, @head, @amount, @percentage, @isFixed);"
        Dim saved As Boolean = vchExecute(sql, "@empId", empId, "@head", "Basic Salary", "@amount", basicSalary, "@percentage", 0, "@isFixed", "True")
        For Each head In salaryHeads
            saved = saved AndAlso vchExecute(sql, "@empId", empId, "@head", head.salaryHeadName, "@amount", head.amount, "@percentage", head.percent, "@isFixed", CStr(head.isFixed))
        Next
        Return saved
    End Function

    ''' <summary>
    ''' An edited employee, saved again under a new id, takes back its old id.
    ''' </summary>
    Public Function updateEmpIdAfterEdit(oldEmpId As Integer, newEmpId As Integer) As Boolean
        Return vchExecute("UPDATE employee SET empId = @old WHERE empId = @new;", "@old", oldEmpId, "@new", newEmpId) AndAlso
            vchExecute("UPDATE salary SET empId = @old WHERE empId = @new;", "@old", oldEmpId, "@new", newEmpId)
    End Function

    ''' <summary>
    ''' Deletes the employee and its salary structure; unless it is to be saved again (isEdit),
    ''' also its photo reference.
    ''' </summary>
    Public Function deleteEmployeeWithSalary(empId As Integer, isEdit As Boolean) As Boolean
        Return vchExecute("DELETE FROM salary WHERE empId = @empId;", "@empId", empId) AndAlso vchExecute("DELETE FROM employee WHERE empId = @empId;", "@empId", empId) AndAlso
            (isEdit OrElse vchExecute("DELETE FROM reference_docs WHERE v_id = @doc;", "@doc", "empId_" & empId))
    End Function

    ''' <summary>
    ''' The employee's row, or every employee for 0.
    ''' </summary>
    Public Function getEmployeeDetails(empId As Integer) As SQLiteDataReader
        Return vchReader("SELECT * FROM employee" & If(empId = 0, "", " WHERE empId = @empId") & " ORDER BY empId;", "@empId", empId)
    End Function

    ''' <summary>
    ''' The salary structure (s_v_id -1), or the heads paid by the salary voucher s_v_id.
    ''' </summary>
    Public Function getEmpSalaryDetails(empId As Integer, s_v_id As Integer) As SQLiteDataReader
        If s_v_id = -1 Then Return vchReader("SELECT salaryHead, amount, percentage, isFixed FROM salary WHERE empId = @empId;", "@empId", empId)
        Return vchReader("SELECT salaryHead, amount, 0 AS percentage, 'True' AS isFixed FROM salaryTransaction WHERE empId = @empId AND s_v_id = @s_v_id;", "@empId", empId, "@s_v_id", s_v_id)
    End Function

    Public Sub getDistinctDesignationOrDepartmentList(ByRef dr As SQLiteDataReader, designation As Boolean)
        Dim column As String = If(designation, "designation", "department")
        dr = vchReader("SELECT DISTINCT IFNULL(" & column & ",'') AS " & column & " FROM employee ORDER BY " & column & ";")
    End Sub

    Public Sub getEmployeecodeAndEmployeeNameList(ByRef dr As SQLiteDataReader)
        dr = vchReader("SELECT IFNULL(empCode,'') AS empcode, IFNULL(empName,'') AS empname FROM employee ORDER BY empCode;")
    End Sub

#End Region

#Region "Web ids, orders, e-mail details, templates, GSTIN check"

    ''' <summary>
    ''' The web id of a master found by its key: the name (Item, Service, Account, UOM,
    ''' Category, SubCategory under categoryName, TaxGroup, Tax, Stock) or the w_id (WareHouse).
    ''' </summary>
    Public Function getUniqueServerIdForGivenOperation(key As String, operationName As String, categoryName As String) As String
        Dim tables As New Dictionary(Of String, String) From {{"Item", "item_measure WHERE item"}, {"Service", "service WHERE service_name"}, {"Account", "account_detail WHERE aname"},
            {"UOM", "units_measure WHERE units_name"}, {"WareHouse", "warehouse WHERE w_id"}, {"Category", "item_category WHERE category_name"}, {"Stock", "stock WHERE stock_name"},
            {"SubCategory", "item_subcategory WHERE (@category = '' OR category_id = (SELECT category_id FROM item_category WHERE category_name = @category)) AND subcategory_name"},
            {"TaxGroup", "tax_group WHERE group_name"}, {"Tax", "tax WHERE scheme_name"}}
        Return CStr(vchValue("SELECT unique_server_id FROM " & tables(operationName) & " = @key AND IFNULL(unique_server_id,'') <> '';", "@key", key, "@category", categoryName))
    End Function

    ''' <summary>
    ''' Sets an estimate or purchase order open or closed.
    ''' </summary>
    Public Function markOpenClosed(vId As String, status As String) As Boolean
        Return vchExecute("UPDATE po_so_vouchers SET status = @status WHERE v_id = @v_id;", "@status", status, "@v_id", vId)
    End Function

    ''' <summary>
    ''' Fills frmSalesInvoice's mail fields from a voucher: its number, amount, date, type and
    ''' the e-mail of its party, the debit or credit account; "" takes an order's party instead.
    ''' emailOnly fills the e-mail alone; otherwise the form's e-mail button shows as well.
    ''' </summary>
    Public Sub fetchAndFillEmailDetails(partySide As String, vId As Integer, emailOnly As Boolean)
        Dim sql As String = If(partySide = "", "SELECT aname AS party, vch_no, amount, date, v_type FROM po_so_vouchers",
                               "SELECT " & If(partySide = "credit", "credit", "debit") & " AS party, vch_no, amount, date, v_type FROM vouchers")
        Using rs As SQLiteDataReader = vchReader(sql & " WHERE v_id = @v_id;", "@v_id", vId)
            If Not rs.Read() Then Return
            frmSalesInvoice._emailid = CStr(vchValue("SELECT email_id FROM account_detail WHERE aname = @aname;", "@aname", rs("party").ToString()))
            If emailOnly Then Return
            fillEmailDetailsInInvoiceForm(rs("vch_no").ToString(), vchDecimal(rs("amount")), convertDateFromSqliteToDisplayFormat(rs("date").ToString()), frmSalesInvoice._emailid, rs("v_type").ToString(), frmSalesInvoice.Name)
        End Using
    End Sub

    ''' <summary>
    ''' Saved manufacturing templates (reference docs keyed "mfgTemplate_" and the name) with
    ''' their JSON.
    ''' </summary>
    Public Sub getManufacturingTemplate(ByRef dr As SQLiteDataReader)
        dr = vchReader("SELECT SUBSTR(v_id, 13) AS mfgTemplateName, doc_path AS mfgTemplateJson FROM reference_docs WHERE v_id LIKE 'mfgTemplate\_%' ESCAPE '\' ORDER BY v_id;")
    End Sub

    ''' <summary>
    ''' Looks a GSTIN up on the GSTIN web service (GSTINSearchURL of app.config), at most 50 times
    ''' a day. True when it returned the taxpayer, whose details are handed back; serviceFault
    ''' when the service failed or the day's searches are used up, invalidGSTIN when the number
    ''' is malformed or unknown.
    ''' </summary>
    Public Function onlineValidateGSTIN(gstin As String, ByRef serviceFault As Boolean, ByRef invalidGSTIN As Boolean, ByRef name As String, ByRef taxpayerType As String, ByRef address As String,
                                        ByRef status As String, ByRef phone As String, ByRef email As String, ByRef pincode As String) As Boolean
        invalidGSTIN = Not isValidGSTIN(gstin.ToUpper())
        If invalidGSTIN Then Return False
        If My.Settings.SearchGSTINCurrentDate.Date <> Now.Date Then My.Settings.SearchGSTINCurrentCount = 0
        serviceFault = My.Settings.SearchGSTINCurrentCount >= 50
        If serviceFault Then Return False
        My.Settings.SearchGSTINCurrentDate = Now.Date
        My.Settings.SearchGSTINCurrentCount += 1
        My.Settings.Save()
        Try
            Dim log As New LogFile
            Dim reply As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.Linq.JObject.Parse(CommunicateWithAPIs(Configuration.ConfigurationManager.AppSettings("GSTINSearchURL") & "?gstin=" & Uri.EscapeDataString(gstin.ToUpper()), "GET", log))
            Dim taxpayer = reply.SelectToken("data[0]")
            invalidGSTIN = taxpayer Is Nothing
            If invalidGSTIN Then Return False
            name = taxpayer.Value(Of String)("name") : taxpayerType = taxpayer.Value(Of String)("type") : address = taxpayer.Value(Of String)("address")
            status = taxpayer.Value(Of String)("status") : phone = taxpayer.Value(Of String)("phone") : email = taxpayer.Value(Of String)("email") : pincode = taxpayer.Value(Of String)("pincode")
            Return True
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex)
            serviceFault = True
            Return False
        End Try
    End Function

#End Region

#Region "WindowsApplication1's shape of ZalreMex's selectFromDatabase"

    ''' <summary>
    ''' The query text may be left out, as in selectFromDatabase(, rs, cmd); cmdQuery then runs.
    ''' </summary>
    Public Function selectFromDatabase(Optional queryString As Object = "", Optional ByRef rs As SQLiteDataReader = Nothing, Optional cmdQuery As SQLiteCommand = Nothing) As Boolean
        Return selectFromDatabase(CStr(queryString), rs, cmdQuery)
    End Function

#End Region

End Class
