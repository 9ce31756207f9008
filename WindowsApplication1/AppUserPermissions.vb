' Holds the signed-in user's permission flags as module-wide state and answers whether that user
' may open a form or perform an action. setPermissions must run first. It records the user name
' and either marks the user as admin or turns a dash-separated role string into the private flags.
' checkPermisions maps a form name or action key, plus optional voucher details, to one or more of
' those flags, and calls showUnauthorizedMsg when it denies. The three read-only properties each
' expose one flag and return True for admins.
Imports Microsoft.VisualBasic.FileIO

Module AppUserPermissions


    ''' <summary>
    ''' Passed to getErrorCode in showUnauthorizedMsg, so the error code shown identifies this
    ''' module.
    ''' </summary>
    Public Const AppUserPermissions_FormCode As Integer = 1070
    ''' <summary>
    ''' These codes match the per-position digits parsed in setPermissions: 1 grants the first right
    ''' of a pair (create), 2 the second (view), 3 both and 0 neither.
    ''' </summary>
    Enum USER_PERMISSIONS
        NONE = 0
        CREATE = 1
        VIEW = 2
        CREATE_VIEW = 3
    End Enum

    ''' <summary>
    ''' The user fields are set in setPermissions, and isAdmin short-circuits every check.
    ''' isAdmin2 is set where a company opens: True on the company's admin device.
    ''' </summary>
    Public currentUserRemarks As String
    ''' <summary>
    ''' Set by setPermissions with some characters stripped; currentUserRemarks is stored as given.
    ''' </summary>
    Public currentUserName As String
    ''' <summary>
    ''' Set only by the exact role "admin". checkPermisions returns True for an admin only after the
    ''' company-file and Saudi VAT sales-edit checks have passed.
    ''' </summary>
    Public isAdmin As Boolean
    ''' <summary>
    ''' Consulted only for the item history, duplicate company, Tally export and split company
    ''' forms. It only matters for non-admins, because isAdmin is checked before the per-form rules.
    ''' </summary>
    Public isAdmin2 As Boolean
    ''' <summary>
    ''' Set only from role position 13 and starts False; the "charts" action depends on it.
    ''' </summary>
    Private dashboardView As Boolean
    Private accountsView As Boolean
    Private accountsCreate As Boolean
    Private salesView As Boolean
    Private salesCreate As Boolean
    Private purchaseView As Boolean
    Private purchaseCreate As Boolean
    Private inventoryView As Boolean
    Private inventoryCreate As Boolean
    Private contraView As Boolean
    Private contraCreate As Boolean
    Private expenseIncomeView As Boolean
    Private expenseIncomeCreate As Boolean
    ''' <summary>
    ''' Fields with an initializer keep that value until a role string long enough to reach their
    ''' position is parsed; fields without one start False.
    ''' </summary>
    Private journalCreate As Boolean = False
    Private allAccountsTransactionsView As Boolean = False
    Private allReportsView As Boolean = False
    ''' <summary>
    ''' Both default to True, and empty positions 8 and 9 are also read as 1, so these rights are
    ''' granted unless the role string says 0.
    ''' </summary>
    Private allowBackDateVouchers As Boolean = True
    Private allowEditingVoucherNo As Boolean = True
    ''' <summary>
    ''' Both are set together from position 10, and the audit-trail setting forces both back to
    ''' False.
    ''' </summary>
    Private allowDeletingVouchers As Boolean = False
    Private allowEditingVouchers As Boolean = False
    Private allowModificationOfRate As Boolean = True

    ''' <summary>
    ''' Builds both the text and the error code from the same message key, appending this module's
    ''' form code, and shows a warning box with only an OK button.
    ''' </summary>
    Public Sub showUnauthorizedMsg()
        MsgBox(convertToSecondryLanguage("1523") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1523", CStr(AppUserPermissions_FormCode)), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, _msgBoxOperationFailed)

    End Sub
    ''' <summary>
    ''' Admins get True; other users get the flag from role position 9, which defaults to granted.
    ''' </summary>
    Public ReadOnly Property allowVoucherNoEditing() As Boolean
        Get
            If isAdmin OrElse allowEditingVoucherNo Then Return True

            Return False

        End Get

    End Property
    ''' <summary>
    ''' Admins get True; other users get the flag from role position 8, which defaults to granted.
    ''' </summary>
    Public ReadOnly Property allowBackdatedVouchers() As Boolean
        Get
            If isAdmin OrElse allowBackDateVouchers Then Return True

            Return False
        End Get

    End Property
    ''' <summary>
    ''' Follows accountsView, the view half of role position 0, so a user with only accounts create
    ''' rights sees no balances.
    ''' </summary>
    Public ReadOnly Property showAccountBalance() As Boolean
        Get
            If isAdmin OrElse accountsView Then Return True


            Return False
        End Get
    End Property

    ''' <summary>
    ''' Returns whether the current user may open formName or perform the action key it names.
    ''' editVchNo is usually non-empty when an existing record is edited, but for "viewLedger" it
    ''' carries a ledger group name and for frmRatioAnalysis a report title. The checks run in a
    ''' fixed order: create-company shortcut, company file, Saudi VAT sales-edit block, admin, then
    ''' the per-form rules. Only a denial from the per-form rules shows the message; earlier False
    ''' returns and the "viewLedger" branch are silent.
    ''' </summary>
    Public Function checkPermisions(ByVal formName As String, Optional ByVal editVchNo As String = "", Optional ByVal voucherType As String = "", Optional ByVal voucherSubType As String = "", Optional ByVal showUnauthorizeMessage As Boolean = True) As Boolean
        'first check if the current is create company form or not
        'if create company form and editvchno is null then return true

        If formName = frmCreateCompany.Name AndAlso editVchNo = "" Then
            Return True
        Else

            ' Without a company file everything else is refused, and no message is shown.
            If checkCompanyFileExists() = False Then Return False

            '' if GCC VAT Company so Disable Editing Sales
            If (is_VAT_GCC_Company AndAlso My.MySettings.Default.Country.ToUpper = "SAUDI ARABIA") Then
                If (voucherType = "Sales" AndAlso editVchNo <> "") Then
                    If formName = frmCreateVoucher.Name Then Return False
                End If

            End If

            ' Admins return here, so no per-form rule below applies to them.
            If isAdmin Then Return True

            Dim allow As Boolean = False
            ' The subtype is compared with numbers below through implicit conversion, and an empty
            ' string would not convert. It is replaced with "0", which matches none of the subtype
            ' codes 2, 5, 6 or 7.
            If voucherSubType = "" Then voucherSubType = "0"

            ' Cases are either plain action keys such as "deleteVoucher" or a form's Name. The
            ' first matching case wins, and anything unlisted falls to Case Else and is denied.
            Select Case formName
                Case "viewLedger" 'there could be only one conditions here as the permissions are not to be checked for all voucher types

                    ' Debtor ledgers follow sales view, creditor ledgers follow purchase view, and
                    ' any other group needs all-reports view. Each branch returns at once, so no
                    ' message appears on denial.
                    If editVchNo = "Sundry Debtors" Then
                        allow = salesView Or allReportsView
                        Return allow
                    ElseIf editVchNo = "Sundry Creditors" Then
                        allow = purchaseView Or allReportsView
                        Return allow
                    Else
                        allow = allReportsView
                        Return allow
                    End If

                ' Deleting purchase or sales orders uses the same delete flag as vouchers, from
                ' role position 10.
                Case "deletePOSO"
                    allow = allowDeletingVouchers


                ' For non-admins, deleting items, services, stock, units or accounts and
                ' cancelling vouchers are always refused.
                Case "deleteItem"
                    allow = False


                Case "deleteService"
                    allow = False


                Case "deleteStock"
                    allow = False


                Case "deleteUOM"
                    allow = False


                Case "deleteAccount"
                    allow = False


                Case "cancelVoucher"
                    allow = False


                Case "deleteVoucher"
                    allow = allowDeletingVouchers

                ' Rate changes follow role position 11; the flag starts granted.
                Case "modifyRate"
                    allow = allowModificationOfRate

                ' Opens for a user with any one area's view flag or with all-reports view.
                Case "report"
                    allow = inventoryView Or accountsView Or salesView Or purchaseView Or allReportsView

                ' The item, unit, service and stock masters open with inventory view, the view
                ' half of role position 3.
                Case "item"
                    allow = inventoryView

                Case "unit"
                    allow = inventoryView

                Case "service"
                    allow = inventoryView

                Case "stock"
                    allow = inventoryView

                Case "warehouse"
                    allow = False

                Case "charts"
                    allow = dashboardView

                Case frmItemStockLevel.Name
                    allow = inventoryView

                Case frmEWayBill.Name
                    allow = salesCreate Or salesView

                ' These forms depend on isAdmin2 rather than on the role string.
                Case frmItemHistory.Name

                    allow = isAdmin2

                Case frmAgesPayableReceivable.Name

                    allow = accountsView Or allReportsView

                ' AutoSync, company login and the other-charges voucher screen are open to every
                ' user who reaches this point.
                Case frmAutoSync.Name

                    allow = True

                Case frmBalanceSheet.Name
                    allow = allReportsView

                Case frmBankReconciliation.Name
                    allow = False

                Case frmCompanyLogin.Name
                    allow = True

                ' Master forms like this one allow creating with the area's create flag but never
                ' editing an existing record, which a non-empty editVchNo signals.
                Case frmCreateAccount.Name
                    If editVchNo <> "" Then
                        allow = False
                    Else
                        allow = accountsCreate
                    End If

                Case frmCreateCompany.Name
                    If editVchNo <> "" Then
                        allow = False
                    Else
                        allow = True
                    End If

                Case frmCreateDuplicateCompany.Name

                    allow = isAdmin2

                Case frmCreateInventoryItem.Name
                    If editVchNo <> "" Then
                        allow = False
                    Else
                        allow = inventoryCreate
                    End If

                Case frmCreateService.Name
                    If editVchNo <> "" Then
                        allow = False
                    Else
                        allow = inventoryCreate
                    End If

                Case frmBarcodeGenerator.Name
                    allow = inventoryCreate

                Case frmSyncWithTallyImport.Name
                    allow = False

                Case frmSyncWithTallyExport.Name
                    allow = isAdmin2

                Case frmImportTransactions.Name
                    allow = False

                Case frmTaxGroup.Name
                    allow = False

                Case frmCreateTaxAccount.Name
                    allow = accountsCreate

                Case frmCreateUnitsOfMeasure.Name
                    If editVchNo <> "" Then
                        allow = False
                    Else
                        allow = inventoryCreate
                    End If


                ' Editing any existing voucher needs the edit flag from position 10. Creating one
                ' needs the create flag of the area its type belongs to.
                Case frmCreateVoucher.Name
                    If editVchNo <> "" Then
                        allow = allowEditingVouchers
                    Else
                        ' voucher type exist in normal voucher
                        'voucher subtype exist in extended exp income voucher
                        Select Case voucherType
                            Case "Sales"
                                allow = salesCreate
                            Case "Purchase"
                                allow = purchaseCreate
                            Case "Receipt"
                                ' Receipts split by subtype: 7 uses expense/income create, 2 uses
                                ' sales create, and any other code is refused. Example: "Receipt"
                                ' with subtype "" becomes "0" and is denied.
                                If voucherSubType = 7 Then
                                    allow = expenseIncomeCreate
                                ElseIf voucherSubType = 2 Then 'sale account
                                    allow = salesCreate
                                Else
                                    allow = False
                                End If
                            Case "Payment"
                                ' Payments mirror receipts: 6 uses expense/income create, 5 uses
                                ' purchase create, and other codes are refused.
                                If voucherSubType = 6 Then
                                    allow = expenseIncomeCreate
                                ElseIf voucherSubType = 5 Then 'purchase account
                                    allow = purchaseCreate
                                Else
                                    allow = False
                                End If
                            Case "Sales Return"
                                allow = salesCreate
                            Case "Purchases Return"
                                allow = purchaseCreate
                            Case "Contra"
                                allow = contraCreate
                            ' Journal creation shares role position 6 with the
                            ' all-accounts-transactions view flag.
                            Case "Journal"
                                allow = journalCreate
                            Case Else
                                allow = False
                        End Select
                    End If

                ' This form allows Receipt and Payment with expense/income create and Journal with
                ' journal create, whatever the subtype; edits need the voucher edit flag.
                Case frmCreateVoucherMultipleExpense.Name
                    If editVchNo <> "" Then
                        allow = allowEditingVouchers
                    Else
                        If voucherType = "Receipt" OrElse voucherType = "Payment" Then
                            allow = expenseIncomeCreate
                        ElseIf voucherType = "Journal" Then
                            allow = journalCreate
                        Else
                            allow = False
                        End If
                        End If

                Case frmCreateWarehouse.Name
                    allow = False

                Case frmCustomerSupplierGroupReport.Name
                    allow = accountsView Or allReportsView

                Case frmCustomerSupplierList.Name
                    allow = accountsView Or allReportsView

                Case frmDayBook.Name
                    allow = allReportsView

                Case frmPayrollReport.Name
                    allow = allReportsView

                ' Each type opens with its own area's view flag or with the
                ' all-accounts-transactions view flag. That flag alone opens every type, including
                ' unlisted ones. Receipt and Payment use the same subtype codes as voucher
                ' creation.
                Case frmDGAllAccountsNew.Name
                    Select Case voucherType
                        Case "Sales"
                            allow = salesView Or allAccountsTransactionsView
                        Case "Purchase"
                            allow = purchaseView Or allAccountsTransactionsView
                        Case "Receipt"
                            If voucherSubType = 7 Then
                                allow = expenseIncomeView Or allAccountsTransactionsView
                            ElseIf voucherSubType = 2 Then
                                allow = salesView Or allAccountsTransactionsView
                            Else
                                allow = allAccountsTransactionsView
                            End If
                        Case "Payment"
                            If voucherSubType = 6 Then
                                allow = expenseIncomeView Or allAccountsTransactionsView
                            ElseIf voucherSubType = 5 Then
                                allow = purchaseView Or allAccountsTransactionsView
                            Else
                                allow = allAccountsTransactionsView
                            End If
                        Case "Sales Return"
                            allow = salesView Or allAccountsTransactionsView
                        Case "Purchases Return"
                            allow = purchaseView Or allAccountsTransactionsView
                        Case "Contra"
                            allow = contraView Or allAccountsTransactionsView
                        Case "Journal"
                            allow = allAccountsTransactionsView
                        Case "Manufacturing"
                            allow = inventoryView Or allAccountsTransactionsView
                        Case "Stock Journal"
                            allow = inventoryView Or allAccountsTransactionsView
                        Case "Stock Adjustment"
                            allow = inventoryView Or allAccountsTransactionsView
                        Case Else
                            allow = allAccountsTransactionsView
                    End Select


                Case frmInterestCalculationReport.Name
                    allow = allReportsView

                Case frmInventoryDetails.Name
                    allow = inventoryView Or allReportsView

                Case frmInventorySummary.Name
                    allow = inventoryView Or allReportsView

                Case frmItemCategorySubcategory.Name
                    allow = inventoryCreate

                ' Needs sales view, purchase view or all-reports view; accounts view alone does
                ' not open it.
                Case frmLedgerReport.Name
                    allow = purchaseView Or salesView Or allReportsView

                ' Manufacturing and stock journals are created with inventory create and edited
                ' with the voucher edit flag.
                Case frmManufacturingJournal.Name
                    If editVchNo <> "" Then
                        allow = allowEditingVouchers
                    Else
                        allow = inventoryCreate
                    End If
                Case frmStockJournal.Name
                    If editVchNo <> "" Then
                        allow = allowEditingVouchers
                    Else
                        allow = inventoryCreate
                    End If
                Case frmOtherChargesExtendedCreateVoucher.Name
                    allow = True
                ' Without a Purchase or Sales type, only the all-accounts-transactions view flag
                ' opens the order list.
                Case frmPOSOList.Name
                    If voucherType = "Purchase" Then
                        allow = purchaseView Or allAccountsTransactionsView
                    ElseIf voucherType = "Sales" Then
                        allow = salesView Or allAccountsTransactionsView
                    Else
                        allow = allAccountsTransactionsView
                    End If

                ' Orders are created with purchase or sales create according to type and edited
                ' with the voucher edit flag; any other type is refused.
                Case frmPurchaseSaleOrder.Name

                    If editVchNo <> "" Then
                        allow = allowEditingVouchers
                    Else

                        If voucherType = "Purchase" Then
                            allow = purchaseCreate
                        ElseIf voucherType = "Sales" Then
                            allow = salesCreate
                        Else
                            allow = False
                        End If

                    End If

                ' Here editVchNo carries the report title. Titles containing Outstanding, Best
                ' Customers or Top Suppliers also open with accounts view; others need all-reports
                ' view. String.Contains is case-sensitive.
                Case frmRatioAnalysis.Name
                    If editVchNo.Contains("Outstanding") Then
                        allow = accountsView Or allReportsView
                    ElseIf editVchNo.Contains("Best Customers") Then
                        allow = accountsView Or allReportsView
                    ElseIf editVchNo.Contains("Top Suppliers") Then
                        allow = accountsView Or allReportsView
                    Else
                        allow = allReportsView
                    End If


                ' Matched by a fixed string rather than a form's Name property, so the caller must
                ' pass exactly this text. Either sales or purchase create is enough.
                Case "frmReceiptOrPaymentExtendedCreateVoucher"
                    allow = salesCreate Or purchaseCreate

                Case frmReconcile.Name
                    allow = False

                ' Opens with sales, purchase or inventory view, or with the
                ' all-accounts-transactions flag.
                Case frmSalesInvoice.Name
                    allow = salesView Or purchaseView Or inventoryView Or allAccountsTransactionsView

                Case frmSalesRegister.Name
                    allow = allReportsView

                Case frmSearch.Name
                    allow = False

                Case frmSendFeedback.Name
                    allow = False

                Case frmSplitCompany.Name
                    allow = isAdmin2

                Case frmStockAccount.Name
                    If editVchNo <> "" Then
                        allow = False
                    Else
                        allow = inventoryCreate
                    End If

                Case frmTaxComputationDetailed.Name
                    allow = allReportsView

                Case frmTaxReport.Name
                    allow = allReportsView

                Case frmTradingPL.Name
                    allow = allReportsView

                Case frmTrialBalance.Name
                    allow = allReportsView

                Case frmUserManagement.Name
                    allow = False

                Case frmCreateEmployee.Name
                    allow = False

                Case frmCreditSalary.Name
                    allow = False

                Case frmChequeManager.Name
                    allow = False

                Case Else
                    allow = False
            End Select

            ' Only denials that reach this point show the message, and only when the caller leaves
            ' showUnauthorizeMessage True. Passing False lets a caller test a permission silently.
            If allow = False Then
                If showUnauthorizeMessage Then showUnauthorizedMsg()
            End If

            Return allow
        End If
    End Function

    ''' <summary>
    ''' Loads the signed-in user's rights; checkPermisions and the properties only read what this
    ''' sets. role is either "admin" or a dash-separated list of codes, where the position selects
    ''' the area and the code its rights. Positions missing from a shorter string leave their flags
    ''' as they were, whether initial values or a previous user's.
    ''' </summary>
    Public Sub setPermissions(ByVal username As String, ByVal role As String, ByVal remarks As String)
        currentUserRemarks = remarks
        ' Removes the characters Windows disallows in file names.
        currentUserName = username _
                    .Replace("\", "") _
                    .Replace("/", "") _
                    .Replace(":", "") _
                    .Replace("*", "") _
                    .Replace("?", "") _
                    .Replace("""", "") _
                    .Replace("<", "") _
                    .Replace(">", "") _
                    .Replace("|", "")

        ' An admin gets every warehouse. The other flags are left untouched, because
        ' checkPermisions returns before reading them.
        If role = "admin" Then
            isAdmin = True
            permittedWarehouse = "ALL"
        Else
            isAdmin = False

            ' Example: "3-2-0" gives accounts create and view, sales view only and no purchase
            ' rights; positions 3 onward are not touched.
            Dim splitPerm() As String = role.Split("-")
            ' Reset before position 12 may narrow it, so a missing position or a failed lookup
            ' leaves all warehouses permitted.
            permittedWarehouse = "ALL"

            For x As Integer = 0 To splitPerm.Count - 1
                ' An empty position means 0, except positions 8 and 9, which default to 1.
                ' Example: in "3-3-3-3-3-3-3-2---3-1--2", positions 8, 9 and 12 are empty and
                ' become "1", "1" and "0".
                If splitPerm(x) = "" Then
                    splitPerm(x) = 0
                    If x = 8 OrElse x = 9 Then
                        splitPerm(x) = 1
                    End If
                End If

                ' Every position except 12 is compared with numbers through implicit conversion,
                ' so a non-numeric code fails the conversion and the exception leaves this method.
                ' Positions 7, 8, 9 and 11 change their flag only for the codes they test; other
                ' codes leave it as it was. Positions past 13 are ignored.
                Select Case x

                    Case 0
                        If splitPerm(x) = 3 Then
                            accountsCreate = True
                            accountsView = True
                        ElseIf splitPerm(x) = 1 Then
                            accountsCreate = True
                            accountsView = False
                        ElseIf splitPerm(x) = 2 Then
                            accountsCreate = False
                            accountsView = True
                        ElseIf splitPerm(x) = 0 Then
                            accountsCreate = False
                            accountsView = False
                        End If

                    Case 1
                        If splitPerm(x) = 3 Then
                            salesCreate = True
                            salesView = True
                        ElseIf splitPerm(x) = 1 Then
                            salesCreate = True
                            salesView = False
                        ElseIf splitPerm(x) = 2 Then
                            salesCreate = False
                            salesView = True
                        ElseIf splitPerm(x) = 0 Then
                            salesCreate = False
                            salesView = False
                        End If

                    Case 2
                        If splitPerm(x) = 3 Then
                            purchaseCreate = True
                            purchaseView = True
                        ElseIf splitPerm(x) = 1 Then
                            purchaseCreate = True
                            purchaseView = False
                        ElseIf splitPerm(x) = 2 Then
                            purchaseCreate = False
                            purchaseView = True
                        ElseIf splitPerm(x) = 0 Then
                            purchaseCreate = False
                            purchaseView = False
                        End If

                    Case 3
                        If splitPerm(x) = 3 Then
                            inventoryCreate = True
                            inventoryView = True
                        ElseIf splitPerm(x) = 1 Then
                            inventoryCreate = True
                            inventoryView = False
                        ElseIf splitPerm(x) = 2 Then
                            inventoryCreate = False
                            inventoryView = True
                        ElseIf splitPerm(x) = 0 Then
                            inventoryCreate = False
                            inventoryView = False
                        End If

                    Case 4
                        If splitPerm(x) = 3 Then
                            contraCreate = True
                            contraView = True
                        ElseIf splitPerm(x) = 1 Then
                            contraCreate = True
                            contraView = False
                        ElseIf splitPerm(x) = 2 Then
                            contraCreate = False
                            contraView = True
                        ElseIf splitPerm(x) = 0 Then
                            contraCreate = False
                            contraView = False
                        End If

                    Case 5
                        If splitPerm(x) = 3 Then
                            expenseIncomeCreate = True
                            expenseIncomeView = True
                        ElseIf splitPerm(x) = 1 Then
                            expenseIncomeCreate = True
                            expenseIncomeView = False
                        ElseIf splitPerm(x) = 2 Then
                            expenseIncomeCreate = False
                            expenseIncomeView = True
                        ElseIf splitPerm(x) = 0 Then
                            expenseIncomeCreate = False
                            expenseIncomeView = False
                        End If

                    ' Position 6 pairs journal creation with the all-accounts-transactions view
                    ' that opens every transaction list.
                    Case 6
                        If splitPerm(x) = 3 Then
                            journalCreate = True
                            allAccountsTransactionsView = True
                        ElseIf splitPerm(x) = 1 Then
                            journalCreate = True
                            allAccountsTransactionsView = False
                        ElseIf splitPerm(x) = 2 Then
                            journalCreate = False
                            allAccountsTransactionsView = True
                        ElseIf splitPerm(x) = 0 Then
                            journalCreate = False
                            allAccountsTransactionsView = False
                        End If

                    Case 7
                        If splitPerm(x) = 2 Then
                            allReportsView = True
                        ElseIf splitPerm(x) = 0 Then
                            allReportsView = False
                        End If

                    Case 8
                        If splitPerm(x) = 1 Then
                            allowBackDateVouchers = True
                        ElseIf splitPerm(x) = 0 Then
                            allowBackDateVouchers = False
                        End If

                    Case 9
                        If splitPerm(x) = 1 Then
                            allowEditingVoucherNo = True
                        ElseIf splitPerm(x) = 0 Then
                            allowEditingVoucherNo = False
                        End If

                    ' Here code 1 grants deleting, 2 grants editing and 3 grants both.
                    Case 10
                        If splitPerm(x) = 3 Then
                            allowDeletingVouchers = True
                            allowEditingVouchers = True
                        ElseIf splitPerm(x) = 1 Then
                            allowDeletingVouchers = True
                            allowEditingVouchers = False
                        ElseIf splitPerm(x) = 2 Then
                            allowDeletingVouchers = False
                            allowEditingVouchers = True
                        ElseIf splitPerm(x) = 0 Then
                            allowDeletingVouchers = False
                            allowEditingVouchers = False
                        End If

                        ' When the audit-trail setting is on, both flags are cleared whatever the
                        ' code, and this box appears every time a non-admin role reaching position
                        ' 10 is parsed.
                        If My.Settings.enableAuditTrail Then
                            MsgBox("As you have enabled Audit Trail, user cannot edit/delete vouchers.")
                            allowDeletingVouchers = False
                            allowEditingVouchers = False
                        End If

                    Case 11
                        If splitPerm(x) = 1 Then
                            allowModificationOfRate = True
                        ElseIf splitPerm(x) = 0 Then
                            allowModificationOfRate = False
                        End If

                    ' Read as text, so it is the only position that may hold a non-numeric value.
                    ' It is mapped to a warehouse only when the database reports warehouses in
                    ' use. Any failure is logged, and the database is closed either way.
                    Case 12

                        If splitPerm(x) <> "" Then
                            Dim database As AppDataHelper = New AppDataHelper
                            Try
                                database.openDatabase("")
                                If database.isWarehouse() Then permittedWarehouse = database.getActualWarehouseNameFromPermission(splitPerm(x))
                            Catch ex As Exception
                                Dim logWriter As LogFile = New LogFile
                                logWriter.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
                            Finally
                                database.closeDatabase()
                            End Try
                        End If

                    ' Cleared first, so any code other than 2 hides the dashboard.
                    Case 13
                        dashboardView = False
                        If splitPerm(x) = 2 Then
                            dashboardView = True
                        End If
                End Select
            Next
        End If
    End Sub
End Module
