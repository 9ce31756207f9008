Partial Friend Module GlobalDefines
    ''' <summary>
    ''' Left empty here; addImportStatus and checkCompanyFileExists do not read it.
    ''' </summary>
    Public BKWeb_Company_Key As String = ""
    ''' <summary>
    ''' Both base URLs end in a slash, so a relative path appended to either needs no leading slash.
    ''' </summary>
    Public baseHTTP_URLForBKWeb As String = "http://service.example/v1/"
    Public baseHTTPS_URLForBKWeb As String = "https://service.example/v1/"
    ''' <summary>
    ''' Path that checkCompanyFileExists tests for presence and for a size of at least 100 bytes.
    ''' </summary>
    Public dbFile As String = ""
    Public BKW_Windows_timestamp As String = ""
    ''' <summary>
    ''' addImportStatus appends one line per call, so this text keeps growing until something
    ''' assigns the field again.
    ''' </summary>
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
    ''' <summary>
    ''' Returns the argument unchanged, with no rounding, scaling or sign change, so the caller gets
    ''' back the same Decimal it passed in.
    ''' </summary>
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
        ' tableName must not be Nothing, because its Length is read to work out the padding. The
        ' task number is printed as a plain integer in front of the dash.
        insertStatus = (taskType.ToString() & "-" & tableName) & IIf(tableName.Length < 25, StrDup(25 - tableName.Length, " "), "") & " :" &
            IIf(status, "Success", "Failed!") & "  " &
            "(" & totalNumberOfRecordsInserted.ToString() & "/" & totalNumberOfRecords.ToString() & ")"
        ' The newline goes before each entry, so the report starts with an empty line.
        importRecordReport += vbNewLine + insertStatus
        ' The caller gets the line without the newline that was added in front of it in
        ' importRecordReport.
        Return insertStatus
    End Function

    ''' <summary>
    ''' The values are explicit and not consecutive, so anything that stores these as integers must
    ''' use 0, 3 and -1 exactly rather than their order.
    ''' </summary>
    Public Enum OS_TYPE
        UNIFIED = 0
        WINDOWS = 3
        UNKNOWN = -1
    End Enum

    ''' <summary>
    ''' NONE is -1, so a variable of this type that was never assigned holds 0, which is LOCAL and
    ''' not NONE.
    ''' </summary>
    Public Enum GSTIndiaInvoiceType
        NONE = -1
        LOCAL = 0
        INTERSTATE = 1
    End Enum

    ''' <summary>
    ''' An unassigned RATE_TYPE holds 0, so it reads as PRIMARY_UNIT.
    ''' </summary>
    Public Enum RATE_TYPE
        PRIMARY_UNIT = 0
        SECONDARY_UNIT = 1
    End Enum

    ''' <summary>
    ''' These are plain Integer constants rather than an enum, so nothing stops values other than 0
    ''' and 1 being passed where they are expected.
    ''' </summary>
    Public Const COMMON_DISC_TAX As Integer = 1
    Public Const MULTIPLE_DISC_TAX As Integer = 0

    ''' <summary>
    ''' addImportStatus takes the task as a plain Integer and prints its number, so a report line
    ''' for an INSERT begins with "1-" and one for an UPDATE with "2-".
    ''' </summary>
    Public Enum DB_TASK_TYPE
        DELETE = 0
        INSERT = 1
        UPDATE = 2
    End Enum

    Public Const COL_UNIQUE_SERVER_ID As String = "unique_server_id"

    ''' <summary>
    ''' Every table name below is lower case with underscores except salaryTransaction, so a
    ''' case-sensitive match against these names must use that exact mixed-case spelling.
    ''' </summary>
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
    ''' <summary>
    ''' The text here is identical to _group_pr, and _v_type_sr matches _group_sr, so a voucher type
    ''' string and a group name string can compare equal.
    ''' </summary>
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

''' <summary>
''' Holds no state. Both methods use midnight on the first day of 1970 with DateTime.Kind
''' Unspecified as the epoch, so one converts back what the other produced, down to whole seconds.
''' </summary>
Public Class UnixTimeStamp
    'this is 10 digit Unix timestamp
    Public Function convertUnixTimestampToDateTime(_UnixTimeStamp As Long) As DateTime
        ' The epoch has Kind Unspecified, so the returned DateTime carries no time zone and no
        ' local-time conversion takes place.
        Dim _Datetime As New DateTime(1970, 1, 1, 0, 0, 0)
        ' An input of 86400 gives exactly one day after the epoch. A millisecond value such as
        ' 1,000,000,000,000 counts as seconds and lands past year 9999, so AddSeconds throws
        ' ArgumentOutOfRangeException.
        _Datetime = _Datetime.AddSeconds(_UnixTimeStamp)
        Return _Datetime
    End Function

    ''' <summary>
    ''' Dates before the epoch give negative results. Converting 86400 to a DateTime and back
    ''' returns 86400, while any fraction of a second in the input is lost.
    ''' </summary>
    Public Function convertDateTimeToUnixTimestamp(_DateTime As DateTime) As Long
        Dim epoch As New DateTime(1970, 1, 1, 0, 0, 0)

        ' The input's Kind is ignored, so a local time is treated as if it were UTC.
        Dim timespan As TimeSpan = _DateTime.Subtract(epoch)
        ' Truncation moves toward zero. 1.9 seconds gives 1, and -1.9 gives -1.
        Return CLng(Math.Truncate(timespan.TotalSeconds))
    End Function

End Class
