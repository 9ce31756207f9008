' Shared enums and plain structures used across the program, plus two routines. The first turns a
' coded discount string such as "10%+5%+20" into one compounded percentage and one flat amount.
' The second prepares a company database: it copies a template file, asks a local server to fill
' it, then copies the result into the backup folder. The discount routine keeps no state. The
' database routine reads form-level and module-level paths and the company key, writes a status
' log, and repeats its work according to a progress dialog's result, so a retry starts again from
' a fresh template copy.
Imports System.Data.SqlClient
Imports System.Data.SQLite
Imports System.Management
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Math
Imports System.IO
Imports System.Reflection
Imports System.Runtime.InteropServices

Partial Module GlobalDefines
    Enum RATE_TYPE
        PRIMARY_UNIT = 0
        SECONDARY_UNIT = 1
    End Enum
    Public Enum InventoryValuation
        AVG = 0
        FIFO = 1
        LIFO = 2
    End Enum
    Enum OS_TYPE
        UNIFIED = 0
        WINDOWS = 3
        UNKNOWN = -1
    End Enum
    ''' <summary>
    ''' Only the first member has an explicit value, so the next two take 0 and 1, giving -1, 0 and
    ''' 1 in the manner of a Compare result.
    ''' </summary>
    Public Enum NSComparisonResult
        NSOrderedAscending = -1
        NSOrderedSame
        NSOrderedDescending
    End Enum
    ''' <summary>
    ''' Numbering starts at 3 and pairs each rate as ex-tax then inc-tax, so rate n ex-tax is 2n+1
    ''' and inc-tax is 2n+2 (rate2: 5 and 6).
    ''' </summary>
    Public Enum MultipleRateType
        rate1ExTax = 3
        rate1IncTax = 4
        rate2ExTax = 5
        rate2IncTax = 6
        rate3ExTax = 7
        rate3IncTax = 8
        rate4ExTax = 9
        rate4IncTax = 10
    End Enum
    Public Enum FormNumber
        ReportTradingPL = 2
        Ledger = 3
        InventoryItemDetails = 4
        DGAllAccountsNew = 5
        InventorySummary = 6
        EstimateAndPurchaseOrder = 7
    End Enum
    ''' <summary>
    ''' NONE is -1 so that 0 stays a real choice rather than the default.
    ''' </summary>
    Public Enum DebitCreditNote
        NONE = -1
        DEBIT_NOTE = 0
        CREDIT_NOTE = 1
    End Enum
    ''' <summary>
    ''' conversion is an Integer, so a fractional factor between the two symbols cannot be held.
    ''' </summary>
    Public structure compoundUnitStruct
        Dim mainSymbol As String
        Dim secondrySymbol As String
        Dim conversion As Integer
        Dim isSimpleUnit As Boolean
    End Structure
    Public Structure batchDetailStruct
        Dim batch As String
        Dim brand As String
        Dim mfgDate As String
        Dim expDate As String
        Dim weight As Decimal
        Dim height As Decimal
        Dim count As Integer
        Dim qty As Decimal
    End Structure
    Public structure salaryStructureToImportEmployee
        Dim salaryHeadName As String
        Dim isFixed As Boolean
        Dim percent As Decimal
        Dim amount As Decimal
    End Structure
    Public structure discountAndTaxSchemeStructure
        Dim discountPercentage As String
        Dim taxScheme As String
        Dim inc_ex As String
    end structure
    Public Structure settings2
        Public name As String
        Public label As String
        Public status As String
        Public remarks As String
    End Structure
    Public Structure struct_unit
        Dim unit_key As String
        Dim unit_value As String
        Public Sub New(_unit_key As String, _unit_value As String)
            unit_key = _unit_key
            unit_value = _unit_value
        End Sub
    End Structure
    ''' <summary>
    ''' Numbered explicitly from 1, so no member takes the default value 0.
    ''' </summary>
    public enum EWAY_BILL_SUB_SUPPLY_TYPE
        SUPPLY = 1
        IMPORT = 2
        EXPORT = 3
        JOB_WORK = 4
        FOR_OWN_USE = 5
        JOB_WORK_RETURNS = 6
        SALES_RETURN = 7
        OTHERS = 8
        SKD_CKD_LOTS = 9
        LINE_SALES = 10
        RECIPIENT_NOT_KNOWN = 11
        EXHIBITIONOR_FAIRS  = 12
    End Enum
    public enum EWAY_BILL_TRANSACTION_TYPES
        REGULAR = 1
        BILL_TO_SHIP_TO = 2
        BILL_FROM_DISPATCH_FROM = 3
        COMBINATION_OF_BOTH = 4
    End Enum
    public enum EWAY_BILL_TRANSPORTATION_MODE
        ROAD = 1
        RAIL = 2
        AIR = 3
        SHIP = 4
        IN_TRANSIT = 5
    End Enum
    Public Enum Active_Insactive_Status
        Inactive = 0
        Active = 1
    End Enum
    Public Enum GSTIndiaInvoiceType
        NONE = -1
        LOCAL = 0
        INTERSTATE = 1
    End Enum
    Public structure eInvoiceStruct
    Dim e_invoice_ack_no As string
    Dim e_invoice_ack_date As string
    Dim e_invoice_irn As string
    Dim e_invoice_signed_invoice As string 
    Dim e_invoice_signed_qrcode As string 
    End structure
    Public Enum Align
        NONE = -1
        LEFT = 0
        CENTER = 1
        RIGHT = 2
        TOP = 3
        BOTTOM = 4
    End Enum
    Public Enum RecurringType
        NONE = 0
        DAILY = 1
        WEEKLY = 2
        MONTHLY = 3
        THREE_MONTHS = 4
        SIX_MONTHS = 5
        YEARLY = 6
        TWO_WEEKS = 7
        FOUR_WEEKS = 8
        SIX_WEEKS   = 9
        TWO_MONTHS = 10
   End Enum
    Public structure multiplePricingRateList
        dim rate1 As Decimal
        dim rate2 As Decimal
        dim rate3 As Decimal
        dim rate4 As Decimal
        dim defaultRate As Decimal
    End structure

    ''' <summary>
    ''' Splits the string on "+" and treats each of up to three parts as a percent if it contains
    ''' "%", otherwise as a flat amount. Percents are compounded and amounts summed. For "10%+5%+20"
    ''' the percent is 10, then 10 + 90*5/100 = 14.5; the amount is 20 and the display string is
    ''' "10%+5%+20". A part that fails TryParse counts as 0.
    ''' </summary>
    Public Sub decodeMultiDiscount(ByVal codedMultiDiscountString As String, ByRef variableDiscountPercent As Decimal, ByRef fixedDiscountAmount As Decimal, Optional ByRef discountValue_1 As Decimal = 0, Optional ByRef isDiscountTypePercent_1 As Boolean = True, Optional ByRef discountValue_2 As Decimal = 0, Optional ByRef isDiscountTypePercent_2 As Boolean = True, Optional ByRef discountValue_3 As Decimal = 0, Optional ByRef isDiscountTypePercent_3 As Boolean = True, Optional ByRef displayDiscountString As String = "")
        variableDiscountPercent = 0
        fixedDiscountAmount = 0

        ' Empty input returns zero totals but leaves the per-part values and displayDiscountString
        ' as the caller passed them.
        If codedMultiDiscountString = "" Then
            Exit Sub
        End If
        Dim discountList As String() = codedMultiDiscountString.Split("+")
        If IsNothing(discountList) Then Exit Sub
        ' With more than three parts none is parsed, so the totals below come from the per-part
        ' values as passed in (0 and percent when omitted).
        Select Case discountList.Count
            Case 1
                isDiscountTypePercent_1 = IIf(discountList(0).Contains("%"), True, False)
                Decimal.TryParse(discountList(0).Replace("%", ""), discountValue_1)
                Exit Select
            Case 2
                isDiscountTypePercent_1 = IIf(discountList(0).Contains("%"), True, False)
                Decimal.TryParse(discountList(0).Replace("%", ""), discountValue_1)

                isDiscountTypePercent_2 = IIf(discountList(1).Contains("%"), True, False)
                Decimal.TryParse(discountList(1).Replace("%", ""), discountValue_2)
                Exit Select
            Case 3
                isDiscountTypePercent_1 = IIf(discountList(0).Contains("%"), True, False)
                Decimal.TryParse(discountList(0).Replace("%", ""), discountValue_1)

                isDiscountTypePercent_2 = IIf(discountList(1).Contains("%"), True, False)
                Decimal.TryParse(discountList(1).Replace("%", ""), discountValue_2)

                isDiscountTypePercent_3 = IIf(discountList(2).Contains("%"), True, False)
                Decimal.TryParse(discountList(2).Replace("%", ""), discountValue_3)
                Exit Select
        End Select

        ' The first percent is taken as is; each later percent applies only to what remains after
        ' the earlier ones, so two 50% parts give 75, not 100.
        If isDiscountTypePercent_1 = True Then
            variableDiscountPercent += discountValue_1
        Else
            fixedDiscountAmount += discountValue_1
        End If

        If isDiscountTypePercent_2 = True Then
            variableDiscountPercent += ((100 - variableDiscountPercent) * discountValue_2 / 100)
        Else
            fixedDiscountAmount += discountValue_2
        End If

        If isDiscountTypePercent_3 = True Then
            variableDiscountPercent += ((100 - variableDiscountPercent) * discountValue_3 / 100)
        Else
            fixedDiscountAmount += discountValue_3
        End If

        ' Zero parts are dropped from the display string, so "0+5%" is shown as "5%".
        displayDiscountString = ""
        If discountValue_1 <> 0 Then
            displayDiscountString += IIf(displayDiscountString = "", "", "+") + discountValue_1.ToString + IIf(isDiscountTypePercent_1, "%", "")
        End If

        If discountValue_2 <> 0 Then
            displayDiscountString += IIf(displayDiscountString = "", "", "+") + discountValue_2.ToString + IIf(isDiscountTypePercent_2, "%", "")
        End If

        If discountValue_3 <> 0 Then
            displayDiscountString += IIf(displayDiscountString = "", "", "+") + discountValue_3.ToString + IIf(isDiscountTypePercent_3, "%", "")
        End If
    End Sub
    ''' <summary>
    ''' Returns the company database path to open. It is the backup-folder copy when the progress
    ''' dialog reports OK, the working path under the main db folder for any other dialog result
    ''' without an error, and an empty string when an exception occurs.
    ''' </summary>
    Public Function generateCompanyDbForBKWebWithLatestData(ByVal companyName As String, Optional isForcedFetch As Boolean = False) As String
        Dim companyDb As String = ""
        companyDb = IO.Path.Combine(frmNewMainMenu.myDocumentServerMainDbPath, companyName + ".bk")
        ' A forced fetch removes the working copy, so the template copy below starts it fresh.
        If isForcedFetch Then
            'delete company db from local db folder before re-creating again (if already exist).
            File.Delete(companyDb)
        End If

        Dim retryFlag As Boolean = True
        Dim retryCount As Integer = 0

        ' Each pass counts itself first, and Retry loops only while the count is below 4. There
        ' are at most four passes, and a fourth Retry ends with the failure message.
        While (retryFlag = True)
            retryCount += 1
            retryFlag = False

            If FileIO.FileSystem.DirectoryExists(frmNewMainMenu.myDocumentServerMainDbPath) = False Then
                FileIO.FileSystem.CreateDirectory(frmNewMainMenu.myDocumentServerMainDbPath)
            End If

            ' The template is copied only when no working copy exists; overwrite is off.
            If File.Exists(companyDb) = False Then
                File.Copy(myDocumentBKPath + "\sample.db", companyDb, False)
            End If

            Try
                bkWebStatusLogFile = IO.Path.Combine(FileIO.SpecialDirectories.MyDocuments + "\BookKeeperApp", "fetchOperationsStatusLog.log")
                ' Creates the status log or empties an existing one before the fetch.
                File.WriteAllText(bkWebStatusLogFile, "")
                Dim cc As New AppCallLocalAPI
                Dim ccRes As String = ""
                Dim ccParams As New Hashtable
                Dim frmRes As DialogResult

                ' The fetch is requested only when there is internet, the local server answers 200
                ' (after one start attempt if the status is -1) and the company key is not empty.
                ' The progress dialog is shown in every case.
                If AppAPIs.ConnectServerAPIs.CheckForInternetConnection Then
                    Dim ccStatus As Integer = cc.GetLocalServerStatus()
                    If ccStatus = -1 Then ccStatus = cc.startLocalServer()

                    If ccStatus = 200 Then
                        If companyKeyForBKWeb <> "" Then
                            If isFileExists(bkWebStatusLogFile) Then File.Delete(bkWebStatusLogFile)
                            ccParams.Add("company_key", companyKeyForBKWeb)
                            ccParams.Add("db_file", companyDb)
                            ccParams.Add("logPath", IO.Path.Combine(myDocumentBKPath, "fetchOperationsStatusLog.log"))
                            cc.callLocalAPI("API/FetchOperationsAndUploadDB/", ccParams, ccRes)
                        End If
                    End If
                End If

                ' OK keeps the fetched data. Retry deletes the working copy so the next pass
                ' copies the template again. Any other result reports failure and ends the loop.
                frmRes = frmProgressBar.ShowDialog
                If frmRes = DialogResult.OK Then
                    'create a copy of db file in company's db folder
                    If FileIO.FileSystem.DirectoryExists(frmNewMainMenu.myDocumentBackupPath) = False Then
                        FileIO.FileSystem.CreateDirectory(frmNewMainMenu.myDocumentBackupPath)
                    End If
                    Dim dbOutPathInBackupFolder As String = IO.Path.Combine(frmNewMainMenu.myDocumentBackupPath, companyName + ".bk")
                    ' Overwrite is on, so an earlier backup for the same company is replaced.
                    IO.File.Copy(companyDb, dbOutPathInBackupFolder, True)

                    'rename the destination db path
                    companyDb = dbOutPathInBackupFolder
                ElseIf frmRes = DialogResult.Retry AndAlso retryCount < 4 Then
                    File.Delete(companyDb)
                    retryFlag = True
                Else
                    MsgBox("Unable to initialize company." + vbCrLf + "Contact Bookkeeper.", MsgBoxStyle.Exclamation, "Operation Failed")
                End If
            Catch ex As Exception
                ' retryFlag was cleared at the top of the pass, so an exception ends the loop and
                ' the caller receives an empty path.
                companyDb = ""
                MsgBox("Unable to initialize company." + vbCrLf + ex.Message, MsgBoxStyle.Exclamation, "Operation Failed")
                companyDb = ""
            End Try
        End While
        Return companyDb
    End Function
End Module
