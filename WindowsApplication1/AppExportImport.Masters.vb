' Builds JSON records for master data (tax groups and tax accounts, ledger accounts, warehouses,
' item categories and subcategories, barcodes, PO/SO vouchers) and imports such records into the
' local SQLite database. Each writer fills a Hashtable, turns it into JSON with createJson, and
' returns the JSON through a ByRef parameter. Some writers also pass the JSON to writeToFile under
' a record-kind prefix, and several do so only when no old name is given, that is, for a new
' record rather than a rename. Each importer takes one parsed JObject and opens and closes its own
' AppDataHelper connection. It reports failure by returning False after logging the exception
' message.
Imports Newtonsoft.Json.Linq
Imports System.Data.SQLite
Imports System.Math

Partial Module AppExportImport
    ''' <summary>
    ''' Record-kind prefixes handed to writeToFile by the matching writers below: accounts, item
    ''' categories, item subcategories and barcodes.
    ''' </summary>
    Private accountFilePrefix As String = "Account"
    Private itemCategoryFilePrefix As String = "ItemCategory"
    Private itemSubCategoryFilePrefix As String = "ItemSubCategory"
    Private BarcodePrefix As String = "Barcode"

    ''' <summary>
    ''' Builds a rename record for a tax group, keyed by old_aname and marked with isTaxGroup.
    ''' Unlike insertTaxAccount it writes no file, so the caller gets the JSON only through
    ''' jasonTOCreateTaxAcc.
    ''' </summary>
    Public Sub updateTaxGroup(ByVal oldgroup_name As String, ByVal group_name As String, ByRef jasonTOCreateTaxAcc As String, ByVal unique_server_id As String)
        Dim hshtable As New Hashtable
        ' company_key is added only in web mode with a non-empty key; otherwise the key is absent
        ' from the record, not present as an empty string.
        If isBKWebModeEnabled AndAlso companyKeyForBKWeb <> "" Then
            hshtable.Add("company_key", companyKeyForBKWeb)
        End If
        hshtable.Add("old_aname", oldgroup_name)
        hshtable.Add("isTaxGroup", "True")
        hshtable.Add("unique_server_id", unique_server_id)
        hshtable.Add("aname", group_name)
        Dim jason As String = createJson(hshtable)
        jasonTOCreateTaxAcc = jason
    End Sub
    ''' <summary>
    ''' Always writes the new tax scheme to a file and also returns the same JSON. percentage and
    ''' the opening balance go into the table as Decimal values, not as strings.
    ''' </summary>
    Public Sub insertTaxAccount(ByVal scheme_name As String, ByVal input_credit As String, ByVal tax_category As String, ByVal percentage As Decimal, ByVal date_created As String, ByVal openingBalance As Decimal, ByRef jasonTOCreateTaxAcc As String, ByVal unique_server_id As String)
        Dim hshtable As New Hashtable
        If isBKWebModeEnabled AndAlso companyKeyForBKWeb <> "" Then
            hshtable.Add("company_key", companyKeyForBKWeb)
        End If
        hshtable.Add("unique_server_id", unique_server_id)
        hshtable.Add("scheme_name", scheme_name)
        hshtable.Add("input_credit", input_credit)
        hshtable.Add("tax_category", tax_category)
        hshtable.Add("percentage", percentage)
        hshtable.Add("date_created", date_created)
        hshtable.Add("op_bal", openingBalance)
        Dim jason As String = createJson(hshtable)
        writeToFile(jason, taxAccountFilePrefix)
        jasonTOCreateTaxAcc = jason
    End Sub
    ''' <summary>
    ''' Imports one tax scheme as two inserts sharing one transaction: the tax table row, then a
    ''' "Duties &amp; Taxes" ledger account for it. A tax_category other than purchase, sale or tds
    ''' keeps the status of the first insert, so the tax row commits with no account.
    ''' </summary>
    Private Function importTax(ByVal result As JObject) As Boolean
        Dim db As New AppDataHelper
        Dim status As Boolean = False
        Try
            db.openDatabase()
            Using tnx As SQLiteTransaction = db.con.BeginTransaction
                ' Every imported tax row is saved with the input_credit and tax_category the
                ' record carries. The category also picks the account branch below.
                status = db.insertIntoTaxTable(result("scheme_name"), result("input_credit"), result("tax_category"), result("percentage"), "")
                Dim openingBalance As Decimal = 0
                ' An absent or unparseable op_bal leaves openingBalance at 0, because TryParse
                ' sets its output to zero when it fails.
                Decimal.TryParse(result("op_bal"), openingBalance)
                If status Then
                    If result("tax_category") = "purchase" Then
                        ' Purchase taxes store the opening balance negated. For example, op_bal
                        ' 500 is saved as -500 with type "c", while a sale or tds scheme keeps
                        ' +500.
                        status = db.insertAccountDetail(result("scheme_name"), "0", "0", "Duties & Taxes", result("date_created"), "", "", "", "", -openingBalance, "c", 0, "", "", "", "", "", "", "", "", "", "", "", "", 0, "", "", "")
                    ElseIf result("tax_category") = "sale" OrElse result("tax_category") = "tds" Then
                        status = db.insertAccountDetail(result("scheme_name"), "0", "0", "Duties & Taxes", result("date_created"), "", "", "", "", openingBalance, "c", 0, "", "", "", "", "", "", "", "", "", "", "", "", 0, "", "", "")
                    End If
                End If
                ' With no Commit, disposing the transaction at End Using rolls back both inserts,
                ' so a failed account insert also undoes the tax row.
                If status Then tnx.Commit()
            End Using
        Catch ex As Exception
            status = False
            ' The exception message goes to the import summary, and the False status tells the
            ' caller this record failed.
            writeImportSummary(ex.Message.ToString)
        Finally
            db.closeDatabase()
        End Try
        Return status
    End Function
    ''' <summary>
    ''' Builds one ledger account record. Without oldAccountName it is a new account and is written
    ''' to the account file. With oldAccountName it is an edit: old_aname is added and no file is
    ''' written, so the JSON leaves only through jasonForAccount.
    ''' </summary>
    Public Sub insertAccountDetail(ByVal aname As String, ByVal address As String, ByVal phone As String, ByVal a_type As String, ByVal date_created As String, ByVal address2 As String, ByVal email_id As String, ByVal tax_regn As String, ByVal tax_regn2 As String, ByVal op_bal As Decimal, ByVal type As String, ByVal credit_period As Integer, ByVal ship_addr_1 As String, ByVal ship_addr_2 As String, ByVal detail1 As String, ByVal detail2 As String, ByVal detail3 As String, ByVal remarks As String, ByVal displayName As String, ByVal country As String, ByVal state As String, ByVal pincode As String, ByVal tax_regn3 As String, Optional ByVal account_group As String = "", Optional ByVal creditLimt As Decimal = 0, Optional ByVal remarks1 As String = "", Optional ByVal remarks2 As String = "", Optional ByVal oldAccountName As String = "", Optional ByRef jasonForAccount As String = "", Optional ByVal unique_server_id As String = "")
        Dim hshtable As New Hashtable
        If isBKWebModeEnabled AndAlso companyKeyForBKWeb <> "" Then
            hshtable.Add("company_key", companyKeyForBKWeb)
        End If
        If oldAccountName <> "" Then
            hshtable.Add("old_aname", oldAccountName)
            ' isTaxAccount is flagged only on edits of "Duties & Taxes" accounts, the group
            ' importTax uses for tax ledgers.
            If a_type = "Duties & Taxes" Then
                hshtable.Add("isTaxAccount", "True")
            End If
        End If
        hshtable.Add("unique_server_id", unique_server_id)
        hshtable.Add("aname", aname)
        hshtable.Add("address", address)
        hshtable.Add("phone", phone)
        hshtable.Add("a_type", a_type)
        hshtable.Add("date_created", date_created)
        hshtable.Add("address2", address2)
        hshtable.Add("email_id", email_id)
        hshtable.Add("tax_regn", tax_regn)
        hshtable.Add("tax_regn2", tax_regn2)
        hshtable.Add("op_bal", op_bal)
        hshtable.Add("type", type)
        hshtable.Add("credit_period", credit_period)
        hshtable.Add("ship_addr_1", ship_addr_1)
        hshtable.Add("ship_addr_2", ship_addr_2)
        hshtable.Add("detail1", detail1)
        hshtable.Add("detail2", detail2)
        hshtable.Add("detail3", detail3)
        hshtable.Add("remarks", remarks)
        hshtable.Add("display_name", displayName)
        hshtable.Add("country", country)
        hshtable.Add("state", state)
        hshtable.Add("pincode", pincode)
        hshtable.Add("tax_regn3", tax_regn3)
        hshtable.Add("account_group", account_group)
        hshtable.Add("credit_limit", creditLimt)
        hshtable.Add("remarks1", remarks1)
        hshtable.Add("remarks2", remarks2)
        ' device_id comes from shared module state, not from a parameter, so every record from
        ' this device carries the same value.
        hshtable.Add("device_id", deviceId)
        ' cl_bal, status and remarks3 are always sent as empty strings, whatever the account
        ' holds.
        hshtable.Add("cl_bal", "")
        hshtable.Add("status", "")
        hshtable.Add("remarks3", "")
        Dim jason As String = createJson(hshtable)
        If oldAccountName = "" Then
            writeToFile(jason, accountFilePrefix)
        End If
        jasonForAccount = jason
    End Sub
    ''' <summary>
    ''' Builds a warehouse record, with old_w_name for renames. It never writes a file, so the JSON
    ''' reaches the caller only through jasonForWareHouse. w_p_id is fixed at "-1".
    ''' </summary>
    Public Sub insertWareHouse(ByVal w_name As String, ByVal w_address As String, ByVal w_id As String, ByVal oldWareHouseName As String, ByRef jasonForWareHouse As String, ByVal unique_server_id As String, Optional ByVal arrUserListToUpdateForBKWeb As ArrayList = Nothing)
        Dim hshtable As New Hashtable
        If isBKWebModeEnabled AndAlso companyKeyForBKWeb <> "" Then
            hshtable.Add("company_key", companyKeyForBKWeb)
        End If
        If oldWareHouseName <> "" Then
            hshtable.Add("old_w_name", oldWareHouseName)
        End If
        hshtable.Add("unique_server_id", unique_server_id)
        hshtable.Add("device_id", deviceId)
        hshtable.Add("w_id", w_id)
        hshtable.Add("w_name", w_name)
        hshtable.Add("w_address", w_address)
        hshtable.Add("w_p_id", "-1")
        ' AndAlso keeps Count from being read on a Nothing list. The user list is attached under
        ' the key "password" only when it has at least one entry.
        If Not IsNothing(arrUserListToUpdateForBKWeb) AndAlso arrUserListToUpdateForBKWeb.Count > 0 Then
            hshtable.Add("password", arrUserListToUpdateForBKWeb)
        End If
        Dim jason As String = createJson(hshtable)
        jasonForWareHouse = jason
    End Sub
    ''' <summary>
    ''' Imports one account record. The fields read first are optional: each falls back to "" (or 0
    ''' for credit_limit) when the record lacks the key. The other fields are read straight from the
    ''' JObject, and a missing one reaches insertAccountDetail as Nothing. Unlike importTax, this
    ''' insert runs without a transaction.
    ''' </summary>
    Public Function importAccount(ByVal result As JObject) As Boolean
        Dim db As New AppDataHelper
        Dim status As Boolean = False
        Try
            db.openDatabase()
            Dim detail1 As String = ""
            If Not IsNothing(result("detail1")) Then
                detail1 = result("detail1")
            End If
            Dim detail2 As String = ""
            If Not IsNothing(result("detail2")) Then
                detail2 = result("detail2")
            End If
            Dim detail3 As String = ""
            If Not IsNothing(result("detail3")) Then
                detail3 = result("detail3")
            End If
            Dim remarks As String = ""
            If Not IsNothing(result("remarks")) Then
                remarks = result("remarks")
            End If
            Dim displayName As String = ""
            If Not IsNothing(result("display_name")) Then
                displayName = result("display_name")
            End If
            Dim country As String = ""
            If Not IsNothing(result("country")) Then
                country = result("country")
            End If
            Dim state As String = ""
            If Not IsNothing(result("state")) Then
                state = result("state")
            End If
            Dim pincode As String = ""
            If Not IsNothing(result("pincode")) Then
                pincode = result("pincode")
            End If
            Dim tax_regn3 As String = ""
            If Not IsNothing(result("tax_regn3")) Then
                tax_regn3 = result("tax_regn3")
            End If
            Dim account_group As String = ""
            If Not IsNothing(result("account_group")) Then
                account_group = result("account_group")
            End If
            ' credit_limit converts implicitly from the JSON token, so a non-numeric value throws,
            ' and the Catch turns that into a False result.
            Dim creditLimt As Decimal
            creditLimt = 0
            If Not IsNothing(result("credit_limit")) Then
                creditLimt = result("credit_limit")
            End If
            Dim remarks1 As String = ""
            If Not IsNothing(result("remarks1")) Then
                remarks1 = result("remarks1")
            End If
            Dim remarks2 As String = ""
            If Not IsNothing(result("remarks2")) Then
                remarks2 = result("remarks2")
            End If
            status = db.insertAccountDetail(result("aname"), result("address"), result("phone"), result("a_type"), result("date_created"), result("address2"), result("email_id"), result("tax_regn"), result("tax_regn2"), result("op_bal"), result("type"), result("credit_period"), result("ship_addr_1"), result("ship_addr_2"), detail1, detail2, detail3, remarks, displayName, country, state, pincode, tax_regn3, account_group, creditLimt, remarks1, remarks2, "")
        Catch ex As Exception
            status = False
            writeImportSummary(ex.Message.ToString)
        Finally
            db.closeDatabase()
        End Try
        Return status
    End Function
    ''' <summary>
    ''' Builds an item subcategory record. A rename adds old_subcategory_name together with the
    ''' parent category_id and writes no file. A new subcategory is written under the subcategory
    ''' prefix.
    ''' </summary>
    Public Sub createItemSubCategory(ByVal subCategoryName As String, ByVal categoryName As String, Optional ByVal itemSubCategoryID As String = "", Optional ByVal oldSubCategoryName As String = "", Optional ByRef jasonTOCreateItemSubCategory As String = "", Optional ByVal itemCategoryID As String = "", Optional ByVal unique_server_id As String = "")
        Dim hshtable As New Hashtable
        If isBKWebModeEnabled AndAlso companyKeyForBKWeb <> "" Then
            hshtable.Add("company_key", companyKeyForBKWeb)
        End If
        If oldSubCategoryName <> "" Then
            hshtable.Add("old_subcategory_name", oldSubCategoryName)
            hshtable.Add("category_id", itemCategoryID)
        End If

        hshtable.Add("unique_server_id", unique_server_id)
        hshtable.Add("device_id", deviceId)
        hshtable.Add("subcategory_id", itemSubCategoryID)
        hshtable.Add("subcategory_name", subCategoryName)
        hshtable.Add("category_name", categoryName)
        Dim jason As String = createJson(hshtable)
        If oldSubCategoryName = "" Then
            ' The file gets its own createJson call on the same table rather than reusing jason;
            ' both are built from identical keys and values.
            writeToFile(createJson(hshtable), itemSubCategoryFilePrefix)
        End If
        jasonTOCreateItemSubCategory = jason
    End Sub

    ''' <summary>
    ''' Imports one subcategory from its name and parent category name. An empty category id is
    ''' passed, so only the names from the record reach the database call.
    ''' </summary>
    Private Function importSubCat(ByVal result As JObject) As Boolean
        Dim db As New AppDataHelper
        Dim status As Boolean = False
        Try
            db.openDatabase()
            Dim itemCategoryID As String = ""
            status = db.createItemSubCategory(result("subcategory_name"), result("category_name"), itemCategoryID)
        Catch ex As Exception
            status = False
            writeImportSummary(ex.Message.ToString)
        Finally
            db.closeDatabase()
        End Try
        Return status
    End Function
    ''' <summary>
    ''' Builds an item category record. It mirrors createItemSubCategory: old_category_name marks a
    ''' rename, and only new categories are written to the category file.
    ''' </summary>
    Public Sub createItemCategory(ByVal categoryName As String, Optional ByVal itemCategoryID As String = "", Optional ByVal oldCategoryName As String = "", Optional ByRef jasonTOCreateItemCategory As String = "", Optional ByVal unique_server_id As String = "")
        Dim hshtable As New Hashtable
        If isBKWebModeEnabled AndAlso companyKeyForBKWeb <> "" Then
            hshtable.Add("company_key", companyKeyForBKWeb)
        End If
        If oldCategoryName <> "" Then
            hshtable.Add("old_category_name", oldCategoryName)
        End If

        hshtable.Add("unique_server_id", unique_server_id)
        hshtable.Add("category_name", categoryName)
        hshtable.Add("device_id", deviceId)
        hshtable.Add("category_id", itemCategoryID)
        Dim jason As String = createJson(hshtable)
        If oldCategoryName = "" Then
            writeToFile(jason, itemCategoryFilePrefix)
        End If
        jasonTOCreateItemCategory = jason
    End Sub

    ''' <summary>
    ''' Imports one item category by name, again passing an empty category id and returning the
    ''' database call's result as the status.
    ''' </summary>
    Private Function importCat(ByVal result As JObject) As Boolean
        Dim db As New AppDataHelper
        Dim status As Boolean = False
        Try
            db.openDatabase()
            Dim itemCategoryID As String = ""
            status = db.createItemCategory(result("category_name"), itemCategoryID)
        Catch ex As Exception
            status = False
            writeImportSummary(ex.Message.ToString)
        Finally
            db.closeDatabase()
        End Try
        Return status
    End Function

    Public Sub insertBarcode(ByVal Item_name As String, ByVal Barcode As String)
        'This function is to write barcode in to json
        If AppUserPermissions.isAdmin Then
            Exit Sub
        End If
        Dim hshtable As New Hashtable
        Dim db As New AppDataHelper

        ' A failure while filling the table is only logged. Execution still falls through to
        ' writeToFile with whatever keys were added.
        Try
            hshtable.Add("Item", Item_name)
            hshtable.Add("Barcode", Barcode)
        Catch ex As Exception
            Dim lg As New LogFile
            lg.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1143", AppExportImport_FormCode), "Operation Failed")
        End Try
        ' Each item gets its own barcode file named from the item, with spaces turned into
        ' underscores; for example, "Red Pen" becomes "Red_Pen".
        writeToFile(createJson(hshtable), BarcodePrefix, Replace(Item_name, " ", "_"))
    End Sub

    ''' <summary>
    ''' Imports one barcode for an existing item, checked against item_measure, that has no barcode
    ''' yet. Each failed check throws, so its message goes through the same log path as database
    ''' errors, and the function returns False.
    ''' </summary>
    Private Function importBarcode(ByVal result As JObject) As Boolean
        'This function is to Import Barcode from json to database
        Dim db As New AppDataHelper
        Dim status As Boolean = False
        Try
            db.openDatabase()
            If Not db.checkValueAlreadyExists(result("Item"), "item_measure", "item") Then
                Throw New Exception(result("Item").ToString & " doesn't exists")
            End If
            If db.IsItemAlreadyHaveBarcode(result("Item")) Then
                Throw New Exception(result("Item").ToString & " already have Barcode")
            End If
            ' The update commits only when updateBarcode reports success; otherwise disposal rolls
            ' it back.
            Using tnx As SQLiteTransaction = db.con.BeginTransaction
                status = db.updateBarcode(result("Item"), result("Barcode"))
                If status Then tnx.Commit()
            End Using
        Catch ex As Exception
            status = False
            Dim lg As New LogFile
            lg.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1143", AppExportImport_FormCode), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
        Return status
    End Function

    ''' <summary>
    ''' Exports one PO/SO voucher: its header, its item lines and its tax lines, read from the
    ''' database into one nested Hashtable. That table is returned through posoVoucherHashTable,
    ''' written to a file named from the voucher type and v_id, and returned as JSON through
    ''' jasontoCreatePOSOVoucher.
    ''' </summary>
    Public Sub insertPOSO(ByVal v_id As String, ByVal ref_doc As String, Optional ByRef jasontoCreatePOSOVoucher As String = "", Optional ByRef db As AppDataHelper = Nothing, Optional ByRef posoVoucherHashTable As Hashtable = Nothing)
        'This function is to write PO/SO voucher in to json
        If companyKeyForBKWeb = "" Then
            If AppUserPermissions.isAdmin Then
                Exit Sub
            End If
        End If

        Dim vtype As String = ""
        Dim hshtable As New Hashtable
        ' dbusing records whether the caller lent an open connection. Only a connection created
        ' here is opened and later closed, so a borrowed one stays open for the caller.
        Dim dbusing As Boolean = True
        If IsNothing(db) Then
            dbusing = False
            db = New AppDataHelper
        End If
        Try
            If Not dbusing Then db.openDatabase()
            Dim reader As SQLiteDataReader = Nothing
            db.getPoSoDetails(v_id, reader)
            ' When no header row matches v_id, nothing is added and vtype stays blank.
            If reader.Read Then
                If isBKWebModeEnabled AndAlso companyKeyForBKWeb <> "" Then
                    hshtable.Add("company_key", companyKeyForBKWeb)
                End If
                hshtable.Add("aname", reader("aname"))
                hshtable.Add("date", reader("date"))
                hshtable.Add("amount", reader("amount"))
                hshtable.Add("narration", reader("narration"))
                hshtable.Add("terms", reader("terms"))
                ' vtype is kept in a local because it also becomes the file prefix passed to
                ' writeToFile after the Try block.
                vtype = reader("v_type")
                hshtable.Add("v_type", vtype)
                hshtable.Add("vch_no", reader("vch_no"))
                hshtable.Add("status", reader("status"))
                hshtable.Add("item_mode", reader("item_mode"))
                hshtable.Add("discount", reader("discount"))
                hshtable.Add("round_off", reader("round_off"))
                hshtable.Add("doc_path", ref_doc)


                Dim arr As New ArrayList
                Dim pohash As Hashtable
                Dim sqlreader As SQLiteDataReader = Nothing
                ' Item lines are read with a second reader while the header reader is still open.
                ' Each row becomes one Hashtable in the "items" array.
                db.getDetailsFromPoSoItemTable(v_id, sqlreader, Nothing)

                While sqlreader.Read
                    pohash = New Hashtable
                    pohash.Add("item", sqlreader("item"))
                    pohash.Add("units", sqlreader("units"))
                    pohash.Add("rate_per_unit", sqlreader("rate_per_unit"))
                    pohash.Add("discount", sqlreader("discount"))
                    pohash.Add("scheme_name", sqlreader("scheme_name"))
                    pohash.Add("desc", sqlreader("desc"))
                    arr.Add(pohash)
                End While
                ' The item reader is closed before the variable is reused for the tax query.
                sqlreader.Close()
                hshtable.Add("items", arr)

                arr = New ArrayList
                sqlreader = Nothing
                ' Tax lines hold only a scheme name and an amount per row and go into the "tax"
                ' array.
                db.getDetailsFromPoSoTaxTable(v_id, sqlreader)
                Dim pohash1 As Hashtable
                While sqlreader.Read
                    pohash1 = New Hashtable
                    pohash1.Add("scheme_name", sqlreader("scheme_name"))
                    pohash1.Add("amount", sqlreader("amount"))
                    arr.Add(pohash1)
                End While
                sqlreader.Close()
                hshtable.Add("tax", arr)
                hshtable.Add("device_id", deviceId)
                ' The exporting user and device are stamped on the voucher after its lines.
                hshtable.Add("user_id", AppUserPermissions.currentUserName)
            End If
            reader.Close()
            ' The table is handed back whenever the reads finish without an exception, including
            ' the empty case where no header matched.
            posoVoucherHashTable = hshtable
        Catch ex As Exception
            Dim lg As New LogFile
            lg.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1143", AppExportImport_FormCode), "Operation Failed")
            ' A failed read writes no file and leaves jasontoCreatePOSOVoucher as it was.
            Exit Sub
        Finally
            ' Runs on the Exit Sub path too, so a connection opened here is closed even when the
            ' read fails.
            If Not dbusing Then
                db.closeDatabase()
            End If
        End Try
        Dim jason As String = createJson(hshtable)
        ' The voucher type is the file prefix and v_id the file name part, so each voucher has its
        ' own file.
        writeToFile(jason, vtype, v_id)
        jasontoCreatePOSOVoucher = jason
    End Sub

End Module
