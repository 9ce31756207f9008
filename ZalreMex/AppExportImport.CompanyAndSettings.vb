' Loads parsed JSON data into the local SQLite database: a list of item categories, plus one
' company record and one settings record, each either inserted or updated. All three routines
' share one pattern. When the caller passes no AppDataHelper, the routine creates one, opens it
' and closes it in Finally; a helper supplied by the caller is used as is and left open. Errors
' are written to the log instead of being thrown. Each outcome is recorded through addImportStatus
' with the total, the success count and an INSERT or UPDATE task type, and then returned as a
' Boolean.
Imports System.Data.SQLite
Imports Newtonsoft.Json.Linq

Partial Module AppExportImport
    ''' <summary>
    ''' Returns True only when every item in arrResult is written. Processing stops at the first
    ''' item whose create or update returns False or throws, so earlier items stay written and later
    ''' ones are not attempted. For example, five items with the third failing give intCreated = 2
    ''' and a False result, and the status records 5 total against 2 created. An empty list never
    ''' enters the loop, so impResult keeps its False default and the method returns False with 0 of
    ''' 0.
    ''' </summary>
    Public Function importCat(ByVal arrResult As ArrayList,
                              Optional ByVal updateDB As Boolean = False,
                              Optional ByRef db As AppDataHelper = Nothing) As Boolean
        ' Records whether the connection belongs to the caller. Because db is ByRef, a caller
        ' passing a variable that holds Nothing gets the newly created helper written back into
        ' it, already closed by the time the method returns.
        Dim dbAlreadyOpen As Boolean = True
        If IsNothing(db) Then
            dbAlreadyOpen = False
            db = New AppDataHelper
        End If

        Dim impResult As Boolean = False
        Dim objLF As New LogFile
        objLF.writetolog("entering - importCat()", False, False)
        ' The total is taken before the loop, so the status reports every item received even when
        ' the loop exits early.
        Dim intTotal As Integer = arrResult.Count()
        Dim intCreated As Integer = 0
        Dim impStatus As String

        Try
            ' Only a helper created here is opened. A helper passed in gets no open call, so it
            ' has to be open already.
            If dbAlreadyOpen = False Then
                'open db connection
                db.openDatabase("")
            End If
            ' The For Each casts each element to JObject. An element of any other type throws
            ' outside the inner Try, lands in the outer Catch and also ends the import with False.
            For Each item As JObject In arrResult
                Try
                    ' updateDB chooses between updating existing categories and creating new ones.
                    ' The same three JSON fields are passed either way, and the id field is read
                    ' with a different second argument than the other two.
                    If updateDB Then
                        impResult = db.updateItemCategory(extractJsonValueWithDefault(item.Item("category_name"), 0, False),
                                                          extractJsonValueWithDefault(item.Item("id"), 1, False),
                                                          extractJsonValueWithDefault(item.Item("unique_server_id"), 0, False))
                    Else
                        impResult = db.createItemCategory(extractJsonValueWithDefault(item.Item("category_name"), 0, False),
                                                          extractJsonValueWithDefault(item.Item("id"), 1, False),
                                                          extractJsonValueWithDefault(item.Item("unique_server_id"), 0, False))
                    End If

                    ' A False return from the helper is handled like an error: counting stops and
                    ' the loop exits, leaving impResult False for both the status and the return
                    ' value.
                    If impResult Then
                        intCreated = intCreated + 1
                    Else
                        Exit For
                    End If
                Catch ex1 As Exception
                    impResult = False
                    objLF.writeExceptionToLogFile(ex1, "Some error occurred." + vbCrLf + ex1.Message + vbCrLf + "Kindly contact us at support@ledgerapp.example",
                                               "Operation Failed")
                    Exit For
                End Try
            Next
        Catch ex2 As Exception
            impResult = False
            objLF.writeExceptionToLogFile(ex2, "Some error occurred." + vbCrLf + ex2.Message + vbCrLf + "Kindly contact us at support@ledgerapp.example",
                                          "Operation Failed")
        Finally
            ' Closing only what this method opened keeps a caller's connection available for its
            ' next import.
            If dbAlreadyOpen = False Then
                'close db connection
                db.closeDatabase()
            End If
        End Try
        ' IIf evaluates both branches and returns Object, so the chosen DB_TASK_TYPE is converted
        ' with CType to the Integer that addImportStatus takes. Here the task type follows
        ' updateDB, not whether rows already existed.
        impStatus = addImportStatus("item_category", CType(IIf(updateDB = True, DB_TASK_TYPE.UPDATE, DB_TASK_TYPE.INSERT), Integer), intTotal, intCreated, impResult)
        objLF.writetolog(impStatus, False, False)
        objLF.writetolog("exiting - importCat()", False, False)
        Return impResult
    End Function

    ''' <summary>
    ''' Writes one company record from result, using INSERT when the company table has no data and
    ''' UPDATE otherwise. Returns True only when the native execute call reports success.
    ''' </summary>
    Public Function importCompany(ByVal result As JObject,
                                 Optional ByRef db As AppDataHelper = Nothing) As Boolean

        Dim dbAlreadyOpen As Boolean = True
        If IsNothing(db) Then
            dbAlreadyOpen = False
            db = New AppDataHelper
        End If

        Dim impResult As Boolean = False
        Dim objLF As New LogFile
        objLF.writetolog("entering - importCompany()", False, False)
        ' One JSON object means one record, so the status always shows 1 total and either 0 or 1
        ' created.
        Dim intTotal As Integer = 1
        Dim intCreated As Integer = 0
        ' Stays False if an exception occurs before the existence check, and in that case the
        ' status is logged as an INSERT.
        Dim recAlreadyExists As Boolean = False
        Dim impStatus As String
        Try
            If dbAlreadyOpen = False Then
                'open db connection
                db.openDatabase("")
            End If
            Try
                Dim reader As SQLiteDataReader = Nothing
                Dim sqlCmd As SQLiteCommand = New SQLiteCommand
                ' The INSERT text is the default and is replaced below when a row exists, so only
                ' one statement ever runs.
                Dim sqlCmdStr As String =
                      "insert into company (c_name, fin_yr, address1, address2, email_id, phone, tax_regn, tax_regn2, logo_path, signature_path, tax_regn2) values 
                                                      (@c_name,@fin_yr,@address1,@address2,@email_id,@phone,@tax_regn,@tax_regn2,@logo_path,@signature_path,@tax_regn2);"
                ' The UPDATE has no WHERE clause and so rewrites every row of company. The method
                ' therefore relies on the table holding a single company row.
                recAlreadyExists = db.checkDataInTableExists("company")
                If (recAlreadyExists) Then
                    sqlCmdStr = "UPDATE company SET c_name=@c_name, fin_yr=@fin_yr, address1=@address1, address2=@address2, email_id=@email_id, phone=@phone, tax_regn=@tax_regn, tax_regn2=@tax_regn2, logo_path=@logo_path, signature_path=@signature_path, tax_regn2=@tax_regn2;"
                End If

                sqlCmd = New SQLiteCommand
                ' Values are bound as named parameters, so text from the JSON reaches SQLite as
                ' data rather than being spliced into the statement.
                With sqlCmd
                    .CommandText = sqlCmdStr
                    .Parameters.AddWithValue("@c_name", (extractJsonValueWithDefault(result("c_name"), 0, False)))
                    .Parameters.AddWithValue("@fin_yr", (extractJsonValueWithDefault(result("fin_yr"), 0, False)))
                    .Parameters.AddWithValue("@address1", extractJsonValueWithDefault(result("address1"), 0, False))
                    .Parameters.AddWithValue("@address2", extractJsonValueWithDefault(result("address2"), 0, False))
                    .Parameters.AddWithValue("@email_id", extractJsonValueWithDefault(result("email_id"), 0, False))
                    .Parameters.AddWithValue("@phone", extractJsonValueWithDefault(result("phone"), 0, False))
                    .Parameters.AddWithValue("@tax_regn", extractJsonValueWithDefault(result("tax_regn"), 0, False))
                    .Parameters.AddWithValue("@tax_regn2", extractJsonValueWithDefault(result("tax_regn2"), 0, False))
                    Dim logopath As String
                    logopath = extractJsonValueWithDefault(result("logo_path"), 0, False)
                    Dim logosize As Integer = logopath.Length
                    .Parameters.AddWithValue("@logo_path", extractJsonValueWithDefault(result("logo_path"), 0, False))
                    .Parameters.AddWithValue("@signature_path", extractJsonValueWithDefault(result("signature_path"), 0, False))
                    .Parameters.AddWithValue("@tax_regn2", extractJsonValueWithDefault(result("tax_regn2"), 0, False))
                End With
                ' Runs the prepared command through the helper. Its Boolean result becomes the
                ' import result and decides whether the created count goes to 1.
                impResult = db.nativeInsertUpdateDelete("", False, sqlCmd, False, 0)
                If impResult Then
                    intCreated += 1
                End If
            Catch ex1 As Exception
                impResult = False
                objLF.writeExceptionToLogFile(ex1, "Some error occurred." + vbCrLf + ex1.Message + vbCrLf + "Kindly contact us at support@ledgerapp.example",
                                              "Operation Failed")
            End Try
        Catch ex2 As Exception
            impResult = False
            objLF.writeExceptionToLogFile(ex2, "Some error occurred." + vbCrLf + ex2.Message + vbCrLf + "Kindly contact us at support@ledgerapp.example",
                                          "Operation Failed")
        Finally
            If dbAlreadyOpen = False Then
                'close db connection
                db.closeDatabase()
            End If
        End Try
        ' Unlike importCat, the task type here comes from whether data existed, so the status
        ' reflects the statement that was actually chosen.
        impStatus = addImportStatus("company", CType(IIf(recAlreadyExists = True, DB_TASK_TYPE.UPDATE, DB_TASK_TYPE.INSERT), Integer), intTotal, intCreated, impResult)
        objLF.writetolog(impStatus, False, False)
        objLF.writetolog("exiting - importCompany()", False, False)
        Return impResult
    End Function

    ''' <summary>
    ''' Follows the same insert-or-update flow as importCompany, applied to the settings table. Each
    ''' of its 28 columns is bound from the JSON key of the same name.
    ''' </summary>
    Public Function importSettings(result As JObject, Optional ByRef db As AppDataHelper = Nothing) As Boolean
        Dim dbAlreadyOpen As Boolean = True
        If IsNothing(db) Then
            dbAlreadyOpen = False
            db = New AppDataHelper
        End If

        Dim impResult As Boolean = False
        Dim objLF As New LogFile
        objLF.writetolog("entering - importSettings()", False, False)
        ' A single settings object is one record, so the status shows 1 total and 0 or 1 created.
        Dim intTotal As Integer = 1
        Dim intCreated As Integer = 0
        Dim recAlreadyExists As Boolean = False
        Dim impStatus As String

        Try
            If dbAlreadyOpen = False Then
                'open db connection
                db.openDatabase("")
            End If
            Try
                Dim reader As SQLiteDataReader = Nothing
                Dim sqlCmd As SQLiteCommand = New SQLiteCommand
                Dim sqlCmdStr As String =
                    "insert into settings ( pdc_date, language_pref, manufacturing_pref, inventory_pref, inv_heading, inv_footer, auth_sign, ref_label, delivery_heading, addr2_label, est_footer, po_footer, est_heading, dr_note_heading, cr_note_heading, tax_label, tax2_label, secondary_unit, purchase_heading, purchase_footer, currency_symbol, tax3_label, warehouse_pref, gstIndia_pref, delivery_footer, vatGCC_pref, composition_pref, composition_percentage)values (@pdc_date,@language_pref,@manufacturing_pref,@inventory_pref,@inv_heading,@inv_footer,@auth_sign,@ref_label,@delivery_heading,@addr2_label,@est_footer,@po_footer,@est_heading,@dr_note_heading,@cr_note_heading,@tax_label,@tax2_label,@secondary_unit,@purchase_heading,@purchase_footer,@currency_symbol,@tax3_label,@warehouse_pref,@gstIndia_pref,@delivery_footer,@vatGCC_pref,@composition_pref,@composition_percentage);"

                ' The UPDATE chosen here also has no WHERE clause and overwrites every settings
                ' row, so the table is expected to hold one row.
                recAlreadyExists = db.checkDataInTableExists("settings")
                If (recAlreadyExists) Then
                    sqlCmdStr = "UPDATE settings SET pdc_date=@pdc_date, language_pref=@language_pref, manufacturing_pref=@manufacturing_pref, inventory_pref=@inventory_pref, inv_heading=@inv_heading, inv_footer=@inv_footer, auth_sign=@auth_sign, ref_label=@ref_label, delivery_heading=@delivery_heading, addr2_label=@addr2_label, est_footer=@est_footer, po_footer=@po_footer, est_heading=@est_heading, dr_note_heading=@dr_note_heading, cr_note_heading=@cr_note_heading, tax_label=@tax_label, tax2_label=@tax2_label, secondary_unit=@secondary_unit, purchase_heading=@purchase_heading, purchase_footer=@purchase_footer, currency_symbol=@currency_symbol, tax3_label=@tax3_label, warehouse_pref=@warehouse_pref, gstIndia_pref=@gstIndia_pref, delivery_footer=@delivery_footer, vatGCC_pref=@vatGCC_pref, composition_pref=@composition_pref, composition_percentage=@composition_percentage;"
                End If

                sqlCmd = New SQLiteCommand
                ' Every placeholder in both statements is given its parameter here. A column added
                ' to either SQL string needs a matching AddWithValue line with the same name.
                With sqlCmd
                    .CommandText = sqlCmdStr
                    .Parameters.AddWithValue("@pdc_date", extractJsonValueWithDefault(result("pdc_date"), 0, False))
                    .Parameters.AddWithValue("@language_pref", extractJsonValueWithDefault(result("language_pref"), 0, False))
                    .Parameters.AddWithValue("@manufacturing_pref", extractJsonValueWithDefault(result("manufacturing_pref"), 0, False))
                    .Parameters.AddWithValue("@inventory_pref", extractJsonValueWithDefault(result("inventory_pref"), 0, False))
                    .Parameters.AddWithValue("@inv_heading", extractJsonValueWithDefault(result("inv_heading"), 0, False))
                    .Parameters.AddWithValue("@inv_footer", extractJsonValueWithDefault(result("inv_footer"), 0, False))
                    .Parameters.AddWithValue("@auth_sign", extractJsonValueWithDefault(result("auth_sign"), 0, False))
                    .Parameters.AddWithValue("@ref_label", extractJsonValueWithDefault(result("ref_label"), 0, False))
                    .Parameters.AddWithValue("@delivery_heading", extractJsonValueWithDefault(result("delivery_heading"), 0, False))
                    .Parameters.AddWithValue("@addr2_label", extractJsonValueWithDefault(result("addr2_label"), 0, False))
                    .Parameters.AddWithValue("@est_footer", extractJsonValueWithDefault(result("est_footer"), 0, False))
                    .Parameters.AddWithValue("@po_footer", extractJsonValueWithDefault(result("po_footer"), 0, False))
                    .Parameters.AddWithValue("@est_heading", extractJsonValueWithDefault(result("est_heading"), 0, False))
                    .Parameters.AddWithValue("@dr_note_heading", extractJsonValueWithDefault(result("dr_note_heading"), 0, False))
                    .Parameters.AddWithValue("@cr_note_heading", extractJsonValueWithDefault(result("cr_note_heading"), 0, False))
                    .Parameters.AddWithValue("@tax_label", extractJsonValueWithDefault(result("tax_label"), 0, False))
                    .Parameters.AddWithValue("@tax2_label", extractJsonValueWithDefault(result("tax2_label"), 0, False))
                    .Parameters.AddWithValue("@secondary_unit", extractJsonValueWithDefault(result("secondary_unit"), 0, False))
                    .Parameters.AddWithValue("@purchase_heading", extractJsonValueWithDefault(result("purchase_heading"), 0, False))
                    .Parameters.AddWithValue("@purchase_footer", extractJsonValueWithDefault(result("purchase_footer"), 0, False))
                    .Parameters.AddWithValue("@currency_symbol", extractJsonValueWithDefault(result("currency_symbol"), 0, False))
                    .Parameters.AddWithValue("@tax3_label", extractJsonValueWithDefault(result("tax3_label"), 0, False))
                    .Parameters.AddWithValue("@warehouse_pref", extractJsonValueWithDefault(result("warehouse_pref"), 0, False))
                    .Parameters.AddWithValue("@gstIndia_pref", extractJsonValueWithDefault(result("gstIndia_pref"), 0, False))
                    .Parameters.AddWithValue("@delivery_footer", extractJsonValueWithDefault(result("delivery_footer"), 0, False))
                    .Parameters.AddWithValue("@vatGCC_pref", extractJsonValueWithDefault(result("vatGCC_pref"), 0, False))
                    .Parameters.AddWithValue("@composition_pref", extractJsonValueWithDefault(result("composition_pref"), 0, False))
                    .Parameters.AddWithValue("@composition_percentage", extractJsonValueWithDefault(result("composition_percentage"), 0, False))
                End With
                ' The helper's Boolean result from executing the command becomes the import
                ' result.
                impResult = db.nativeInsertUpdateDelete("", False, sqlCmd, False, 0)
                If impResult Then
                    intCreated += 1
                End If
            Catch ex1 As Exception
                impResult = False
                objLF.writeExceptionToLogFile(ex1, "Some error occurred." + vbCrLf + ex1.Message + vbCrLf + "Kindly contact us at support@ledgerapp.example",
                                              "Operation Failed")
            End Try
        Catch ex2 As Exception
            ' Failures in creating the connection state or opening the database end here, before
            ' any statement is built. recAlreadyExists then stays False, so the status is logged
            ' as an INSERT.
            impResult = False
            objLF.writeExceptionToLogFile(ex2, "Some error occurred." + vbCrLf + ex2.Message + vbCrLf + "Kindly contact us at support@ledgerapp.example",
                                          "Operation Failed")
        Finally
            If dbAlreadyOpen = False Then
                'close db connection
                db.closeDatabase()
            End If
        End Try
        ' The task type follows recAlreadyExists, so a successful update is recorded as UPDATE
        ' with 1 of 1.
        impStatus = addImportStatus("settings", CType(IIf(recAlreadyExists = True, DB_TASK_TYPE.UPDATE, DB_TASK_TYPE.INSERT), Integer), intTotal, intCreated, impResult)
        objLF.writetolog(impStatus, False, False)
        objLF.writetolog("exiting - importSettings()", False, False)
        Return impResult
    End Function
End Module
