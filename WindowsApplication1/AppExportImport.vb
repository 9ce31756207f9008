' Converts master records (units of measure, services, stock entries, items and tax groups)
' between the local SQLite data and JSON payloads. The insert routines collect fields into a
' Hashtable and serialize it with createJson. For new records they also write the JSON through
' writeToFile, and they always return it through a ByRef parameter. The import routines take a
' parsed JObject, substitute defaults for absent keys, and insert through their own AppDataHelper
' connection, which they open and close in Finally; failures go to writeImportSummary. deleteFile
' finds the per-user JSON file that matches a prefix and key, and can remove it.
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Data.SQLite
Imports System.IO

Partial Module AppExportImport
    ''' <summary>
    ''' Form number that getErrorCode combines with a message key to build the ERRCODE text in every
    ''' log entry written by this module.
    ''' </summary>
    Public Const AppExportImport_FormCode As Integer = 1065

    ''' <summary>
    ''' Prefixes that name the JSON file for each record kind; deleteFile builds names in the form
    ''' prefix_key.json, and the insert routines pass these prefixes to writeToFile.
    ''' </summary>
    Private uomFilePrefix As String = "UOM"
    Private itemFilePrefix As String = "Item"
    Private serviceFilePrefix As String = "Service"
    Private taxAccountFilePrefix As String = "TaxAccount"
    Private stockFilePrefix As String = "Stock"

    ''' <summary>
    ''' Returns True when the JSON file for filePrefix and uniqueKey exists, and deletes it unless
    ''' deleteFileFromDisk is False. With False the call is only an existence check.
    ''' </summary>
    Public Function deleteFile(filePrefix As String, uniqueKey As String, Optional deleteFileFromDisk As Boolean = True) As Boolean
        ' Admins get True and web mode gets False before any path is built, so in both cases no
        ' file is looked up or removed.
        If AppUserPermissions.isAdmin = True Then
            Return True
        ElseIf isBKWebModeEnabled = True Then
            Return False
        End If

        Dim exportDir As String = Path.GetDirectoryName(originalFileName)
        Dim exportfileNameWithoutExtn As String = Path.GetFileNameWithoutExtension(originalFileName)
        Dim jsonPath As String = exportDir
        Dim result As Boolean = False

        Try
            ' Empty parts are skipped, so with no current user name the file is looked for
            ' directly inside the folder named after the data file.
            If exportfileNameWithoutExtn <> "" Then
                jsonPath = Path.Combine(jsonPath, exportfileNameWithoutExtn)
            End If
            If currentUserName <> "" Then
                jsonPath = Path.Combine(jsonPath, currentUserName)
            End If
            Dim jsonFileName As String = Path.Combine(jsonPath, filePrefix & "_" & uniqueKey & ".json")

            If File.Exists(jsonFileName) = True Then
                If deleteFileFromDisk = True Then
                    File.Delete(jsonFileName)
                End If
                result = True
            Else
                result = False
            End If
        Catch ex As Exception
            ' Any IO failure, such as a locked file or denied access, is logged and returns False,
            ' the same result as a missing file.
            result = False
            Dim objLogFile As New LogFile()
            objLogFile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1503") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1503", AppExportImport_FormCode), "Operation Failed")
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Replaces the whole file with contentToWrite, creating it if needed, and returns True on
    ''' success. On failure the exception is sent to the server first and then logged locally
    ''' together with the target path, and False is returned.
    ''' </summary>
    Public Function writeToFileGeneric(contentToWrite As String, pathWithFileName As String) As Boolean
        Dim result As Boolean = False
        Try
            File.WriteAllText(pathWithFileName, contentToWrite)
            result = True
        Catch ex As Exception
            Dim serverApis As New AppAPIs.ConnectServerAPIs()
            serverApis.sendWindowsException(ex, "")
            Dim objLogFile As LogFile = New LogFile()
            objLogFile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1502") & vbNewLine & vbNewLine & pathWithFileName & vbNewLine & vbNewLine & convertToSecondryLanguage("1265") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1502", AppExportImport_FormCode), "Operation Failed")
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Builds the JSON for a unit of measure. A non-empty oldUOMName adds old_units_name and marks
    ''' the call as an edit of an existing unit rather than a new one.
    ''' </summary>
    Public Sub insertUnitsOfMeasure(unitName As String, symbol As String, uqc As String, isSimpleUnit As Integer, second_unit As String, conversion As Integer, Optional oldUOMName As String = "", Optional ByRef jasonForUOM As String = "", Optional unique_server_id As String = "")
        Dim list As New Hashtable
        Dim jsonToCreateUoM As String
        ' company_key is added only in web mode with a non-empty key, so desktop payloads carry no
        ' company key.
        If isBKWebModeEnabled = True AndAlso companyKeyForBKWeb <> "" Then
            list.Add("company_key", companyKeyForBKWeb)
        End If
        If oldUOMName <> "" Then
            list.Add("old_units_name", oldUOMName)
        End If
        ' unique_server_id is always present and is an empty string when the caller does not
        ' supply one.
        list.Add("unique_server_id", unique_server_id)
        list.Add("units_name", unitName)
        list.Add("symbol", symbol)
        list.Add("uqc", uqc)
        list.Add("isSimpleUnit", isSimpleUnit)
        list.Add("second_unit", second_unit)
        list.Add("conversion", conversion)
        list.Add("device_id", deviceId)

        jsonToCreateUoM = createJson(list)

        ' Only new units are written to a file. For edits the JSON reaches the caller only through
        ' jasonForUOM.
        If oldUOMName = "" Then
            writeToFile(jsonToCreateUoM, uomFilePrefix, "", "", "", "")
        End If
        jasonForUOM = jsonToCreateUoM
    End Sub

    ''' <summary>
    ''' Inserts one unit of measure from imported JSON and returns the database helper's result, or
    ''' False after an exception.
    ''' </summary>
    Private Function importUOM(result As Newtonsoft.Json.Linq.JObject) As Boolean
        Dim db As New AppDataHelper
        Dim success As Boolean = False
        Try
            db.openDatabase("")
            Dim uqc As String = ""
            ' A missing uqc key becomes an empty string rather than Nothing.
            If IsNothing(result("uqc")) Then
                uqc = ""
            Else
                uqc = result("uqc")
            End If

            Dim isSimpleUnit As Integer = 0
            If IsNothing(result("isSimpleUnit")) Then
            Else
                ' Integer.TryParse writes 0 when the text does not parse, so "1" gives 1 while
                ' "yes" gives 0.
                Integer.TryParse(result("isSimpleUnit").ToString, isSimpleUnit)
            End If

            Dim second_unit As String = ""
            Dim conversion As Integer = 0
            ' second_unit and conversion are read only when isSimpleUnit is 1; any other value
            ' stores "" and 0.
            If isSimpleUnit = 1 Then
                If IsNothing(result("second_unit")) Then
                Else
                    second_unit = result("second_unit").ToString
                End If

                If IsNothing(result("conversion")) Then
                Else
                    ' Conversion must be a whole number: "12" gives 12, but "1.5" fails
                    ' Integer.TryParse and gives 0.
                    Integer.TryParse(result("conversion").ToString, conversion)
                End If
            End If

            ' units_name and symbol are passed as read, so a missing key passes Nothing to the
            ' helper.
            success = db.insertUnitsOfMeasure(result("units_name"), result("symbol"), False, uqc, isSimpleUnit, second_unit, conversion, "")

        Catch ex As Exception
            success = False
            ' The message goes to the import summary. Finally closes the connection whether or not
            ' the insert succeeded.
            Call writeImportSummary(ex.Message.ToString)
        Finally
            db.closeDatabase()
        End Try
        Return success
    End Function
    ''' <summary>
    ''' Builds the JSON for a service, following the same pattern as units: company_key only in web
    ''' mode, and old_service_name only for edits.
    ''' </summary>
    Public Sub insertService(serviceName As String, serviceDescription As String, units_name As String, remarks As String, sku As String, scheme_name As String, Optional oldServiceName As String = "", Optional ByRef jasontoCreateService As String = "", Optional unique_server_id As String = "")
        Dim list As New Hashtable
        Dim jsonToCreateService As String
        If isBKWebModeEnabled = True AndAlso companyKeyForBKWeb <> "" Then
            list.Add("company_key", companyKeyForBKWeb)
        End If
        If oldServiceName <> "" Then
            list.Add("old_service_name", oldServiceName)
        End If
        list.Add("unique_server_id", unique_server_id)
        list.Add("service_name", serviceName)
        list.Add("service_desc", serviceDescription)
        list.Add("units_name", units_name)
        list.Add("remarks", remarks)
        list.Add("sku", sku)
        list.Add("scheme_name", scheme_name)
        list.Add("device_id", deviceId)

        jsonToCreateService = createJson(list)

        ' Only new services are written to a file; edits return their JSON solely through
        ' jasontoCreateService.
        If oldServiceName = "" Then
            writeToFile(createJson(list), serviceFilePrefix, "", "", "", "")
        End If
        jasontoCreateService = jsonToCreateService
    End Sub

    ''' <summary>
    ''' Inserts one service from imported JSON. service_name and service_desc are read directly,
    ''' while units_name, remarks, sku and scheme_name default to "" when absent.
    ''' </summary>
    Public Function importService(result As Newtonsoft.Json.Linq.JObject) As Boolean
        Dim db As New AppDataHelper
        Dim success As Boolean = False
        Try
            db.openDatabase("")

            Dim newServiceName As String = result("service_name")
            Dim serviceDescription As String = result("service_desc")

            Dim units_name As String = ""
            If IsNothing(result("units_name")) Then
                units_name = ""
            Else
                units_name = result("units_name")
            End If
            Dim remarks As String = ""
            If IsNothing(result("remarks")) Then
                remarks = ""
            Else
                remarks = result("remarks")
            End If
            Dim sku As String = ""
            If IsNothing(result("sku")) Then
                sku = ""
            Else
                sku = result("sku")
            End If
            Dim scheme_name As String = ""
            If IsNothing(result("scheme_name")) Then
                scheme_name = ""
            Else
                scheme_name = result("scheme_name")
            End If
            success = db.insertService(newServiceName, serviceDescription, units_name, remarks, sku, scheme_name, False, "")

        Catch ex As Exception
            success = False
            Call writeImportSummary(ex.Message.ToString)
        Finally
            db.closeDatabase()
        End Try
        Return success
    End Function

    ''' <summary>
    ''' Builds the JSON for a stock entry. Unlike the other builders, oldStockName and the ByRef
    ''' result are required, and locale is always sent as an empty string.
    ''' </summary>
    Public Sub insertStock(stockName As String, stockDate As String, stockBalance As Decimal, oldStockName As String, ByRef jasonToCreateStock As String, Optional unique_server_id As String = "")
        Dim list As New Hashtable
        Dim jsonToCreateStock As String

        If isBKWebModeEnabled = True AndAlso companyKeyForBKWeb <> "" Then
            list.Add("company_key", companyKeyForBKWeb)
        End If
        If oldStockName <> "" Then
            list.Add("old_stock_name", oldStockName)
        End If
        list.Add("unique_server_id", unique_server_id)
        list.Add("device_id", deviceId)
        list.Add("locale", "")
        list.Add("stock_name", stockName)
        list.Add("date", stockDate)
        list.Add("cl_bal", stockBalance)

        jsonToCreateStock = createJson(list)
        ' A file is written only when oldStockName is empty, that is, for a new entry.
        If oldStockName = "" Then
            writeToFile(jsonToCreateStock, stockFilePrefix, "", "", "", "")
        End If
        jasonToCreateStock = jsonToCreateStock
    End Sub

    ''' <summary>
    ''' Inserts one stock row from imported JSON unless a row with the same stock_name and date
    ''' already exists.
    ''' </summary>
    Private Function importStock(result As Newtonsoft.Json.Linq.JObject) As Boolean
        Dim db As New AppDataHelper
        Dim success As Boolean = False
        Try
            db.openDatabase("")
            ' A duplicate makes the import return False. Exit Try leaves the block, but Finally
            ' still closes the connection.
            If db.checkStockEntryExists(result("stock_name"), result("date")) = True Then
                success = False
                Exit Try
            End If

            ' Parameterized insert; stock_name, date and cl_bal are bound as the values taken
            ' straight from the JSON.
            Dim insertStock As String = "INSERT INTO stock (stock_name,date,cl_bal)" &
                "VALUES " &
                "(@stock_name, @date, @cl_bal);"
            Dim cmd As New SQLiteCommand
            With cmd
                .CommandText = insertStock
                .Parameters.AddWithValue("@stock_name", result("stock_name"))
                .Parameters.AddWithValue("@date", result("date"))
                .Parameters.AddWithValue("@cl_bal", result("cl_bal"))
            End With
            ' The helper's return value becomes the import result.
            success = db.nativeInsertUpdateDelete("", False, cmd, False)

        Catch ex As Exception
            success = False
            Call writeImportSummary(ex.Message.ToString)
        Finally
            db.closeDatabase()
        End Try

        Return success
    End Function

    ''' <summary>
    ''' Builds the item JSON, including the item's opening purchase rows read from the database. A
    ''' caller may pass an already open db, which this method then neither opens nor closes.
    ''' </summary>
    Public Sub insertItem(itemName As String, unitOfMeasure As String, subCategoryId As Integer, itemDesc As String,
                          itemDate As String, costPerUnit As String, quantity As String,
                          catName As String, subCatName As String, remarks As String, barcode As String, sku As String, defaultsellingprice As Decimal, defaultpurchaseprice As Decimal, ref_doc As String, defaultdiscountpercent As Decimal, scheme_name As String, mrp As Decimal, additional_cess As Decimal, Optional reOrderQty As Decimal = 50, Optional rate1 As Decimal = 0, Optional rate2 As Decimal = 0, Optional rate3 As Decimal = 0, Optional rate4 As Decimal = 0, Optional oldItemName As String = "", Optional ByRef jasonForItem As String = "", Optional unique_server_id As String = "", Optional ByVal db As AppDataHelper = Nothing, Optional activeStatus As Integer = 1)
        Dim list As New Hashtable
        ' newDBObject is False only when this method creates its own helper, and that flag decides
        ' both the open here and the close in Finally.
        Dim newDBObject As Boolean = True
        Dim jsonToCreateItem As String
        Dim isOldItemBeingEdited As Boolean = False
        Dim noDateFromFrontend As Boolean = False
        ' device_id is added here only in web mode, whereas the other builders always include it.
        If isBKWebModeEnabled = True AndAlso companyKeyForBKWeb <> "" Then
            list.Add("company_key", companyKeyForBKWeb)
            list.Add("device_id", deviceId)
        End If
        ' isOldItemBeingEdited becomes True only in web mode, and it is passed to the purchase
        ' lookup.
        If oldItemName <> "" Then
            If isBKWebModeEnabled = True Then
                isOldItemBeingEdited = True
            End If

            list.Add("old_item", oldItemName)
        End If
        list.Add("unique_server_id", unique_server_id)
        list.Add("item", itemName)
        list.Add("status", activeStatus)
        list.Add("units_name", unitOfMeasure)
        list.Add("item_subcategory_id", subCategoryId)
        list.Add("item_desc", itemDesc)
        ' An empty itemDate postpones the date key. It is filled from the first purchase row with
        ' a non-empty date, or from a fallback below.
        If itemDate <> "" Then
            list.Add("date", itemDate)
        Else
            noDateFromFrontend = True
        End If
        list.Add("cost_per_unit", costPerUnit)
        list.Add("units", quantity)
        list.Add("category", catName)
        list.Add("subcategory", subCatName)
        list.Add("remarks", remarks)
        list.Add("barcode", barcode)
        list.Add("sku", sku)
        list.Add("defaultsellingprice", defaultsellingprice)
        list.Add("defaultpurchaseprice", defaultpurchaseprice)
        list.Add("defaultdiscountpercent", defaultdiscountpercent)
        list.Add("scheme_name", scheme_name)
        list.Add("mrp", mrp)
        list.Add("additional_cess", additional_cess)
        list.Add("doc_path", ref_doc)
        list.Add("reorder_qty", reOrderQty)
        list.Add("rate1", rate1)
        list.Add("rate2", rate2)
        list.Add("rate3", rate3)
        list.Add("rate4", rate4)

        Dim arrPurchases As New ArrayList
        Dim reader As SQLiteDataReader = Nothing
        If IsNothing(db) Then
            newDBObject = False
            db = New AppDataHelper
        End If

        Try
            If newDBObject = False Then
                db.openDatabase("")
            End If

            ' The reader returns only the opening-date purchase rows for itemName.
            db.getOpeningDetailsFromPurchasesGivenItemName(itemName, reader, isOldItemBeingEdited) 'To get only opening date purchases

            Dim isWarehouse As Boolean = db.isWarehouse()
            Do While reader.Read
                ' The flag is cleared after the first match, so "date" is added once. A second
                ' Hashtable.Add with the same key would throw.
                If noDateFromFrontend = True AndAlso reader("date") <> "" Then
                    list.Add("date", reader("date"))
                    noDateFromFrontend = False
                End If

                ' Each purchase row becomes its own Hashtable with units and cost_per_unit, plus
                ' optional fields.
                Dim objPurchaseData As New Hashtable
                objPurchaseData.Add("units", reader("units"))
                objPurchaseData.Add("cost_per_unit", reader("cost_per_unit"))
                ' w_name is included only when the database is in warehouse mode.
                If isWarehouse Then
                    objPurchaseData.Add("w_name", ((reader("w_name")).ToString))
                End If
                ' Batch attributes are read only when batch and expiry is enabled. Each attribute
                ' also needs its own display setting and a non-null value, and text fields must
                ' also be non-empty.
                If My.Settings.ItemTable_EnableBatchExpiry = True Then
                    If Not (IsNothing(reader("batch")) OrElse IsDBNull(reader("batch"))) Then
                        objPurchaseData.Add("batch", reader("batch"))
                    End If
                    If My.Settings.ItemTable_DisplayBrand = True AndAlso Not IsDBNull(reader("brand")) AndAlso reader("brand") <> "" Then
                        objPurchaseData.Add("brand", reader("brand"))
                    End If
                    If My.Settings.ItemTable_DisplayMfgDate = True AndAlso Not IsDBNull(reader("mfg_date")) AndAlso reader("mfg_date") <> "" Then
                        objPurchaseData.Add("mfg_date", reader("mfg_date"))
                    End If
                    If My.Settings.ItemTable_DisplayExpDate = True AndAlso Not IsDBNull(reader("exp_date")) AndAlso reader("exp_date") <> "" Then
                        objPurchaseData.Add("exp_date", reader("exp_date"))
                    End If
                    If My.Settings.ItemTable_DisplayWeight = True AndAlso Not IsDBNull(reader("weight")) Then
                        objPurchaseData.Add("weight", reader("weight"))
                    End If
                    If My.Settings.ItemTable_DisplayHeight = True AndAlso Not IsDBNull(reader("height")) Then
                        objPurchaseData.Add("height", reader("height"))
                    End If
                    If My.Settings.ItemTable_DisplayCount = True AndAlso Not IsDBNull(reader("count")) Then
                        objPurchaseData.Add("count", reader("count"))
                    End If
                    ' srno depends on the ItemTable_DisplayCount setting, the same one used for
                    ' count.
                    If My.Settings.ItemTable_DisplayCount = True AndAlso Not IsDBNull(reader("srno")) Then
                        objPurchaseData.Add("srno", reader("srno"))
                    End If
                End If

                arrPurchases.Add(objPurchaseData)
            Loop
            ' purchases is always added, as an empty list when the reader returned no rows.
            list.Add("purchases", arrPurchases)

            ' This runs only when neither the caller nor any purchase row supplied a date; the
            ' date becomes one day before the value returned by getFinYr.
            If noDateFromFrontend = True Then
                'item date saved to pickup DB is not correct if user did import in non-english language. So, add a dummy date
                list.Add("date", db.substractADay(db.getFinYr()))
                noDateFromFrontend = False
            End If
        Catch ex As Exception
            ' The failure is only logged. Execution continues below, so a JSON built from the
            ' fields collected so far is still produced and, for new items, written.
            Dim objLogFile As New LogFile
            objLogFile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1143", AppExportImport_FormCode), "Operation Failed")
        Finally
            ' The reader is closed before the connection it reads from.
            If reader IsNot Nothing Then
                reader.Close()
            End If
            If newDBObject = False Then
                db.closeDatabase()
            End If
        End Try

        jsonToCreateItem = createJson(list)

        ' Only new items are written to a file; edits return their JSON solely through
        ' jasonForItem.
        If oldItemName = "" Then
            writeToFile(jsonToCreateItem, itemFilePrefix, "", "", "", "")
        End If
        jasonForItem = jsonToCreateItem
    End Sub

    ''' <summary>
    ''' Imports one item and its opening purchases inside a single transaction, and returns True
    ''' only when every step succeeded and the transaction was committed.
    ''' </summary>
    Public Function importItem(result As Newtonsoft.Json.Linq.JObject) As Boolean
        Dim db As New AppDataHelper
        Dim success As Boolean = False
        Try
            Dim itemRemarks As String = ""
            If IsNothing(result("remarks")) = False Then
                itemRemarks = result("remarks")
            End If
            Dim sku As String = ""
            If IsNothing(result("sku")) = False Then
                sku = result("sku")
            End If
            Dim barcode As String = ""
            If IsNothing(result("barcode")) = False Then
                barcode = result("barcode")
            End If

            ' Decimal.TryParse writes 0 when parsing fails, so a present but unreadable value
            ' becomes 0 rather than staying at its default.
            Dim defaultSellingPrice As Decimal = 0.0
            If IsNothing(result("defaultsellingprice")) = False Then
                Decimal.TryParse(result("defaultsellingprice"), defaultSellingPrice)
            End If
            Dim defaultPurchasePrice As Decimal = 0.0
            If IsNothing(result("defaultpurchaseprice")) = False Then
                Decimal.TryParse(result("defaultpurchaseprice"), defaultPurchasePrice)
            End If
            Dim defaultdiscountpercent As Decimal = 0.0
            If IsNothing(result("defaultdiscountpercent")) = False Then
                Decimal.TryParse(result("defaultdiscountpercent"), defaultdiscountpercent)
            End If
            Dim scheme_name As String = ""
            If IsNothing(result("scheme_name")) = False Then
                scheme_name = result("scheme_name")
            End If
            Dim mrp As Decimal = 0.0
            If IsNothing(result("mrp")) = False Then
                Decimal.TryParse(result("mrp"), mrp)
            End If
            Dim additional_cess As Decimal = 0.0
            If IsNothing(result("additional_cess")) = False Then
                Decimal.TryParse(result("additional_cess"), additional_cess)
            End If
            ' The reorder quantity defaults to 50 only when the key is absent. For example, a
            ' missing key gives 50, "20" gives 20 and "abc" gives 0.
            Dim reOrderQty As Decimal = 50.0
            If IsNothing(result("reorder_qty")) = False Then
                Decimal.TryParse(result("reorder_qty"), reOrderQty)
            End If
            Dim rate1 As Decimal = 0.0
            If IsNothing(result("rate1")) = False Then
                Decimal.TryParse(result("rate1"), rate1)
            End If
            Dim rate2 As Decimal = 0.0
            If IsNothing(result("rate2")) = False Then
                Decimal.TryParse(result("rate2"), rate2)
            End If
            Dim rate3 As Decimal = 0.0
            If IsNothing(result("rate3")) = False Then
                Decimal.TryParse(result("rate3"), rate3)
            End If
            Dim rate4 As Decimal = 0.0
            If IsNothing(result("rate4")) = False Then
                Decimal.TryParse(result("rate4"), rate4)
            End If
            Dim ref_doc As String = ""
            If IsNothing(result("doc_path")) = False Then
                ref_doc = result("doc_path")
            End If

            ' The connection is opened only after all optional fields are read, and the
            ' transaction is started on that connection.
            db.openDatabase("")
            Using dbTransactions As SQLiteTransaction = db.con.BeginTransaction
                Dim uom As String = result("units_name").ToString
                ' The unit must already exist. The thrown exception is caught below, reported to
                ' the import summary, and leaves the transaction uncommitted.
                If db.checkValueAlreadyExists(uom, "units_measure", "units_name") = False Then
                    Throw New Exception(uom & " doesn't exists")
                End If

                'add item
                success = db.insertItemIntoItemMeasure(result("item"), result("units_name"), db.getSubCategoryIdGivenCategoryNameAndSubCategoryName(result("category"), result("subcategory")), result("item_desc"), True,
                            itemRemarks, barcode, sku, defaultSellingPrice, defaultPurchasePrice, defaultdiscountpercent, scheme_name, mrp, additional_cess, reOrderQty, rate1, rate2, rate3, rate4, 1, "")

                'if prchases exists then add all purchase rows
                If success = True Then
                    ' A purchases array switches the insert to row-by-row mode; without one, the
                    ' top-level units and cost_per_unit are used.
                    If IsNothing(result("purchases")) = False Then
                        Dim objwarehousesAvlbl As New ArrayList
                        Dim objunitsAvlbl As New ArrayList
                        Dim objbatchesAvlbl As New ArrayList
                        Dim objbrandAvlbl As New ArrayList
                        Dim objMFGDateAvlbl As New ArrayList
                        Dim objExpDateAvlbl As New ArrayList
                        Dim objweightAvlbl As New ArrayList
                        Dim objheightAvlbl As New ArrayList
                        Dim objcountAvlbl As New ArrayList
                        Dim objsrnoAvlbl As New ArrayList
                        Dim isWarehouse As Boolean = False
                        Dim item_Is_Batch_Expiry As Boolean = False
                        ' Every row adds its units. A row then counts either as a batch row, when
                        ' batch is present, or as a warehouse row, when only w_name is present.
                        For i As Integer = 0 To result("purchases").Count - 1
                            Dim jsonForPurchases As JObject = readJson(result("purchases")(i).ToString)
                            ' An unreadable row stops the scan, and the rows collected up to that
                            ' point are still inserted.
                            If IsNothing(jsonForPurchases) = True Then
                                Exit For
                            End If
                            If jsonForPurchases.HasValues = True Then
                                objunitsAvlbl.Add(jsonForPurchases("units"))
                                ' batch takes precedence, so w_name is ignored on rows that have a
                                ' batch.
                                If IsNothing(jsonForPurchases("batch")) = True Then
                                    If IsNothing(jsonForPurchases("w_name")) = True Then
                                    Else
                                        objwarehousesAvlbl.Add(jsonForPurchases("w_name"))
                                        isWarehouse = True
                                    End If
                                Else
                                    ' All batch attributes are appended even when absent, as
                                    ' Nothing, which keeps each list index-aligned with
                                    ' objunitsAvlbl.
                                    item_Is_Batch_Expiry = True
                                    objbatchesAvlbl.Add(jsonForPurchases("batch"))
                                    objbrandAvlbl.Add(jsonForPurchases("brand"))
                                    objMFGDateAvlbl.Add(jsonForPurchases("mfg_date"))
                                    objExpDateAvlbl.Add(jsonForPurchases("exp_date"))
                                    objweightAvlbl.Add(jsonForPurchases("weight"))
                                    objheightAvlbl.Add(jsonForPurchases("height"))
                                    objcountAvlbl.Add(jsonForPurchases("count"))
                                    objsrnoAvlbl.Add(jsonForPurchases("srno"))
                                End If
                            End If
                        Next

                        ' Batch mode wins over warehouse mode. For example, rows
                        ' {units:5,w_name:"A"} and {units:3,w_name:"B"} give units [5,3] and
                        ' warehouses ["A","B"] and use the warehouse insert. With no batch or
                        ' warehouse rows, the top-level units are used instead of the per-row
                        ' units.
                        If item_Is_Batch_Expiry = True Then
                            'insert all purchases
                            success = success And db.insertItemIntoPurchasesWithWarehouseOrBatchExpiry(result("date"), result("item"), result("cost_per_unit"), Nothing, objunitsAvlbl, objbatchesAvlbl, objbrandAvlbl, objMFGDateAvlbl, objExpDateAvlbl, objweightAvlbl, objheightAvlbl, objcountAvlbl, objsrnoAvlbl, True, False)
                        ElseIf isWarehouse = True Then
                            'insert all purchases
                            success = success And db.insertItemIntoPurchasesWithWarehouseOrBatchExpiry(result("date"), result("item"), result("cost_per_unit"), objwarehousesAvlbl, objunitsAvlbl, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, False)
                        Else
                            'insert all purchases
                            success = success And db.insertItemIntoPurchases(result("date"), result("item"), result("cost_per_unit"), result("units"), False)
                        End If
                    Else
                        'if purchases does not exists, add it only if entries are filled up
                        If IsNothing(result("date")) = False AndAlso IsNothing(result("item")) = False AndAlso
                        IsNothing(result("cost_per_unit")) = False AndAlso IsNothing(result("units")) = False Then
                            ' Without a purchases array, a purchase is inserted only when date,
                            ' item, cost_per_unit and units are all present. And keeps success
                            ' False if this insert fails.
                            success = success And db.insertItemIntoPurchases(result("date"), result("item"), result("cost_per_unit"), result("units"), False)
                        End If
                    End If
                End If

                ' The reference document is attached only after the item and its purchases
                ' succeeded.
                If success = True AndAlso ref_doc <> "" Then
                    db.addReferenceDoc(result("item"), ref_doc, True)
                End If
                ' The commit happens only on full success. Otherwise the Using block disposes the
                ' uncommitted transaction, which rolls it back.
                If success = True Then
                    dbTransactions.Commit()
                End If
            End Using
        Catch ex As Exception
            ' Any exception, including the missing-unit check above, makes the import return False
            ' and adds its message to the import summary.
            success = False
            Call writeImportSummary(ex.Message.ToString)
        Finally
            db.closeDatabase()
        End Try
        Return success
    End Function
    ''' <summary>
    ''' Builds the JSON for a tax group and always writes it to a file, because this builder has no
    ''' old-name or edit branch. scheme_name is passed to createJson as the whole ArrayList.
    ''' </summary>
    Public Sub insertTaxGroup(scheme_name As ArrayList, group_name As String, percentage As Decimal, ByRef jasonTOCreateTaxAcc As String, unique_server_id As String)
        Dim list As New Hashtable
        Dim jsonTOCreateTaxAcc As String

        If isBKWebModeEnabled = True AndAlso companyKeyForBKWeb <> "" Then
            list.Add("company_key", companyKeyForBKWeb)
        End If
        list.Add("unique_server_id", unique_server_id)
        list.Add("scheme_name", scheme_name)
        list.Add("device_id", deviceId)
        list.Add("group_name", group_name)
        list.Add("percentage", percentage)
        jsonTOCreateTaxAcc = createJson(list)
        writeToFile(jsonTOCreateTaxAcc, taxAccountFilePrefix, "", "", "", "")
        jasonTOCreateTaxAcc = jsonTOCreateTaxAcc
    End Sub

End Module
