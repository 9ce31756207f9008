Friend Module GlobalDefines
    Public BKWeb_Company_Key As String = ""
    Public baseHTTP_URLForBKWeb As String = "http://service.example/v1/"
    Public baseHTTPS_URLForBKWeb As String = "https://service.example/v1/"
    Public dbFile As String = ""
    Public BKW_Windows_timestamp As String = ""
    Public importRecordReport As String = ""

    Public Function checkCompanyFileExists() As Boolean
        Dim fileExists As Boolean = True
        ' OrElse keeps GetFileInfo from running on a missing path. A file under 100 bytes
        ' counts as absent, so an empty or stub company file reads as not found.
        If Not (FileIO.FileSystem.FileExists(dbFile)) OrElse FileIO.FileSystem.GetFileInfo(dbFile).Length < 100 Then
            fileExists = False
        End If
        Return fileExists
    End Function
    Public Function extractJsonValueWithDBNull(ByVal value As Newtonsoft.Json.Linq.JToken, Optional valueDataType As Integer = DATA_TYPE.data_type_String, Optional ByRef hasSomeValue As Boolean = False) As Object
        Return extractValueFromJSON(value, "DBNull", valueDataType, hasSomeValue)
    End Function
    Public Function extractJsonValueWithNothing(ByVal value As Newtonsoft.Json.Linq.JToken, Optional valueDataType As Integer = DATA_TYPE.data_type_String, Optional ByRef hasSomeValue As Boolean = False) As Object
        Return extractValueFromJSON(value, "Nothing", valueDataType, hasSomeValue)
    End Function
    Public Function extractJsonValueWithDefault(ByVal value As Newtonsoft.Json.Linq.JToken, Optional valueDataType As Integer = DATA_TYPE.data_type_String, Optional ByRef hasSomeValue As Boolean = False) As Object
        Return extractValueFromJSON(value, "Default", valueDataType, hasSomeValue)
    End Function
    ''' <summary>
    ''' Converts a token to the requested DATA_TYPE. When the token is missing or null, it
    ''' returns DBNull, Nothing or a typed default, as returnTypeForNoData picks. hasSomeValue
    ''' reports which of the two paths ran.
    ''' </summary>
    Private Function extractValueFromJSON(ByVal value As Newtonsoft.Json.Linq.JToken, returnTypeForNoData As String,
                                          valueDataType As Integer, ByRef hasSomeValue As Boolean) As Object
        Dim returnValue As Object

        ' A JSON null token counts as no data, the same as a missing token. Other token types,
        ' objects and arrays included, go through the conversion below.
        If Not IsNothing(value) AndAlso Not IsNothing(value.ToString()) AndAlso value.Type.ToString() <> "Null" Then
            ' data_type_Date has no case of its own and comes back as the token's text.
            Select Case valueDataType
                Case DATA_TYPE.data_type_Integer
                    returnValue = 0
                    ' If parsing fails, the result is 0 and hasSomeValue is still set True, so
                    ' a caller cannot tell "abc" from a real 0.
                    Integer.TryParse(value.ToString(), returnValue)
                Case DATA_TYPE.data_type_Decimal
                    returnValue = 0
                    ' Decimal.TryParse uses the current culture, so a "12.50" token can fail
                    ' or misread where the decimal separator is a comma.
                    Decimal.TryParse(value.ToString(), returnValue)
                Case DATA_TYPE.data_type_Long
                    returnValue = 0
                    Long.TryParse(value.ToString(), returnValue)
                Case Else 'as string
                    returnValue = value.ToString()
            End Select
            hasSomeValue = True
        Else
            ' Any selector other than "DBNull" or "Nothing" gets typed defaults: 0 for numeric
            ' types and "" for everything else, Date included.
            Select Case returnTypeForNoData
                Case "DBNull"
                    returnValue = DBNull.Value
                Case "Nothing"
                    returnValue = Nothing
                Case Else
                    If valueDataType = DATA_TYPE.data_type_String Then
                        returnValue = ""
                    ElseIf valueDataType = DATA_TYPE.data_type_Integer OrElse valueDataType = DATA_TYPE.data_type_Decimal OrElse valueDataType = DATA_TYPE.data_type_Long Then
                        returnValue = 0
                    Else
                        returnValue = ""
                    End If
            End Select
            hasSomeValue = False
        End If

        Return returnValue
    End Function
    Public Function convertWritableNumber(num As Decimal) As Decimal
        Return num
    End Function



    Public Sub addInvalidResponseStatus(tableName As String, responseType As Integer)
    End Sub
    ''' <summary>
    ''' Builds one report line and appends it to importRecordReport. The table name is padded to
    ''' 25 characters. For example, task 1, table "sales", 8 of 10 inserted, gives "1-sales"
    ''' plus 20 spaces, then " :Success  (8/10)". Names of 25 characters or more get no padding
    ''' and are not cut.
    ''' </summary>
    Public Function addImportStatus(tableName As String, taskType As Integer, totalNumberOfRecords As Integer, totalNumberOfRecordsInserted As Integer, status As Boolean) As String
        Dim insertStatus As String = ""
        insertStatus = (taskType.ToString() & "-" & tableName) & IIf(tableName.Length < 25, StrDup(25 - tableName.Length, " "), "") & " :" &
            IIf(status, "Success", "Failed!") & "  " &
            "(" & totalNumberOfRecordsInserted.ToString() & "/" & totalNumberOfRecords.ToString() & ")"
        ' The newline goes before each entry, so the report starts with an empty line.
        importRecordReport += vbNewLine + insertStatus
        Return insertStatus
    End Function

    Public Enum OS_TYPE
        UNIFIED = 0
        WINDOWS = 3
        UNKNOWN = -1
    End Enum

    Public Enum DATA_TYPE
        data_type_String = 0
        data_type_Integer = 1
        data_type_Decimal = 2
        data_type_Date = 3
        data_type_Long = 4

    End Enum

    Public Enum GSTIndiaInvoiceType
        NONE = -1
        LOCAL = 0
        INTERSTATE = 1
    End Enum

    Public Enum RATE_TYPE
        PRIMARY_UNIT = 0
        SECONDARY_UNIT = 1
    End Enum

    Public Const COMMON_DISC_TAX As Integer = 1
    Public Const MULTIPLE_DISC_TAX As Integer = 0

    Public Enum DB_TASK_TYPE
        DELETE = 0
        INSERT = 1
        UPDATE = 2
    End Enum

    Public Const COL_UNIQUE_SERVER_ID As String = "unique_server_id"

    Public Const COMPANY_TABLE As String = "company"
    Public Const ACCOUNT_DETAILS_TABLE As String = "account_detail"
    Public Const DEVICES_TABLE As String = "devices"
    Public Const GROUPS_TABLE As String = "groups"
    Public Const INVENTORY_TABLE As String = "inventory"
    Public Const PASSWORDS_TABLE As String = "passwords"
    Public Const REFERENCE_DOCS_TABLE As String = "reference_docs"
    Public Const SERVICE_TABLE As String = "service"
    Public Const SETTINGS_TABLE As String = "settings"
    Public Const SETTINGS2_TABLE As String = "settings2"
    Public Const UNITS_MEASURE_TABLE As String = "units_measure"

    Public Const BANK_RECONCILE_TABLE As String = "bank_reconcile"
    Public Const BILL_RECEIPT_PAYMENT_TABLE As String = "bill_receipt_payment"
    Public Const DISPATCH_DETAILS_TABLE As String = "disptach_details"
    Public Const AUDIT_LOG_TABLE As String = "audit_log"
    Public Const ITEM_CATEGORY_TABLE As String = "item_category"
    Public Const ITEM_SUBCATEGORY_TABLE As String = "item_subcategory"
    Public Const ITEM_MEASURE_TABLE As String = "item_measure"
    Public Const EMPLOYEE_TABLE As String = "employee"
    Public Const SALARY_TABLE As String = "salary"
    Public Const RECURRING_VOUCHERS_TABLE As String = "recurring_vouchers"
    Public Const SALARY_TRANSACTION_TABLE As String = "salaryTransaction"
    Public Const STOCK_TABLE As String = "stock"
    Public Const TAX_TABLE As String = "tax"
    Public Const TAX_GROUP_TABLE As String = "tax_group"
    Public Const VOUCHER_TAX_TABLE As String = "voucher_tax"
    Public Const BILL_TABLE As String = "bill"
    Public Const WAREHOUSE_TABLE As String = "warehouse"
    Public Const VOUCHERS_TABLE As String = "vouchers"
    Public Const VOUCHERS_ALL_TABLE As String = "vouchers_all"

    Public Const COMBINED_VOUCHERS_TABLE As String = "combined_vouchers"
    Public Const PURCHASES_TABLE As String = "purchases"
    Public Const SALES_TABLE As String = "sales"
    Public Const SERVICE_SALES_TABLE As String = "service_sales"
    Public Const PO_SO_VOUCHERS_TABLE As String = "po_so_vouchers"
    Public Const PO_SO_ITEM_TABLE As String = "po_so_item"
    Public Const PO_SO_TAX_TABLE As String = "po_so_tax"

    ''Voucher Types
    Public Const _v_type_journal As String = "Journal"
    Public Const _v_type_payment As String = "Payment"
    Public Const _v_type_receipt As String = "Receipt"
    Public Const _v_type_purchase As String = "Purchase"
    Public Const _v_type_sales As String = "Sales"
    Public Const _v_type_contra As String = "Contra"
    Public Const _v_type_pr As String = "Purchases Return"
    Public Const _v_type_sr As String = "Sales Return"
    Public Const _v_type_dc As String = "Delivery Challan"

    ''Groups
    Public Const _group_cash As String = "Cash-in-hand"
    Public Const _group_bank As String = "Bank A/Cs"
    Public Const _group_debtors As String = "Sundry Debtors"
    Public Const _group_creaditors As String = "Sundry Creditors"
    Public Const _group_purchases As String = "Purchases A/C"
    Public Const _group_pr As String = "Purchases Return"
    Public Const _group_sr As String = "Sales Return"
    Public Const _group_sales As String = "Sales A/C"
    Public Const _group_capital As String = "Capital A/C"
    Public Const _group_direct_expenses As String = "Direct Expenses"
    Public Const _group_indirect_expenses As String = "Indirect Expenses"
    Public Const _group_direct_income As String = "Direct Income"
    Public Const _group_indirect_income As String = "Indirect Income"
    Public Const _group_cur_assets As String = "Current Assets"
    Public Const _group_cur_liabilities As String = "Current Liabilities"
    Public Const _group_misc_expenses As String = "Misc. Expenses"
    Public Const _group_misc_income As String = "Misc. Income"
    Public Const _group_loan_liability As String = "Loans (Liability)"
    Public Const _group_loans_advances As String = "Loans & Advances"
    Public Const _group_fixed_assets As String = "Fixed Assets"
    Public Const _group_investments As String = "Investments"
    Public Const _group_bank_od As String = "Bank OD A/C"
    Public Const _group_deposists_assets As String = "Deposits (Assets)"
    Public Const _group_provisions As String = "Provisions"
    Public Const _group_reserves_surplus As String = "Reserves & Surplus"
    Public Const _group_duties_taxes As String = "Duties & Taxes"

    'mixed data
    Public sqliteToDisplayDateHashMap As Hashtable = New Hashtable(New Dictionary(Of String, DateTime))


    Public dbCurrencyCount As Integer = 0

End Module

Public Class UnixTimeStamp
    'this is 10 digit Unix timestamp
    Public Function convertUnixTimestampToDateTime(_UnixTimeStamp As Long) As DateTime
        Dim _Datetime As New DateTime(1970, 1, 1, 0, 0, 0)
        _Datetime = _Datetime.AddSeconds(_UnixTimeStamp)
        Return _Datetime
    End Function

    Public Function convertDateTimeToUnixTimestamp(_DateTime As DateTime) As Long
        Dim epoch As New DateTime(1970, 1, 1, 0, 0, 0)

        ' The input's Kind is ignored, so a local time is treated as if it were UTC.
        Dim timespan As TimeSpan = _DateTime.Subtract(epoch)
        ' Truncation moves toward zero. 1.9 seconds gives 1, and -1.9 gives -1.
        Return CLng(Math.Truncate(timespan.TotalSeconds))
    End Function

End Class


Public Class LogFile

    ''' <summary>
    ''' StreamWriter does not create the BookKeeperApp folder. If the folder is missing, the
    ''' write throws, the exception is swallowed, and nothing is logged.
    ''' </summary>
    Dim logfilepath As String = IO.Path.Combine(FileIO.SpecialDirectories.MyDocuments & "\BookKeeperApp", "ZalreMex.log")
    Dim logDatafilepath As String = IO.Path.Combine(FileIO.SpecialDirectories.MyDocuments & "\BookKeeperApp", "FetchOperations.log")
    Dim logFetchApifilepath As String = IO.Path.Combine(FileIO.SpecialDirectories.MyDocuments & "\BookKeeperApp", "FetchApiLog.log")

    Sub writetolog(data As String, Optional forceWrite As Boolean = False, Optional writeToFetchApiFile As Boolean = False)
        Try
            ' Nothing is written unless debug logs are on or the caller forces it. The file is
            ' opened in append mode.
            If NotificationTray.enableDebugLogs OrElse forceWrite Then
                ' IIf evaluates both paths before choosing. It returns Object, which is
                ' converted to the file path.
                Dim sw As New IO.StreamWriter(IIf(writeToFetchApiFile, logFetchApifilepath, logfilepath), True)
                sw.WriteLine(Now() & "   " & data)
                sw.Close()
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' This writes on every call. forceWrite has no effect here.
    ''' </summary>
    Sub writetologFile(data As String, Optional forceWrite As Boolean = False)
        Try
            Dim sw As New IO.StreamWriter(logDatafilepath, True)
            sw.WriteLine(Now() & "   " & data)
            sw.Close()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Each line goes through writetolog without forceWrite, so exceptions are recorded only
    ''' while debug logs are enabled.
    ''' </summary>
    Sub writeExceptionToLogFile(ByRef ex As Exception, Optional messagePrompt As String = "", Optional msgboxTitle As String = "Operation Failed")
        writetolog("writeExceptionToLogFile()")
        writetolog("exception trace : " & ex.ToString)
        writetolog("stack trace : " & ex.StackTrace)
        writetolog("messagePrompt : " & messagePrompt)
    End Sub
End Class
