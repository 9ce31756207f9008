Option Strict On
Option Explicit On


Namespace My
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "15.9.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
        If My.Application.SaveMySettingsOnExit Then
            My.Settings.Save()
        End If
    End Sub
#End If
#End Region
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                
#If _MyType = "WindowsForms" Then
               If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ShowLoginScreen() As Boolean
            Get
                Return CType(Me("ShowLoginScreen"),Boolean)
            End Get
            Set
                Me("ShowLoginScreen") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ShowZeroBalanceAccount() As Boolean
            Get
                Return CType(Me("ShowZeroBalanceAccount"),Boolean)
            End Get
            Set
                Me("ShowZeroBalanceAccount") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property NarrationInSalesInvoice() As Boolean
            Get
                Return CType(Me("NarrationInSalesInvoice"),Boolean)
            End Get
            Set
                Me("NarrationInSalesInvoice") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property CompanyLogo() As Boolean
            Get
                Return CType(Me("CompanyLogo"),Boolean)
            End Get
            Set
                Me("CompanyLogo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property CompanySignature() As Boolean
            Get
                Return CType(Me("CompanySignature"),Boolean)
            End Get
            Set
                Me("CompanySignature") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property InvoiceNumberInReceipt() As Boolean
            Get
                Return CType(Me("InvoiceNumberInReceipt"),Boolean)
            End Get
            Set
                Me("InvoiceNumberInReceipt") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Debug() As Boolean
            Get
                Return CType(Me("Debug"),Boolean)
            End Get
            Set
                Me("Debug") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property loginCredentials() As Boolean
            Get
                Return CType(Me("loginCredentials"),Boolean)
            End Get
            Set
                Me("loginCredentials") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property loginEmail() As String
            Get
                Return CType(Me("loginEmail"),String)
            End Get
            Set
                Me("loginEmail") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property loginPassword() As String
            Get
                Return CType(Me("loginPassword"),String)
            End Get
            Set
                Me("loginPassword") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Default")>  _
        Public Property currencyFormat() As String
            Get
                Return CType(Me("currencyFormat"),String)
            End Get
            Set
                Me("currencyFormat") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ViewInvoiceAfterVoucherEntryToolStripMenuItem() As Boolean
            Get
                Return CType(Me("ViewInvoiceAfterVoucherEntryToolStripMenuItem"),Boolean)
            End Get
            Set
                Me("ViewInvoiceAfterVoucherEntryToolStripMenuItem") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property backupPath() As String
            Get
                Return CType(Me("backupPath"),String)
            End Get
            Set
                Me("backupPath") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property HelpUsImprove() As Boolean
            Get
                Return CType(Me("HelpUsImprove"),Boolean)
            End Get
            Set
                Me("HelpUsImprove") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property EnableAutoBackup() As Boolean
            Get
                Return CType(Me("EnableAutoBackup"),Boolean)
            End Get
            Set
                Me("EnableAutoBackup") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property AmountInWords() As Boolean
            Get
                Return CType(Me("AmountInWords"),Boolean)
            End Get
            Set
                Me("AmountInWords") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property NumberingSystem() As Integer
            Get
                Return CType(Me("NumberingSystem"),Integer)
            End Get
            Set
                Me("NumberingSystem") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property CurrencySymbol() As String
            Get
                Return CType(Me("CurrencySymbol"),String)
            End Get
            Set
                Me("CurrencySymbol") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("dd/MM/yyyy")>  _
        Public Property DateFormat() As String
            Get
                Return CType(Me("DateFormat"),String)
            End Get
            Set
                Me("DateFormat") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property DispatchDetailsInSalesInvoice() As Boolean
            Get
                Return CType(Me("DispatchDetailsInSalesInvoice"),Boolean)
            End Get
            Set
                Me("DispatchDetailsInSalesInvoice") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SecondaryAddressInInvoice() As Boolean
            Get
                Return CType(Me("SecondaryAddressInInvoice"),Boolean)
            End Get
            Set
                Me("SecondaryAddressInInvoice") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Template1-Box")>  _
        Public Property TemplateFormat() As String
            Get
                Return CType(Me("TemplateFormat"),String)
            End Get
            Set
                Me("TemplateFormat") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("AVCO (Average Cost)")>  _
        Public Property InventoryValuationMethod() As String
            Get
                Return CType(Me("InventoryValuationMethod"),String)
            End Get
            Set
                Me("InventoryValuationMethod") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property DecimalPlace() As Integer
            Get
                Return CType(Me("DecimalPlace"),Integer)
            End Get
            Set
                Me("DecimalPlace") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property LastOpenedCompany() As String
            Get
                Return CType(Me("LastOpenedCompany"),String)
            End Get
            Set
                Me("LastOpenedCompany") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ReceiptPaymentInvoiceSettings() As Boolean
            Get
                Return CType(Me("ReceiptPaymentInvoiceSettings"),Boolean)
            End Get
            Set
                Me("ReceiptPaymentInvoiceSettings") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property DisplayOutstandingBalanceInInvoice() As Boolean
            Get
                Return CType(Me("DisplayOutstandingBalanceInInvoice"),Boolean)
            End Get
            Set
                Me("DisplayOutstandingBalanceInInvoice") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property GettingStartedScreen() As Boolean
            Get
                Return CType(Me("GettingStartedScreen"),Boolean)
            End Get
            Set
                Me("GettingStartedScreen") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ShowNotificationInTaskbar() As Boolean
            Get
                Return CType(Me("ShowNotificationInTaskbar"),Boolean)
            End Get
            Set
                Me("ShowNotificationInTaskbar") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("admin")>  _
        Public Property lastLoginUserName() As String
            Get
                Return CType(Me("lastLoginUserName"),String)
            End Get
            Set
                Me("lastLoginUserName") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property UseCurrentDateAsDefaultTransactionDate() As Boolean
            Get
                Return CType(Me("UseCurrentDateAsDefaultTransactionDate"),Boolean)
            End Get
            Set
                Me("UseCurrentDateAsDefaultTransactionDate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property UpdateRequrired() As Boolean
            Get
                Return CType(Me("UpdateRequrired"),Boolean)
            End Get
            Set
                Me("UpdateRequrired") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("250")>  _
        Public Property TransactionsLimit() As Integer
            Get
                Return CType(Me("TransactionsLimit"),Integer)
            End Get
            Set
                Me("TransactionsLimit") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property DisplayPaidStampInInvoice() As Boolean
            Get
                Return CType(Me("DisplayPaidStampInInvoice"),Boolean)
            End Get
            Set
                Me("DisplayPaidStampInInvoice") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100%")>  _
        Public Property InvoiceSize() As String
            Get
                Return CType(Me("InvoiceSize"),String)
            End Get
            Set
                Me("InvoiceSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Medium")>  _
        Public Property CompanyLogoSize() As String
            Get
                Return CType(Me("CompanyLogoSize"),String)
            End Get
            Set
                Me("CompanyLogoSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property RowSpacing() As Integer
            Get
                Return CType(Me("RowSpacing"),Integer)
            End Get
            Set
                Me("RowSpacing") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property DisplayItemDescriptionInInvoice() As Boolean
            Get
                Return CType(Me("DisplayItemDescriptionInInvoice"),Boolean)
            End Get
            Set
                Me("DisplayItemDescriptionInInvoice") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property DisplayDueDateInInvoice() As Boolean
            Get
                Return CType(Me("DisplayDueDateInInvoice"),Boolean)
            End Get
            Set
                Me("DisplayDueDateInInvoice") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property DisplayItemNameInInvoice() As Boolean
            Get
                Return CType(Me("DisplayItemNameInInvoice"),Boolean)
            End Get
            Set
                Me("DisplayItemNameInInvoice") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property PrintInvoiceAfterVoucherEntry() As Boolean
            Get
                Return CType(Me("PrintInvoiceAfterVoucherEntry"),Boolean)
            End Get
            Set
                Me("PrintInvoiceAfterVoucherEntry") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property OpenAllWeblinksInInternetExplorer() As Boolean
            Get
                Return CType(Me("OpenAllWeblinksInInternetExplorer"),Boolean)
            End Get
            Set
                Me("OpenAllWeblinksInInternetExplorer") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("17")>  _
        Public Property InvoiceFontSize() As Integer
            Get
                Return CType(Me("InvoiceFontSize"),Integer)
            End Get
            Set
                Me("InvoiceFontSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Calibri")>  _
        Public Property InvoiceFontStyle() As String
            Get
                Return CType(Me("InvoiceFontStyle"),String)
            End Get
            Set
                Me("InvoiceFontStyle") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property DisplayItemServiceDetailsInTransactions() As Boolean
            Get
                Return CType(Me("DisplayItemServiceDetailsInTransactions"),Boolean)
            End Get
            Set
                Me("DisplayItemServiceDetailsInTransactions") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property DisplayNetAmountInInvoice() As Boolean
            Get
                Return CType(Me("DisplayNetAmountInInvoice"),Boolean)
            End Get
            Set
                Me("DisplayNetAmountInInvoice") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property DisplayWarehouseDetailsInInvoice() As Boolean
            Get
                Return CType(Me("DisplayWarehouseDetailsInInvoice"),Boolean)
            End Get
            Set
                Me("DisplayWarehouseDetailsInInvoice") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Windows")>  _
        Public Property BookKeeperPlatform() As String
            Get
                Return CType(Me("BookKeeperPlatform"),String)
            End Get
            Set
                Me("BookKeeperPlatform") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property IncreaseQuantityWhileAddingSameItemToolStripMenuItem() As Boolean
            Get
                Return CType(Me("IncreaseQuantityWhileAddingSameItemToolStripMenuItem"),Boolean)
            End Get
            Set
                Me("IncreaseQuantityWhileAddingSameItemToolStripMenuItem") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property MessageAPIKey() As String
            Get
                Return CType(Me("MessageAPIKey"),String)
            End Get
            Set
                Me("MessageAPIKey") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DEMO")>  _
        Public Property MessageSenderID() As String
            Get
                Return CType(Me("MessageSenderID"),String)
            End Get
            Set
                Me("MessageSenderID") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Hi, This is %%company%%. Estimate %%number%% has been generated on %%date%% for " & _ 
            "%%amount%%.")>  _
        Public Property MessageEstimateTemplate() As String
            Get
                Return CType(Me("MessageEstimateTemplate"),String)
            End Get
            Set
                Me("MessageEstimateTemplate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Hi %%name%%, This is %%company%%. Invoice %%number%% has been generated on %%date%%" & _ 
            " for %%amount%%.")>  _
        Public Property MessageInvoiceTemplate() As String
            Get
                Return CType(Me("MessageInvoiceTemplate"),String)
            End Get
            Set
                Me("MessageInvoiceTemplate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Hi, This is %%company%%. We confirm the receipt (%%number%%) of %%amount%% on %%da" & _ 
            "te%% against invoice %%invoices%%")>  _
        Public Property MessageReceiptTemplate() As String
            Get
                Return CType(Me("MessageReceiptTemplate"),String)
            End Get
            Set
                Me("MessageReceiptTemplate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Hi, This is %%company%%. Purchase Order %%number%% has been generated on %%date%% f" & _ 
            "or %%amount%%.")>  _
        Public Property MessagePOTemplate() As String
            Get
                Return CType(Me("MessagePOTemplate"),String)
            End Get
            Set
                Me("MessagePOTemplate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Hi, This is %%company%%. Purchase %%number%% has been generated on %%date%% for %%am" & _ 
            "ount%%.")>  _
        Public Property MessagePurchaseTemplate() As String
            Get
                Return CType(Me("MessagePurchaseTemplate"),String)
            End Get
            Set
                Me("MessagePurchaseTemplate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Hi, This is %%company%%. We confirm the payment (%%number%%) of %%amount%% on %%dat" & _ 
            "e%% against purchase %%invoices%%")>  _
        Public Property MessagePaymentTemplate() As String
            Get
                Return CType(Me("MessagePaymentTemplate"),String)
            End Get
            Set
                Me("MessagePaymentTemplate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SendAutomaticMessage() As Boolean
            Get
                Return CType(Me("SendAutomaticMessage"),Boolean)
            End Get
            Set
                Me("SendAutomaticMessage") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://smsalert.co.in/")>  _
        Public Property MessageWebsite() As String
            Get
                Return CType(Me("MessageWebsite"),String)
            End Get
            Set
                Me("MessageWebsite") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ImportDuplicateVouchers() As Boolean
            Get
                Return CType(Me("ImportDuplicateVouchers"),Boolean)
            End Get
            Set
                Me("ImportDuplicateVouchers") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ChangeIMEI() As Boolean
            Get
                Return CType(Me("ChangeIMEI"),Boolean)
            End Get
            Set
                Me("ChangeIMEI") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("This is computer generated invoice")>  _
        Public Property GeneratedBy() As String
            Get
                Return CType(Me("GeneratedBy"),String)
            End Get
            Set
                Me("GeneratedBy") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property DisplayMarkPaidUnpaidOptionsInTransactions() As Boolean
            Get
                Return CType(Me("DisplayMarkPaidUnpaidOptionsInTransactions"),Boolean)
            End Get
            Set
                Me("DisplayMarkPaidUnpaidOptionsInTransactions") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property EnableInvoiceTypes() As Boolean
            Get
                Return CType(Me("EnableInvoiceTypes"),Boolean)
            End Get
            Set
                Me("EnableInvoiceTypes") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Default")>  _
        Public Property NoOfItemsPerPage() As String
            Get
                Return CType(Me("NoOfItemsPerPage"),String)
            End Get
            Set
                Me("NoOfItemsPerPage") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property DisplayLast3ReceiptPaymentInInvoice() As Boolean
            Get
                Return CType(Me("DisplayLast3ReceiptPaymentInInvoice"),Boolean)
            End Get
            Set
                Me("DisplayLast3ReceiptPaymentInInvoice") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property plan_id() As Integer
            Get
                Return CType(Me("plan_id"),Integer)
            End Get
            Set
                Me("plan_id") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property DecimalPlaceQty() As Integer
            Get
                Return CType(Me("DecimalPlaceQty"),Integer)
            End Get
            Set
                Me("DecimalPlaceQty") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("#")>  _
        Public Property ItemTable_SrNo() As String
            Get
                Return CType(Me("ItemTable_SrNo"),String)
            End Get
            Set
                Me("ItemTable_SrNo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Description")>  _
        Public Property ItemTable_Description() As String
            Get
                Return CType(Me("ItemTable_Description"),String)
            End Get
            Set
                Me("ItemTable_Description") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("HSN/SAC")>  _
        Public Property ItemTable_SKU() As String
            Get
                Return CType(Me("ItemTable_SKU"),String)
            End Get
            Set
                Me("ItemTable_SKU") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Quantity")>  _
        Public Property ItemTable_QTY() As String
            Get
                Return CType(Me("ItemTable_QTY"),String)
            End Get
            Set
                Me("ItemTable_QTY") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Units")>  _
        Public Property ItemTable_Units() As String
            Get
                Return CType(Me("ItemTable_Units"),String)
            End Get
            Set
                Me("ItemTable_Units") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Rate")>  _
        Public Property ItemTable_Rate() As String
            Get
                Return CType(Me("ItemTable_Rate"),String)
            End Get
            Set
                Me("ItemTable_Rate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Amount")>  _
        Public Property ItemTable_Amount() As String
            Get
                Return CType(Me("ItemTable_Amount"),String)
            End Get
            Set
                Me("ItemTable_Amount") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Discount")>  _
        Public Property ItemTable_DiscountPercentage() As String
            Get
                Return CType(Me("ItemTable_DiscountPercentage"),String)
            End Get
            Set
                Me("ItemTable_DiscountPercentage") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Taxable Value")>  _
        Public Property ItemTable_TaxableValue() As String
            Get
                Return CType(Me("ItemTable_TaxableValue"),String)
            End Get
            Set
                Me("ItemTable_TaxableValue") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Tax")>  _
        Public Property ItemTable_Tax() As String
            Get
                Return CType(Me("ItemTable_Tax"),String)
            End Get
            Set
                Me("ItemTable_Tax") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Rate")>  _
        Public Property ItemTable_TaxRate() As String
            Get
                Return CType(Me("ItemTable_TaxRate"),String)
            End Get
            Set
                Me("ItemTable_TaxRate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Amount")>  _
        Public Property ItemTable_TaxAmount() As String
            Get
                Return CType(Me("ItemTable_TaxAmount"),String)
            End Get
            Set
                Me("ItemTable_TaxAmount") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ItemTable_DisplaySKU() As Boolean
            Get
                Return CType(Me("ItemTable_DisplaySKU"),Boolean)
            End Get
            Set
                Me("ItemTable_DisplaySKU") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ItemTable_DisplayQty() As Boolean
            Get
                Return CType(Me("ItemTable_DisplayQty"),Boolean)
            End Get
            Set
                Me("ItemTable_DisplayQty") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ItemTable_DisplayRate() As Boolean
            Get
                Return CType(Me("ItemTable_DisplayRate"),Boolean)
            End Get
            Set
                Me("ItemTable_DisplayRate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ItemTable_DisplayTaxableValue() As Boolean
            Get
                Return CType(Me("ItemTable_DisplayTaxableValue"),Boolean)
            End Get
            Set
                Me("ItemTable_DisplayTaxableValue") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Purchase Order No")>  _
        Public Property Header_PurchaseOrderNo() As String
            Get
                Return CType(Me("Header_PurchaseOrderNo"),String)
            End Get
            Set
                Me("Header_PurchaseOrderNo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Supplier Invoice No")>  _
        Public Property Header_SupplierInvoiceNo() As String
            Get
                Return CType(Me("Header_SupplierInvoiceNo"),String)
            End Get
            Set
                Me("Header_SupplierInvoiceNo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Dispatch Document No.")>  _
        Public Property Misc_DispatchDocumentNo() As String
            Get
                Return CType(Me("Misc_DispatchDocumentNo"),String)
            End Get
            Set
                Me("Misc_DispatchDocumentNo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Dispatch Through")>  _
        Public Property Misc_DispatchThrough() As String
            Get
                Return CType(Me("Misc_DispatchThrough"),String)
            End Get
            Set
                Me("Misc_DispatchThrough") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Destination")>  _
        Public Property Misc_DispatchDestination() As String
            Get
                Return CType(Me("Misc_DispatchDestination"),String)
            End Get
            Set
                Me("Misc_DispatchDestination") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property DisplayColumnOfRateInclusiveOfTax() As Boolean
            Get
                Return CType(Me("DisplayColumnOfRateInclusiveOfTax"),Boolean)
            End Get
            Set
                Me("DisplayColumnOfRateInclusiveOfTax") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property DisplayColumnOfDiscountAmount() As Boolean
            Get
                Return CType(Me("DisplayColumnOfDiscountAmount"),Boolean)
            End Get
            Set
                Me("DisplayColumnOfDiscountAmount") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property DisplayAccountNameWihtoutSubgroup() As Boolean
            Get
                Return CType(Me("DisplayAccountNameWihtoutSubgroup"),Boolean)
            End Get
            Set
                Me("DisplayAccountNameWihtoutSubgroup") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ItemTable_DisplaySeparateCGSTSGSTIGSTColumns() As Boolean
            Get
                Return CType(Me("ItemTable_DisplaySeparateCGSTSGSTIGSTColumns"),Boolean)
            End Get
            Set
                Me("ItemTable_DisplaySeparateCGSTSGSTIGSTColumns") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property EnableAutoRoundoff() As Boolean
            Get
                Return CType(Me("EnableAutoRoundoff"),Boolean)
            End Get
            Set
                Me("EnableAutoRoundoff") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ItemTable_DisplayDiscount() As Boolean
            Get
                Return CType(Me("ItemTable_DisplayDiscount"),Boolean)
            End Get
            Set
                Me("ItemTable_DisplayDiscount") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Header_DisplayCompanyHeader() As Boolean
            Get
                Return CType(Me("Header_DisplayCompanyHeader"),Boolean)
            End Get
            Set
                Me("Header_DisplayCompanyHeader") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property MessageType() As Integer
            Get
                Return CType(Me("MessageType"),Integer)
            End Get
            Set
                Me("MessageType") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("3732, 236")>  _
        Public Property cheque_date() As Global.System.Drawing.Point
            Get
                Return CType(Me("cheque_date"),Global.System.Drawing.Point)
            End Get
            Set
                Me("cheque_date") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("3779, 874")>  _
        Public Property cheque_amount() As Global.System.Drawing.Point
            Get
                Return CType(Me("cheque_amount"),Global.System.Drawing.Point)
            End Get
            Set
                Me("cheque_amount") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("401, 519")>  _
        Public Property cheque_name() As Global.System.Drawing.Point
            Get
                Return CType(Me("cheque_name"),Global.System.Drawing.Point)
            End Get
            Set
                Me("cheque_name") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("708, 708")>  _
        Public Property cheque_amtinwords1() As Global.System.Drawing.Point
            Get
                Return CType(Me("cheque_amtinwords1"),Global.System.Drawing.Point)
            End Get
            Set
                Me("cheque_amtinwords1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("236, 897")>  _
        Public Property cheque_amtinwords2() As Global.System.Drawing.Point
            Get
                Return CType(Me("cheque_amtinwords2"),Global.System.Drawing.Point)
            End Get
            Set
                Me("cheque_amtinwords2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2834, 1535")>  _
        Public Property cheque_signature() As Global.System.Drawing.Point
            Get
                Return CType(Me("cheque_signature"),Global.System.Drawing.Point)
            End Get
            Set
                Me("cheque_signature") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Email_From() As String
            Get
                Return CType(Me("Email_From"),String)
            End Get
            Set
                Me("Email_From") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Email_CC() As String
            Get
                Return CType(Me("Email_CC"),String)
            End Get
            Set
                Me("Email_CC") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Email_BCC() As String
            Get
                Return CType(Me("Email_BCC"),String)
            End Get
            Set
                Me("Email_BCC") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Email_Signature() As String
            Get
                Return CType(Me("Email_Signature"),String)
            End Get
            Set
                Me("Email_Signature") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property DisplayWarningWhileDeletingItemInInvoice() As Boolean
            Get
                Return CType(Me("DisplayWarningWhileDeletingItemInInvoice"),Boolean)
            End Get
            Set
                Me("DisplayWarningWhileDeletingItemInInvoice") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property EnableSalespersonInInvoice() As Boolean
            Get
                Return CType(Me("EnableSalespersonInInvoice"),Boolean)
            End Get
            Set
                Me("EnableSalespersonInInvoice") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Footer_TaxAmountInWords() As Boolean
            Get
                Return CType(Me("Footer_TaxAmountInWords"),Boolean)
            End Get
            Set
                Me("Footer_TaxAmountInWords") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property DisplayFilterOptionsInDeliveryNote() As Boolean
            Get
                Return CType(Me("DisplayFilterOptionsInDeliveryNote"),Boolean)
            End Get
            Set
                Me("DisplayFilterOptionsInDeliveryNote") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property DisplayDiscountValueInDiscountColumn() As Boolean
            Get
                Return CType(Me("DisplayDiscountValueInDiscountColumn"),Boolean)
            End Get
            Set
                Me("DisplayDiscountValueInDiscountColumn") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ItemTable_DisplayRateIncTax() As Boolean
            Get
                Return CType(Me("ItemTable_DisplayRateIncTax"),Boolean)
            End Get
            Set
                Me("ItemTable_DisplayRateIncTax") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Rate(Inc. Tax)")>  _
        Public Property ItemTable_RateIncTax() As String
            Get
                Return CType(Me("ItemTable_RateIncTax"),String)
            End Get
            Set
                Me("ItemTable_RateIncTax") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1.00")>  _
        Public Property Barcode_Height() As Decimal
            Get
                Return CType(Me("Barcode_Height"),Decimal)
            End Get
            Set
                Me("Barcode_Height") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("4")>  _
        Public Property Barcode_NoOfColumn() As Integer
            Get
                Return CType(Me("Barcode_NoOfColumn"),Integer)
            End Get
            Set
                Me("Barcode_NoOfColumn") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property Barcode_NoOfRows() As Integer
            Get
                Return CType(Me("Barcode_NoOfRows"),Integer)
            End Get
            Set
                Me("Barcode_NoOfRows") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("800")>  _
        Public Property Barcode_GapColumn() As Integer
            Get
                Return CType(Me("Barcode_GapColumn"),Integer)
            End Get
            Set
                Me("Barcode_GapColumn") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("500")>  _
        Public Property Barcode_GapRows() As Integer
            Get
                Return CType(Me("Barcode_GapRows"),Integer)
            End Get
            Set
                Me("Barcode_GapRows") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property Barcode_LeftMargin() As Integer
            Get
                Return CType(Me("Barcode_LeftMargin"),Integer)
            End Get
            Set
                Me("Barcode_LeftMargin") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
        Public Property Barcode_TopMargin() As Integer
            Get
                Return CType(Me("Barcode_TopMargin"),Integer)
            End Get
            Set
                Me("Barcode_TopMargin") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Barcode_DisplayItemName() As Boolean
            Get
                Return CType(Me("Barcode_DisplayItemName"),Boolean)
            End Get
            Set
                Me("Barcode_DisplayItemName") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Barcode_DisplaySalePrice() As Boolean
            Get
                Return CType(Me("Barcode_DisplaySalePrice"),Boolean)
            End Get
            Set
                Me("Barcode_DisplaySalePrice") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Top")>  _
        Public Property Barcode_ItemPosition() As String
            Get
                Return CType(Me("Barcode_ItemPosition"),String)
            End Get
            Set
                Me("Barcode_ItemPosition") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Medium")>  _
        Public Property Barcode_Length() As String
            Get
                Return CType(Me("Barcode_Length"),String)
            End Get
            Set
                Me("Barcode_Length") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("MRP")>  _
        Public Property ItemTable_MRP() As String
            Get
                Return CType(Me("ItemTable_MRP"),String)
            End Get
            Set
                Me("ItemTable_MRP") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ItemTable_DisplayMRP() As Boolean
            Get
                Return CType(Me("ItemTable_DisplayMRP"),Boolean)
            End Get
            Set
                Me("ItemTable_DisplayMRP") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property DisplayNepaliDate() As Boolean
            Get
                Return CType(Me("DisplayNepaliDate"),Boolean)
            End Get
            Set
                Me("DisplayNepaliDate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Barcode_SalePriceIndex() As Short
            Get
                Return CType(Me("Barcode_SalePriceIndex"),Short)
            End Get
            Set
                Me("Barcode_SalePriceIndex") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property DisplayNegativeInventoryWarning() As Boolean
            Get
                Return CType(Me("DisplayNegativeInventoryWarning"),Boolean)
            End Get
            Set
                Me("DisplayNegativeInventoryWarning") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ItemTable_DisplayHSNSummary() As Boolean
            Get
                Return CType(Me("ItemTable_DisplayHSNSummary"),Boolean)
            End Get
            Set
                Me("ItemTable_DisplayHSNSummary") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Hi"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"Thank you for your business. Please find copy o"& _ 
            "f invoice.")>  _
        Public Property Email_InvoiceTemplate() As String
            Get
                Return CType(Me("Email_InvoiceTemplate"),String)
            End Get
            Set
                Me("Email_InvoiceTemplate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Hi"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"It's been a great experience working with you."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"Attached with this email is a "& _ 
            "list of all transactions."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"If you have any questions, just drop us an email or call us.")>  _
        Public Property Email_LedgerTemplate() As String
            Get
                Return CType(Me("Email_LedgerTemplate"),String)
            End Get
            Set
                Me("Email_LedgerTemplate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Hi"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"Thank you for contacting us."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"Your estimate is ready. Please check attached PDF f"& _ 
            "ile.")>  _
        Public Property Email_EstimateTemplate() As String
            Get
                Return CType(Me("Email_EstimateTemplate"),String)
            End Get
            Set
                Me("Email_EstimateTemplate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Hi"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"The purchase order is attached with this email. "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"Please go through it and confirm the o"& _ 
            "rder. "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"We look forward to working with you again.")>  _
        Public Property Email_POTemplate() As String
            Get
                Return CType(Me("Email_POTemplate"),String)
            End Get
            Set
                Me("Email_POTemplate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Hi"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"Thank you for your payment. "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"It was a pleasure doing bus"& _ 
            "iness with you."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"We look forward to work together again!")>  _
        Public Property Email_ReceiptTemplate() As String
            Get
                Return CType(Me("Email_ReceiptTemplate"),String)
            End Get
            Set
                Me("Email_ReceiptTemplate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ItemTable_DisplayTax() As Boolean
            Get
                Return CType(Me("ItemTable_DisplayTax"),Boolean)
            End Get
            Set
                Me("ItemTable_DisplayTax") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("<?xml version=""1.0"" encoding=""utf-16""?>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "<ArrayOfString xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"">"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>AB Bank Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Abu Dhabi Commercial Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Abu Dhabi Islamic Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Airtel Payments Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Ajman Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Al Ahli Bank of Kuwait</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Al Baraka Bank (Pakistan) Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Al Hilal Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Al Khaliji (France) S. A.</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Allahabad Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Allied Bank Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Amana Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Andhra Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Arab African International Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Arab Bank PLC</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Arab Emirates Investment Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Askari Bank Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Axis Bank Ltd</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Bangladesh Commerce Bank Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Bank Alfalah Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Bank Al-Habib Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Bank Asia Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Bank Meli Iran</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Bank of America</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Bank of Baroda</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Bank of Ceylon</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Bank of India</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Bank of Kathmandu</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Bank of Punjab</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Bank of Rajasthan</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Bank of Sharjah</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Bank Saderat Iran</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>BankIslami Pakistan Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Blom Bank France</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>BRAC Bank Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Canara Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Cargills Bank Ltd</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Catholic Syrian Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Central Bank of India</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Centurion Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Citi Bank N.A</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Citibank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Citibank N.A.</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>City Bank Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>City Union Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Commercial Bank International</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Commercial Bank of Ceylon PLC</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Commercial Bank of Dubai</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Corporation Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Credit Agricole - Corporate and Investment Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Dena Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Deutsche Bank A.G</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Deutsche Bank AG</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Development Credit Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>DFCC Bank PLC</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Dhaka Bank Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Dhanlakshmi Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Doha Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Dubai Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Dubai Islamic Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Dubai Islamic Bank Pakistan Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Dutch-Bangla Bank Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Eastern Bank Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>El Nilein Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Emirates Bank International/meBank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Emirates Islamic Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Emirates NBD Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Everest Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Faysal Bank Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Federal Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>First Gulf Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>First Women Bank Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Habib Bank AG Zurich</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Habib Bank Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Habib Bank Ltd</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Habib Metropolitan Bank Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Hatton National Bank PLC</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>HDFC Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Himalayan Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>HSBC Bank Middle East</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>ICICI Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>ICICI Bank Ltd</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>IFIC Bank Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Indian Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Indian Overseas Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>IndusInd Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Industrial and Commercial Bank of China</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Industrial Development Bank of Pakistan</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>ING Vysya Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Invest Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Jammu &amp; Kashmir Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Jamuna Bank Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Janata Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>JS Bank Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Karnataka Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Karur Vysya Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Laxmi Vilas Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Lloyds TSB Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Lumbini Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Mashreq Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>MCB Bank Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>MCB Bank Ltd</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>MCB Islamic Bank Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Meezan Bank Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Meghna Bank Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Mercantile Bank Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Midland Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Modhumoti Bank Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Mutual Trust Bank Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Nabil Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>National Bank Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>National Bank of Abu Dhabi</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>National Bank of Bahrain</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>National Bank of Fujairah</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>National Bank of Kuwait</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>National Bank of Oman</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>National Bank of Pakistan</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>National Bank of Ras Al Khaimah (RAKBank)</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>National Bank of Sharjah</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>National Bank of Umm Al Quwain</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>National Credit &amp; Commerce Bank Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>National Development Bank PLC</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Nations Trust Bank PLC</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Nepal Investment Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Nepal SBI Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>NMB Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Noor Islamic Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>NRB Bank Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>NRB Commercial Bank Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>One Bank Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Oriental Bank of Commerce</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Pan Asia Banking Corporation PLC</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Paytm Payment Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>People's Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Premier Bank Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Prime Bank Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Pubali Bank Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Public Bank Berhad</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Punjab National Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Rafidain Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>RAKBANK</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Royal Bank of Scotland(RBS)</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>S.M.E. Bank Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>SAMBA</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Samba Bank Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Sampath Bank PLC</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Sanima Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Seylan Bank PLC</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Sharjah Islamic Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Shimanto Bank Ltd</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Silk Bank Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Sindh Bank Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Soneri Bank Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>South Bangla Agriculture &amp; Commerce Bank Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>South Indian Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Southeast Bank Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Standard Bank Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Standard Chartered Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Standard Chartered Bank (Pakistan) Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Standard Chartered Bank Nepal</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>State Bank of Bikaner and Jaipur</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>State Bank of Hyderabad</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>State Bank of India</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>State Bank of Indore</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>State Bank of Mysore</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>State Bank of Patiala</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>State Bank of Saurashtra</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>State Bank of Travancore</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Summit Bank Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Syndicate Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>The Bank of Khyber</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>The Bank of Punjab</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>The Bank of Tokyo-Mitsubishi UFJ</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>The Farmers Bank Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>The Hong Kong and Shanghai Banking Corporation Ltd (HSBC)</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>The Punjab Provincial Cooperative Bank Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>The Royal Bank of Scotland N.V.</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Trust Bank Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>UCO Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Union Bank of Colombo PLC</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Union Bank of India</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Union National Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>United Arab Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>United Bank Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>United Commercial Bank Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>United Western Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>UTI Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Uttara Bank Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Vijaya Bank</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "  <string>Zarai Taraqiati Bank Limited</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
            "</ArrayOfString>")>  _
        Public Property BankNameList() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("BankNameList"),Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("BankNameList") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("SGST")>  _
        Public Property ItemTable_SGSTTaxAccountLabel() As String
            Get
                Return CType(Me("ItemTable_SGSTTaxAccountLabel"),String)
            End Get
            Set
                Me("ItemTable_SGSTTaxAccountLabel") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("#f0f0f0")>  _
        Public Property TemplateSettings_BackColorCode() As String
            Get
                Return CType(Me("TemplateSettings_BackColorCode"),String)
            End Get
            Set
                Me("TemplateSettings_BackColorCode") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("black")>  _
        Public Property TemplateSettings_TextColorCode() As String
            Get
                Return CType(Me("TemplateSettings_TextColorCode"),String)
            End Get
            Set
                Me("TemplateSettings_TextColorCode") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property MessageOwnerNumber() As String
            Get
                Return CType(Me("MessageOwnerNumber"),String)
            End Get
            Set
                Me("MessageOwnerNumber") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Hi %%name%%, this is %%company%%. Outstanding amount is %%amount%%")>  _
        Public Property MessageOutstandingBalanceTemplate() As String
            Get
                Return CType(Me("MessageOutstandingBalanceTemplate"),String)
            End Get
            Set
                Me("MessageOutstandingBalanceTemplate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Salesperson")>  _
        Public Property Header_SalesPerson() As String
            Get
                Return CType(Me("Header_SalesPerson"),String)
            End Get
            Set
                Me("Header_SalesPerson") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Warehouse")>  _
        Public Property ItemTable_Warehouse() As String
            Get
                Return CType(Me("ItemTable_Warehouse"),String)
            End Get
            Set
                Me("ItemTable_Warehouse") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property isVATGCC() As Boolean
            Get
                Return CType(Me("isVATGCC"),Boolean)
            End Get
            Set
                Me("isVATGCC") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property TransactionSettings_UseCustomDate() As Boolean
            Get
                Return CType(Me("TransactionSettings_UseCustomDate"),Boolean)
            End Get
            Set
                Me("TransactionSettings_UseCustomDate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2017-12-24")>  _
        Public Property TransactionSettings_CustomDate() As Date
            Get
                Return CType(Me("TransactionSettings_CustomDate"),Date)
            End Get
            Set
                Me("TransactionSettings_CustomDate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property cheque_DisplaySignature() As Boolean
            Get
                Return CType(Me("cheque_DisplaySignature"),Boolean)
            End Get
            Set
                Me("cheque_DisplaySignature") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property TransactionSettings_DisplayWarningForDuplicateRefNo() As Boolean
            Get
                Return CType(Me("TransactionSettings_DisplayWarningForDuplicateRefNo"),Boolean)
            End Get
            Set
                Me("TransactionSettings_DisplayWarningForDuplicateRefNo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property cheque_DisplayAcPayee() As Boolean
            Get
                Return CType(Me("cheque_DisplayAcPayee"),Boolean)
            End Get
            Set
                Me("cheque_DisplayAcPayee") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property TransactionSettings_EnablePOS() As Boolean
            Get
                Return CType(Me("TransactionSettings_EnablePOS"),Boolean)
            End Get
            Set
                Me("TransactionSettings_EnablePOS") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Bill To")>  _
        Public Property Header_BillTo() As String
            Get
                Return CType(Me("Header_BillTo"),String)
            End Get
            Set
                Me("Header_BillTo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Invoice No")>  _
        Public Property Header_InvoiceNo() As String
            Get
                Return CType(Me("Header_InvoiceNo"),String)
            End Get
            Set
                Me("Header_InvoiceNo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Date")>  _
        Public Property Header_Date() As String
            Get
                Return CType(Me("Header_Date"),String)
            End Get
            Set
                Me("Header_Date") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Due Date")>  _
        Public Property Header_DueDate() As String
            Get
                Return CType(Me("Header_DueDate"),String)
            End Get
            Set
                Me("Header_DueDate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Subtotal")>  _
        Public Property Footer_Subtotal() As String
            Get
                Return CType(Me("Footer_Subtotal"),String)
            End Get
            Set
                Me("Footer_Subtotal") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Total")>  _
        Public Property Footer_Total() As String
            Get
                Return CType(Me("Footer_Total"),String)
            End Get
            Set
                Me("Footer_Total") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Sellers Estimate Reference")>  _
        Public Property Footer_NarrationWhileConvertingEstimateToInvoice() As String
            Get
                Return CType(Me("Footer_NarrationWhileConvertingEstimateToInvoice"),String)
            End Get
            Set
                Me("Footer_NarrationWhileConvertingEstimateToInvoice") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Buyers Purchase Order Reference")>  _
        Public Property Footer_NarrationWhileConvertingPOToPurchase() As String
            Get
                Return CType(Me("Footer_NarrationWhileConvertingPOToPurchase"),String)
            End Get
            Set
                Me("Footer_NarrationWhileConvertingPOToPurchase") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property TransactionSettings_DefaultAccountForCreatingInvoice() As String
            Get
                Return CType(Me("TransactionSettings_DefaultAccountForCreatingInvoice"),String)
            End Get
            Set
                Me("TransactionSettings_DefaultAccountForCreatingInvoice") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property TransactionSettings_DefaultWarehouseForCreatingInvoice() As String
            Get
                Return CType(Me("TransactionSettings_DefaultWarehouseForCreatingInvoice"),String)
            End Get
            Set
                Me("TransactionSettings_DefaultWarehouseForCreatingInvoice") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property TransactionSettings_StartWithFocusOnItems() As Boolean
            Get
                Return CType(Me("TransactionSettings_StartWithFocusOnItems"),Boolean)
            End Get
            Set
                Me("TransactionSettings_StartWithFocusOnItems") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property TransactionSettings_DisplayPOSCashTender() As Boolean
            Get
                Return CType(Me("TransactionSettings_DisplayPOSCashTender"),Boolean)
            End Get
            Set
                Me("TransactionSettings_DisplayPOSCashTender") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ItemTable_IncludeServiceUnitsInTotalQuantity() As Boolean
            Get
                Return CType(Me("ItemTable_IncludeServiceUnitsInTotalQuantity"),Boolean)
            End Get
            Set
                Me("ItemTable_IncludeServiceUnitsInTotalQuantity") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property TransactionSettings_EnablePartyWiseItemRate() As Boolean
            Get
                Return CType(Me("TransactionSettings_EnablePartyWiseItemRate"),Boolean)
            End Get
            Set
                Me("TransactionSettings_EnablePartyWiseItemRate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Hi"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"We have attached debit note for your reference."& _ 
            "")>  _
        Public Property Email_DebitNoteTemplate() As String
            Get
                Return CType(Me("Email_DebitNoteTemplate"),String)
            End Get
            Set
                Me("Email_DebitNoteTemplate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Hi"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"We have attached credit note for your reference."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"Once agai"& _ 
            "n, thank you for your business. If you have any questions, just drop us an email o"& _ 
            "r call us. ")>  _
        Public Property Email_CreditNoteTemplate() As String
            Get
                Return CType(Me("Email_CreditNoteTemplate"),String)
            End Get
            Set
                Me("Email_CreditNoteTemplate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property TemplateSettings_CSSHeader() As String
            Get
                Return CType(Me("TemplateSettings_CSSHeader"),String)
            End Get
            Set
                Me("TemplateSettings_CSSHeader") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property TemplateSettings_CSSItemTable() As String
            Get
                Return CType(Me("TemplateSettings_CSSItemTable"),String)
            End Get
            Set
                Me("TemplateSettings_CSSItemTable") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property PrinterSettings_HeaderFooterBlank() As Boolean
            Get
                Return CType(Me("PrinterSettings_HeaderFooterBlank"),Boolean)
            End Get
            Set
                Me("PrinterSettings_HeaderFooterBlank") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property DisplayNarrationBuyerDetailsInTransactions() As Boolean
            Get
                Return CType(Me("DisplayNarrationBuyerDetailsInTransactions"),Boolean)
            End Get
            Set
                Me("DisplayNarrationBuyerDetailsInTransactions") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("India")>  _
        Public Property Country() As String
            Get
                Return CType(Me("Country"),String)
            End Get
            Set
                Me("Country") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("15")>  _
        Public Property Barcode_NoOfCharsInLine() As Integer
            Get
                Return CType(Me("Barcode_NoOfCharsInLine"),Integer)
            End Get
            Set
                Me("Barcode_NoOfCharsInLine") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Barcode_DisplayCatSubCat() As Boolean
            Get
                Return CType(Me("Barcode_DisplayCatSubCat"),Boolean)
            End Get
            Set
                Me("Barcode_DisplayCatSubCat") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Barcode_DisplayItemDesc() As Boolean
            Get
                Return CType(Me("Barcode_DisplayItemDesc"),Boolean)
            End Get
            Set
                Me("Barcode_DisplayItemDesc") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2173, 236")>  _
        Public Property Cheque_AcPayee() As Global.System.Drawing.Point
            Get
                Return CType(Me("Cheque_AcPayee"),Global.System.Drawing.Point)
            End Get
            Set
                Me("Cheque_AcPayee") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property IncludeOpeningBalanceInTrialBalanceLedgerReport() As Boolean
            Get
                Return CType(Me("IncludeOpeningBalanceInTrialBalanceLedgerReport"),Boolean)
            End Get
            Set
                Me("IncludeOpeningBalanceInTrialBalanceLedgerReport") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("750, 250")>  _
        Public Property EnvelopPrintingEnvelopSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("EnvelopPrintingEnvelopSize"),Global.System.Drawing.Size)
            End Get
            Set
                Me("EnvelopPrintingEnvelopSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property EnvelopPrintingToPrint() As Boolean
            Get
                Return CType(Me("EnvelopPrintingToPrint"),Boolean)
            End Get
            Set
                Me("EnvelopPrintingToPrint") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100, 20")>  _
        Public Property EnvelopPrintingToLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("EnvelopPrintingToLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("EnvelopPrintingToLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property TransactionSetting_MfgJurnalRatePreference() As Boolean
            Get
                Return CType(Me("TransactionSetting_MfgJurnalRatePreference"),Boolean)
            End Get
            Set
                Me("TransactionSetting_MfgJurnalRatePreference") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("08/22/2018 16:45:00")>  _
        Public Property FAA_LastDeviceApiCallDate() As Date
            Get
                Return CType(Me("FAA_LastDeviceApiCallDate"),Date)
            End Get
            Set
                Me("FAA_LastDeviceApiCallDate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Transactionsettings_FetchPurchaseRateWhileConvertingPurchaseToSale() As Boolean
            Get
                Return CType(Me("Transactionsettings_FetchPurchaseRateWhileConvertingPurchaseToSale"),Boolean)
            End Get
            Set
                Me("Transactionsettings_FetchPurchaseRateWhileConvertingPurchaseToSale") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ItemTable_EnableBatchExpiry() As Boolean
            Get
                Return CType(Me("ItemTable_EnableBatchExpiry"),Boolean)
            End Get
            Set
                Me("ItemTable_EnableBatchExpiry") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("dd/MM/yyyy")>  _
        Public Property ItemTable_MfgDateFormat() As String
            Get
                Return CType(Me("ItemTable_MfgDateFormat"),String)
            End Get
            Set
                Me("ItemTable_MfgDateFormat") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("MM/yyyy")>  _
        Public Property ItemTable_ExpDateFormat() As String
            Get
                Return CType(Me("ItemTable_ExpDateFormat"),String)
            End Get
            Set
                Me("ItemTable_ExpDateFormat") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ItemTable_DisplayBrand() As Boolean
            Get
                Return CType(Me("ItemTable_DisplayBrand"),Boolean)
            End Get
            Set
                Me("ItemTable_DisplayBrand") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ItemTable_DisplayMfgDate() As Boolean
            Get
                Return CType(Me("ItemTable_DisplayMfgDate"),Boolean)
            End Get
            Set
                Me("ItemTable_DisplayMfgDate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ItemTable_DisplayExpDate() As Boolean
            Get
                Return CType(Me("ItemTable_DisplayExpDate"),Boolean)
            End Get
            Set
                Me("ItemTable_DisplayExpDate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Batch")>  _
        Public Property ItemTable_BatchLabel() As String
            Get
                Return CType(Me("ItemTable_BatchLabel"),String)
            End Get
            Set
                Me("ItemTable_BatchLabel") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Brand")>  _
        Public Property ItemTable_BrandLabel() As String
            Get
                Return CType(Me("ItemTable_BrandLabel"),String)
            End Get
            Set
                Me("ItemTable_BrandLabel") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Mfg Date")>  _
        Public Property ItemTable_MfgDateLabel() As String
            Get
                Return CType(Me("ItemTable_MfgDateLabel"),String)
            End Get
            Set
                Me("ItemTable_MfgDateLabel") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Exp Date")>  _
        Public Property ItemTable_ExpDateLabel() As String
            Get
                Return CType(Me("ItemTable_ExpDateLabel"),String)
            End Get
            Set
                Me("ItemTable_ExpDateLabel") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ItemTable_DisplaySize() As Boolean
            Get
                Return CType(Me("ItemTable_DisplaySize"),Boolean)
            End Get
            Set
                Me("ItemTable_DisplaySize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ItemTable_DisplaySerial() As Boolean
            Get
                Return CType(Me("ItemTable_DisplaySerial"),Boolean)
            End Get
            Set
                Me("ItemTable_DisplaySerial") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ItemTable_DisplayWeight() As Boolean
            Get
                Return CType(Me("ItemTable_DisplayWeight"),Boolean)
            End Get
            Set
                Me("ItemTable_DisplayWeight") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ItemTable_DisplayHeight() As Boolean
            Get
                Return CType(Me("ItemTable_DisplayHeight"),Boolean)
            End Get
            Set
                Me("ItemTable_DisplayHeight") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ItemTable_DisplayCount() As Boolean
            Get
                Return CType(Me("ItemTable_DisplayCount"),Boolean)
            End Get
            Set
                Me("ItemTable_DisplayCount") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Size")>  _
        Public Property ItemTable_SizeLabel() As String
            Get
                Return CType(Me("ItemTable_SizeLabel"),String)
            End Get
            Set
                Me("ItemTable_SizeLabel") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Sr. No.")>  _
        Public Property ItemTable_SerialLabel() As String
            Get
                Return CType(Me("ItemTable_SerialLabel"),String)
            End Get
            Set
                Me("ItemTable_SerialLabel") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Weight")>  _
        Public Property ItemTable_WeightLabel() As String
            Get
                Return CType(Me("ItemTable_WeightLabel"),String)
            End Get
            Set
                Me("ItemTable_WeightLabel") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Height")>  _
        Public Property ItemTable_HeightLabel() As String
            Get
                Return CType(Me("ItemTable_HeightLabel"),String)
            End Get
            Set
                Me("ItemTable_HeightLabel") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Count")>  _
        Public Property ItemTable_CountLabel() As String
            Get
                Return CType(Me("ItemTable_CountLabel"),String)
            End Get
            Set
                Me("ItemTable_CountLabel") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("300")>  _
        Public Property ItemTable_DescriptionWidth() As Integer
            Get
                Return CType(Me("ItemTable_DescriptionWidth"),Integer)
            End Get
            Set
                Me("ItemTable_DescriptionWidth") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Barcode")>  _
        Public Property ItemTable_BarcodeLabel() As String
            Get
                Return CType(Me("ItemTable_BarcodeLabel"),String)
            End Get
            Set
                Me("ItemTable_BarcodeLabel") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property DropBox_Email() As String
            Get
                Return CType(Me("DropBox_Email"),String)
            End Get
            Set
                Me("DropBox_Email") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Remarks")>  _
        Public Property Footer_Remarks() As String
            Get
                Return CType(Me("Footer_Remarks"),String)
            End Get
            Set
                Me("Footer_Remarks") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property DisplayReportsWithAlternatingColorRows() As Boolean
            Get
                Return CType(Me("DisplayReportsWithAlternatingColorRows"),Boolean)
            End Get
            Set
                Me("DisplayReportsWithAlternatingColorRows") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property MessagePassword() As String
            Get
                Return CType(Me("MessagePassword"),String)
            End Get
            Set
                Me("MessagePassword") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("INDIA")>  _
        Public Property MessageCountry() As String
            Get
                Return CType(Me("MessageCountry"),String)
            End Get
            Set
                Me("MessageCountry") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Default (A4 / A5)")>  _
        Public Property InvoicePageType() As String
            Get
                Return CType(Me("InvoicePageType"),String)
            End Get
            Set
                Me("InvoicePageType") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("224, 224, 224")>  _
        Public Property TemplateSettings_BGColor() As Global.System.Drawing.Color
            Get
                Return CType(Me("TemplateSettings_BGColor"),Global.System.Drawing.Color)
            End Get
            Set
                Me("TemplateSettings_BGColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property TemplateSettings_FGColor() As Global.System.Drawing.Color
            Get
                Return CType(Me("TemplateSettings_FGColor"),Global.System.Drawing.Color)
            End Get
            Set
                Me("TemplateSettings_FGColor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Footer_DisplayAuthSignInNextLine() As Boolean
            Get
                Return CType(Me("Footer_DisplayAuthSignInNextLine"),Boolean)
            End Get
            Set
                Me("Footer_DisplayAuthSignInNextLine") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Transactionsettings_SearchByPhnoInCashInvoice() As Boolean
            Get
                Return CType(Me("Transactionsettings_SearchByPhnoInCashInvoice"),Boolean)
            End Get
            Set
                Me("Transactionsettings_SearchByPhnoInCashInvoice") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property eWayBillFromPinCode() As String
            Get
                Return CType(Me("eWayBillFromPinCode"),String)
            End Get
            Set
                Me("eWayBillFromPinCode") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property Barcode_LabelHeight() As String
            Get
                Return CType(Me("Barcode_LabelHeight"),String)
            End Get
            Set
                Me("Barcode_LabelHeight") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property Barcode_LabelWidth() As String
            Get
                Return CType(Me("Barcode_LabelWidth"),String)
            End Get
            Set
                Me("Barcode_LabelWidth") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("600")>  _
        Public Property Barcode_Dpi() As String
            Get
                Return CType(Me("Barcode_Dpi"),String)
            End Get
            Set
                Me("Barcode_Dpi") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property MandatePlaceOfSupply() As Boolean
            Get
                Return CType(Me("MandatePlaceOfSupply"),Boolean)
            End Get
            Set
                Me("MandatePlaceOfSupply") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Time Stamp")>  _
        Public Property Header_TimeStamp() As String
            Get
                Return CType(Me("Header_TimeStamp"),String)
            End Get
            Set
                Me("Header_TimeStamp") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property DisplayTimeStamp() As Boolean
            Get
                Return CType(Me("DisplayTimeStamp"),Boolean)
            End Get
            Set
                Me("DisplayTimeStamp") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Barcode_DisplayCustomizeText() As Boolean
            Get
                Return CType(Me("Barcode_DisplayCustomizeText"),Boolean)
            End Get
            Set
                Me("Barcode_DisplayCustomizeText") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Barcode_CustomizeText() As String
            Get
                Return CType(Me("Barcode_CustomizeText"),String)
            End Get
            Set
                Me("Barcode_CustomizeText") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property DisplayItemInfoPanel() As Boolean
            Get
                Return CType(Me("DisplayItemInfoPanel"),Boolean)
            End Get
            Set
                Me("DisplayItemInfoPanel") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property UseAccountMasterDetails() As Boolean
            Get
                Return CType(Me("UseAccountMasterDetails"),Boolean)
            End Get
            Set
                Me("UseAccountMasterDetails") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property cheque_PrinterCustomDpi() As Boolean
            Get
                Return CType(Me("cheque_PrinterCustomDpi"),Boolean)
            End Get
            Set
                Me("cheque_PrinterCustomDpi") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("600")>  _
        Public Property cheque_DPI() As Integer
            Get
                Return CType(Me("cheque_DPI"),Integer)
            End Get
            Set
                Me("cheque_DPI") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
        Public Property cheque_PrinterAdjustment() As Global.System.Drawing.Point
            Get
                Return CType(Me("cheque_PrinterAdjustment"),Global.System.Drawing.Point)
            End Get
            Set
                Me("cheque_PrinterAdjustment") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("122")>  _
        Public Property cheque_GapBwDates() As Integer
            Get
                Return CType(Me("cheque_GapBwDates"),Integer)
            End Get
            Set
                Me("cheque_GapBwDates") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property cheque_isFirstTimeSetting() As Boolean
            Get
                Return CType(Me("cheque_isFirstTimeSetting"),Boolean)
            End Get
            Set
                Me("cheque_isFirstTimeSetting") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Barcode_CustomDpi() As Boolean
            Get
                Return CType(Me("Barcode_CustomDpi"),Boolean)
            End Get
            Set
                Me("Barcode_CustomDpi") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property EnvelopePrintingPrintFromBlock() As Boolean
            Get
                Return CType(Me("EnvelopePrintingPrintFromBlock"),Boolean)
            End Get
            Set
                Me("EnvelopePrintingPrintFromBlock") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property EnvelopePrintingPrintCompanyLogo() As Boolean
            Get
                Return CType(Me("EnvelopePrintingPrintCompanyLogo"),Boolean)
            End Get
            Set
                Me("EnvelopePrintingPrintCompanyLogo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1875, 125")>  _
        Public Property EnvelopePrintingFromBlockCoordinates() As Global.System.Drawing.Point
            Get
                Return CType(Me("EnvelopePrintingFromBlockCoordinates"),Global.System.Drawing.Point)
            End Get
            Set
                Me("EnvelopePrintingFromBlockCoordinates") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("3125, 125")>  _
        Public Property EnvelopePrintingCompanyLogoBlockCoordinates() As Global.System.Drawing.Point
            Get
                Return CType(Me("EnvelopePrintingCompanyLogoBlockCoordinates"),Global.System.Drawing.Point)
            End Get
            Set
                Me("EnvelopePrintingCompanyLogoBlockCoordinates") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("600")>  _
        Public Property EnvelopePrintingDPI() As Integer
            Get
                Return CType(Me("EnvelopePrintingDPI"),Integer)
            End Get
            Set
                Me("EnvelopePrintingDPI") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")>  _
        Public Property EnvelopePrintingPrinterAdjustment() As Global.System.Drawing.Point
            Get
                Return CType(Me("EnvelopePrintingPrinterAdjustment"),Global.System.Drawing.Point)
            End Get
            Set
                Me("EnvelopePrintingPrinterAdjustment") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property EnvelopePrintingCustomDPI() As Boolean
            Get
                Return CType(Me("EnvelopePrintingCustomDPI"),Boolean)
            End Get
            Set
                Me("EnvelopePrintingCustomDPI") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2100")>  _
        Public Property EnvelopePrintingPaperWidth() As Integer
            Get
                Return CType(Me("EnvelopePrintingPaperWidth"),Integer)
            End Get
            Set
                Me("EnvelopePrintingPaperWidth") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("3600")>  _
        Public Property EnvelopePrintingPaperHeight() As Integer
            Get
                Return CType(Me("EnvelopePrintingPaperHeight"),Integer)
            End Get
            Set
                Me("EnvelopePrintingPaperHeight") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property MessageApiURL() As String
            Get
                Return CType(Me("MessageApiURL"),String)
            End Get
            Set
                Me("MessageApiURL") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property MessageUserName() As String
            Get
                Return CType(Me("MessageUserName"),String)
            End Get
            Set
                Me("MessageUserName") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property MessageAPIKeyTag() As String
            Get
                Return CType(Me("MessageAPIKeyTag"),String)
            End Get
            Set
                Me("MessageAPIKeyTag") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property MessageUserNameTag() As String
            Get
                Return CType(Me("MessageUserNameTag"),String)
            End Get
            Set
                Me("MessageUserNameTag") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property MessagePasswordTag() As String
            Get
                Return CType(Me("MessagePasswordTag"),String)
            End Get
            Set
                Me("MessagePasswordTag") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property MessageSenderIDTag() As String
            Get
                Return CType(Me("MessageSenderIDTag"),String)
            End Get
            Set
                Me("MessageSenderIDTag") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property MessageMobileTag() As String
            Get
                Return CType(Me("MessageMobileTag"),String)
            End Get
            Set
                Me("MessageMobileTag") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property MessageMessageTag() As String
            Get
                Return CType(Me("MessageMessageTag"),String)
            End Get
            Set
                Me("MessageMessageTag") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property MessageCustom1Tag() As String
            Get
                Return CType(Me("MessageCustom1Tag"),String)
            End Get
            Set
                Me("MessageCustom1Tag") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property MessageCustom1() As String
            Get
                Return CType(Me("MessageCustom1"),String)
            End Get
            Set
                Me("MessageCustom1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property MessageCustom2Tag() As String
            Get
                Return CType(Me("MessageCustom2Tag"),String)
            End Get
            Set
                Me("MessageCustom2Tag") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property MessageCustom2() As String
            Get
                Return CType(Me("MessageCustom2"),String)
            End Get
            Set
                Me("MessageCustom2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property MessageCustom3Tag() As String
            Get
                Return CType(Me("MessageCustom3Tag"),String)
            End Get
            Set
                Me("MessageCustom3Tag") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property MessageCustom3() As String
            Get
                Return CType(Me("MessageCustom3"),String)
            End Get
            Set
                Me("MessageCustom3") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("91")>  _
        Public Property MessageCountryCode() As String
            Get
                Return CType(Me("MessageCountryCode"),String)
            End Get
            Set
                Me("MessageCountryCode") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property MessageUseCountryCode() As Boolean
            Get
                Return CType(Me("MessageUseCountryCode"),Boolean)
            End Get
            Set
                Me("MessageUseCountryCode") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property MessageUrlEncoder() As Boolean
            Get
                Return CType(Me("MessageUrlEncoder"),Boolean)
            End Get
            Set
                Me("MessageUrlEncoder") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property EwayAccessTokenExpiryTime() As String
            Get
                Return CType(Me("EwayAccessTokenExpiryTime"),String)
            End Get
            Set
                Me("EwayAccessTokenExpiryTime") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property EwayAccessToken() As String
            Get
                Return CType(Me("EwayAccessToken"),String)
            End Get
            Set
                Me("EwayAccessToken") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property EwayUserName() As String
            Get
                Return CType(Me("EwayUserName"),String)
            End Get
            Set
                Me("EwayUserName") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property EwayPassword() As String
            Get
                Return CType(Me("EwayPassword"),String)
            End Get
            Set
                Me("EwayPassword") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SearchGSTINCurrentDate() As Date
            Get
                Return CType(Me("SearchGSTINCurrentDate"),Date)
            End Get
            Set
                Me("SearchGSTINCurrentDate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property SearchGSTINCurrentCount() As Integer
            Get
                Return CType(Me("SearchGSTINCurrentCount"),Integer)
            End Get
            Set
                Me("SearchGSTINCurrentCount") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property dtNepaliDate() As Global.System.Data.DataTable
            Get
                Return CType(Me("dtNepaliDate"),Global.System.Data.DataTable)
            End Get
            Set
                Me("dtNepaliDate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property upiPayeeAddress() As String
            Get
                Return CType(Me("upiPayeeAddress"),String)
            End Get
            Set
                Me("upiPayeeAddress") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property upiAccountType() As String
            Get
                Return CType(Me("upiAccountType"),String)
            End Get
            Set
                Me("upiAccountType") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property upiStatus() As Boolean
            Get
                Return CType(Me("upiStatus"),Boolean)
            End Get
            Set
                Me("upiStatus") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property onlinePartialPayment() As Boolean
            Get
                Return CType(Me("onlinePartialPayment"),Boolean)
            End Get
            Set
                Me("onlinePartialPayment") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property CustomLabel_NoOfColumn() As Integer
            Get
                Return CType(Me("CustomLabel_NoOfColumn"),Integer)
            End Get
            Set
                Me("CustomLabel_NoOfColumn") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property CustomLabel_NoOfRows() As Integer
            Get
                Return CType(Me("CustomLabel_NoOfRows"),Integer)
            End Get
            Set
                Me("CustomLabel_NoOfRows") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property CustomLabel_GapColumn() As Integer
            Get
                Return CType(Me("CustomLabel_GapColumn"),Integer)
            End Get
            Set
                Me("CustomLabel_GapColumn") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property CustomLabel_GapRows() As Integer
            Get
                Return CType(Me("CustomLabel_GapRows"),Integer)
            End Get
            Set
                Me("CustomLabel_GapRows") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property CustomLabel_LeftMargin() As Integer
            Get
                Return CType(Me("CustomLabel_LeftMargin"),Integer)
            End Get
            Set
                Me("CustomLabel_LeftMargin") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property CustomLabel_TopMargin() As Integer
            Get
                Return CType(Me("CustomLabel_TopMargin"),Integer)
            End Get
            Set
                Me("CustomLabel_TopMargin") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("500")>  _
        Public Property CustomLabel_LabelWidth() As Integer
            Get
                Return CType(Me("CustomLabel_LabelWidth"),Integer)
            End Get
            Set
                Me("CustomLabel_LabelWidth") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("500")>  _
        Public Property CustomLabel_LabelHeight() As Integer
            Get
                Return CType(Me("CustomLabel_LabelHeight"),Integer)
            End Get
            Set
                Me("CustomLabel_LabelHeight") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property CustomLabel_NoOfCharsInLine() As Integer
            Get
                Return CType(Me("CustomLabel_NoOfCharsInLine"),Integer)
            End Get
            Set
                Me("CustomLabel_NoOfCharsInLine") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("600")>  _
        Public Property CustomLabel_Dpi() As String
            Get
                Return CType(Me("CustomLabel_Dpi"),String)
            End Get
            Set
                Me("CustomLabel_Dpi") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property CustomLabel_CustomDpi() As Boolean
            Get
                Return CType(Me("CustomLabel_CustomDpi"),Boolean)
            End Get
            Set
                Me("CustomLabel_CustomDpi") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Microsoft Sans Serif, 9.75pt")>  _
        Public Property CustomLabel_Font_1() As Global.System.Drawing.Font
            Get
                Return CType(Me("CustomLabel_Font_1"),Global.System.Drawing.Font)
            End Get
            Set
                Me("CustomLabel_Font_1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Microsoft Sans Serif, 9.75pt")>  _
        Public Property CustomLabel_Font_2() As Global.System.Drawing.Font
            Get
                Return CType(Me("CustomLabel_Font_2"),Global.System.Drawing.Font)
            End Get
            Set
                Me("CustomLabel_Font_2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Microsoft Sans Serif, 9.75pt")>  _
        Public Property CustomLabel_Font_3() As Global.System.Drawing.Font
            Get
                Return CType(Me("CustomLabel_Font_3"),Global.System.Drawing.Font)
            End Get
            Set
                Me("CustomLabel_Font_3") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property CustomLabel_ForeColor_1() As Global.System.Drawing.Color
            Get
                Return CType(Me("CustomLabel_ForeColor_1"),Global.System.Drawing.Color)
            End Get
            Set
                Me("CustomLabel_ForeColor_1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property CustomLabel_ForeColor_2() As Global.System.Drawing.Color
            Get
                Return CType(Me("CustomLabel_ForeColor_2"),Global.System.Drawing.Color)
            End Get
            Set
                Me("CustomLabel_ForeColor_2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property CustomLabel_ForeColor_3() As Global.System.Drawing.Color
            Get
                Return CType(Me("CustomLabel_ForeColor_3"),Global.System.Drawing.Color)
            End Get
            Set
                Me("CustomLabel_ForeColor_3") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property UseLastStateNameInAddressForGstStateCode() As Boolean
            Get
                Return CType(Me("UseLastStateNameInAddressForGstStateCode"),Boolean)
            End Get
            Set
                Me("UseLastStateNameInAddressForGstStateCode") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property TransactionSettings_AllowAdminToModifySubTotal() As Boolean
            Get
                Return CType(Me("TransactionSettings_AllowAdminToModifySubTotal"),Boolean)
            End Get
            Set
                Me("TransactionSettings_AllowAdminToModifySubTotal") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property TransactionSettings_DefaultSalesAccount() As String
            Get
                Return CType(Me("TransactionSettings_DefaultSalesAccount"),String)
            End Get
            Set
                Me("TransactionSettings_DefaultSalesAccount") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property BkWebLastUpdatedDb() As String
            Get
                Return CType(Me("BkWebLastUpdatedDb"),String)
            End Get
            Set
                Me("BkWebLastUpdatedDb") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property BkWebConnectionStatus() As Boolean
            Get
                Return CType(Me("BkWebConnectionStatus"),Boolean)
            End Get
            Set
                Me("BkWebConnectionStatus") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property UseBatchColumnAsBarcode() As Boolean
            Get
                Return CType(Me("UseBatchColumnAsBarcode"),Boolean)
            End Get
            Set
                Me("UseBatchColumnAsBarcode") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property showBatchExpiryAsDescription() As Boolean
            Get
                Return CType(Me("showBatchExpiryAsDescription"),Boolean)
            End Get
            Set
                Me("showBatchExpiryAsDescription") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property TransactionSettings_DisplayZeroRateZeroQtyWarning() As Boolean
            Get
                Return CType(Me("TransactionSettings_DisplayZeroRateZeroQtyWarning"),Boolean)
            End Get
            Set
                Me("TransactionSettings_DisplayZeroRateZeroQtyWarning") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ItemTable_DisplayItemImage() As Boolean
            Get
                Return CType(Me("ItemTable_DisplayItemImage"),Boolean)
            End Get
            Set
                Me("ItemTable_DisplayItemImage") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ItemTable_DisplayRatePer() As Boolean
            Get
                Return CType(Me("ItemTable_DisplayRatePer"),Boolean)
            End Get
            Set
                Me("ItemTable_DisplayRatePer") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("None")>  _
        Public Property onlinePaymentMode() As String
            Get
                Return CType(Me("onlinePaymentMode"),String)
            End Get
            Set
                Me("onlinePaymentMode") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property onlinePaymentUserId() As String
            Get
                Return CType(Me("onlinePaymentUserId"),String)
            End Get
            Set
                Me("onlinePaymentUserId") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property onlinePaymentPassword() As String
            Get
                Return CType(Me("onlinePaymentPassword"),String)
            End Get
            Set
                Me("onlinePaymentPassword") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property onlinePaymentPartialPayment() As Boolean
            Get
                Return CType(Me("onlinePaymentPartialPayment"),Boolean)
            End Get
            Set
                Me("onlinePaymentPartialPayment") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property onlinePaymentPreferredMode() As Boolean
            Get
                Return CType(Me("onlinePaymentPreferredMode"),Boolean)
            End Get
            Set
                Me("onlinePaymentPreferredMode") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property onlinePaymentDefaultBankAcc() As String
            Get
                Return CType(Me("onlinePaymentDefaultBankAcc"),String)
            End Get
            Set
                Me("onlinePaymentDefaultBankAcc") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property onlinePaymentDefaultExpenseAcc() As String
            Get
                Return CType(Me("onlinePaymentDefaultExpenseAcc"),String)
            End Get
            Set
                Me("onlinePaymentDefaultExpenseAcc") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Received in Good Condition")>  _
        Public Property Footer_DeliveryChallanFooter() As String
            Get
                Return CType(Me("Footer_DeliveryChallanFooter"),String)
            End Get
            Set
                Me("Footer_DeliveryChallanFooter") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property TrasactionSettings_UsePasswordForDeleting() As Boolean
            Get
                Return CType(Me("TrasactionSettings_UsePasswordForDeleting"),Boolean)
            End Get
            Set
                Me("TrasactionSettings_UsePasswordForDeleting") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property TransactionSettings_PasswordForDeletingTransaction() As String
            Get
                Return CType(Me("TransactionSettings_PasswordForDeletingTransaction"),String)
            End Get
            Set
                Me("TransactionSettings_PasswordForDeletingTransaction") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property loadLanguage() As String
            Get
                Return CType(Me("loadLanguage"),String)
            End Get
            Set
                Me("loadLanguage") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("6.0.0")>  _
        Public Property existingVersion() As String
            Get
                Return CType(Me("existingVersion"),String)
            End Get
            Set
                Me("existingVersion") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("English")>  _
        Public Property languageToLoad() As String
            Get
                Return CType(Me("languageToLoad"),String)
            End Get
            Set
                Me("languageToLoad") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property dtLanguage() As Global.System.Data.DataTable
            Get
                Return CType(Me("dtLanguage"),Global.System.Data.DataTable)
            End Get
            Set
                Me("dtLanguage") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property isLanguageRightToLeft() As Boolean
            Get
                Return CType(Me("isLanguageRightToLeft"),Boolean)
            End Get
            Set
                Me("isLanguageRightToLeft") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property secondryLanguage() As String
            Get
                Return CType(Me("secondryLanguage"),String)
            End Get
            Set
                Me("secondryLanguage") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property syncMethod() As Integer
            Get
                Return CType(Me("syncMethod"),Integer)
            End Get
            Set
                Me("syncMethod") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property companyCity() As String
            Get
                Return CType(Me("companyCity"),String)
            End Get
            Set
                Me("companyCity") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property companyPincode() As String
            Get
                Return CType(Me("companyPincode"),String)
            End Get
            Set
                Me("companyPincode") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property eInvoiceAccessToken() As String
            Get
                Return CType(Me("eInvoiceAccessToken"),String)
            End Get
            Set
                Me("eInvoiceAccessToken") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property eInvoiceAccessTokenExpiryTime() As Date
            Get
                Return CType(Me("eInvoiceAccessTokenExpiryTime"),Date)
            End Get
            Set
                Me("eInvoiceAccessTokenExpiryTime") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property eInvoiceUserName() As String
            Get
                Return CType(Me("eInvoiceUserName"),String)
            End Get
            Set
                Me("eInvoiceUserName") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property eInvoicePassword() As String
            Get
                Return CType(Me("eInvoicePassword"),String)
            End Get
            Set
                Me("eInvoicePassword") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property companyState() As String
            Get
                Return CType(Me("companyState"),String)
            End Get
            Set
                Me("companyState") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property companyBusinessType() As String
            Get
                Return CType(Me("companyBusinessType"),String)
            End Get
            Set
                Me("companyBusinessType") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property isEInvoiceActive() As Boolean
            Get
                Return CType(Me("isEInvoiceActive"),Boolean)
            End Get
            Set
                Me("isEInvoiceActive") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property enableAuditTrail() As Boolean
            Get
                Return CType(Me("enableAuditTrail"),Boolean)
            End Get
            Set
                Me("enableAuditTrail") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ItemTable_DisplayFreeItemsSeparately() As String
            Get
                Return CType(Me("ItemTable_DisplayFreeItemsSeparately"),String)
            End Get
            Set
                Me("ItemTable_DisplayFreeItemsSeparately") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Free Qty")>  _
        Public Property ItemTable_FreeItems() As String
            Get
                Return CType(Me("ItemTable_FreeItems"),String)
            End Get
            Set
                Me("ItemTable_FreeItems") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ItemTable_enableMultiDiscount() As Boolean
            Get
                Return CType(Me("ItemTable_enableMultiDiscount"),Boolean)
            End Get
            Set
                Me("ItemTable_enableMultiDiscount") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ItemTable_displayMultipleDiscountInSingleColumn() As Boolean
            Get
                Return CType(Me("ItemTable_displayMultipleDiscountInSingleColumn"),Boolean)
            End Get
            Set
                Me("ItemTable_displayMultipleDiscountInSingleColumn") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Discount 1")>  _
        Public Property ItemTable_discount1() As String
            Get
                Return CType(Me("ItemTable_discount1"),String)
            End Get
            Set
                Me("ItemTable_discount1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Discount 2")>  _
        Public Property ItemTable_discount2() As String
            Get
                Return CType(Me("ItemTable_discount2"),String)
            End Get
            Set
                Me("ItemTable_discount2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Discount 3")>  _
        Public Property ItemTable_discount3() As String
            Get
                Return CType(Me("ItemTable_discount3"),String)
            End Get
            Set
                Me("ItemTable_discount3") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("80")>  _
        Public Property ItemTable_discount1ColumnSize() As Integer
            Get
                Return CType(Me("ItemTable_discount1ColumnSize"),Integer)
            End Get
            Set
                Me("ItemTable_discount1ColumnSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("80")>  _
        Public Property ItemTable_discount2ColumnSize() As Integer
            Get
                Return CType(Me("ItemTable_discount2ColumnSize"),Integer)
            End Get
            Set
                Me("ItemTable_discount2ColumnSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("80")>  _
        Public Property ItemTable_discount3ColumnSize() As Integer
            Get
                Return CType(Me("ItemTable_discount3ColumnSize"),Integer)
            End Get
            Set
                Me("ItemTable_discount3ColumnSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property TransactionSettings_enableMultiRate() As Boolean
            Get
                Return CType(Me("TransactionSettings_enableMultiRate"),Boolean)
            End Get
            Set
                Me("TransactionSettings_enableMultiRate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property TransactionSettings_enableRateType1() As Boolean
            Get
                Return CType(Me("TransactionSettings_enableRateType1"),Boolean)
            End Get
            Set
                Me("TransactionSettings_enableRateType1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property TransactionSettings_enableRateType2() As Boolean
            Get
                Return CType(Me("TransactionSettings_enableRateType2"),Boolean)
            End Get
            Set
                Me("TransactionSettings_enableRateType2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property TransactionSettings_enableRateType3() As Boolean
            Get
                Return CType(Me("TransactionSettings_enableRateType3"),Boolean)
            End Get
            Set
                Me("TransactionSettings_enableRateType3") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property TransactionSettings_enableRateType4() As Boolean
            Get
                Return CType(Me("TransactionSettings_enableRateType4"),Boolean)
            End Get
            Set
                Me("TransactionSettings_enableRateType4") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Customer")>  _
        Public Property TransactionSettings_lableRateType1() As String
            Get
                Return CType(Me("TransactionSettings_lableRateType1"),String)
            End Get
            Set
                Me("TransactionSettings_lableRateType1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Distributor")>  _
        Public Property TransactionSettings_lableRateType2() As String
            Get
                Return CType(Me("TransactionSettings_lableRateType2"),String)
            End Get
            Set
                Me("TransactionSettings_lableRateType2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Retailer")>  _
        Public Property TransactionSettings_lableRateType3() As String
            Get
                Return CType(Me("TransactionSettings_lableRateType3"),String)
            End Get
            Set
                Me("TransactionSettings_lableRateType3") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Wholesaler")>  _
        Public Property TransactionSettings_lableRateType4() As String
            Get
                Return CType(Me("TransactionSettings_lableRateType4"),String)
            End Get
            Set
                Me("TransactionSettings_lableRateType4") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property TransactionSettings_enableQuickReceipt() As Boolean
            Get
                Return CType(Me("TransactionSettings_enableQuickReceipt"),Boolean)
            End Get
            Set
                Me("TransactionSettings_enableQuickReceipt") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property TransactionSettings_DisplayLowSalePriceWarning() As Boolean
            Get
                Return CType(Me("TransactionSettings_DisplayLowSalePriceWarning"),Boolean)
            End Get
            Set
                Me("TransactionSettings_DisplayLowSalePriceWarning") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ItemTable_DisplayTaxSummary() As Boolean
            Get
                Return CType(Me("ItemTable_DisplayTaxSummary"),Boolean)
            End Get
            Set
                Me("ItemTable_DisplayTaxSummary") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property TransactionSettings_EstimateSeries() As Boolean
            Get
                Return CType(Me("TransactionSettings_EstimateSeries"),Boolean)
            End Get
            Set
                Me("TransactionSettings_EstimateSeries") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("EST")>  _
        Public Property TransactionSettings_EstimateSeries_Prefix() As String
            Get
                Return CType(Me("TransactionSettings_EstimateSeries_Prefix"),String)
            End Get
            Set
                Me("TransactionSettings_EstimateSeries_Prefix") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0001")>  _
        Public Property TransactionSettings_EstimateSeries_NextNumber() As String
            Get
                Return CType(Me("TransactionSettings_EstimateSeries_NextNumber"),String)
            End Get
            Set
                Me("TransactionSettings_EstimateSeries_NextNumber") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property TransactionSettings_InvoiceSeries() As Boolean
            Get
                Return CType(Me("TransactionSettings_InvoiceSeries"),Boolean)
            End Get
            Set
                Me("TransactionSettings_InvoiceSeries") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("INV")>  _
        Public Property TransactionSettings_InvoiceSeries_Prefix() As String
            Get
                Return CType(Me("TransactionSettings_InvoiceSeries_Prefix"),String)
            End Get
            Set
                Me("TransactionSettings_InvoiceSeries_Prefix") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0001")>  _
        Public Property TransactionSettings_InvoiceSeries_NextNumber() As String
            Get
                Return CType(Me("TransactionSettings_InvoiceSeries_NextNumber"),String)
            End Get
            Set
                Me("TransactionSettings_InvoiceSeries_NextNumber") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property TransactionSettings_DeliveryChallanSeries() As Boolean
            Get
                Return CType(Me("TransactionSettings_DeliveryChallanSeries"),Boolean)
            End Get
            Set
                Me("TransactionSettings_DeliveryChallanSeries") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DC")>  _
        Public Property TransactionSettings_DeliveryChallanSeries_Prefix() As String
            Get
                Return CType(Me("TransactionSettings_DeliveryChallanSeries_Prefix"),String)
            End Get
            Set
                Me("TransactionSettings_DeliveryChallanSeries_Prefix") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0001")>  _
        Public Property TransactionSettings_DeliveryChallanSeries_NextNumber() As String
            Get
                Return CType(Me("TransactionSettings_DeliveryChallanSeries_NextNumber"),String)
            End Get
            Set
                Me("TransactionSettings_DeliveryChallanSeries_NextNumber") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property TransactionSettings_Receipt_IncomeSeries() As Boolean
            Get
                Return CType(Me("TransactionSettings_Receipt_IncomeSeries"),Boolean)
            End Get
            Set
                Me("TransactionSettings_Receipt_IncomeSeries") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("RCV")>  _
        Public Property TransactionSettings_Receipt_IncomeSeries_Prefix() As String
            Get
                Return CType(Me("TransactionSettings_Receipt_IncomeSeries_Prefix"),String)
            End Get
            Set
                Me("TransactionSettings_Receipt_IncomeSeries_Prefix") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0001")>  _
        Public Property TransactionSettings_Receipt_IncomeSeries_NextNumber() As String
            Get
                Return CType(Me("TransactionSettings_Receipt_IncomeSeries_NextNumber"),String)
            End Get
            Set
                Me("TransactionSettings_Receipt_IncomeSeries_NextNumber") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property TransactionSettings_SalesReturn_CreditNoteSeries() As Boolean
            Get
                Return CType(Me("TransactionSettings_SalesReturn_CreditNoteSeries"),Boolean)
            End Get
            Set
                Me("TransactionSettings_SalesReturn_CreditNoteSeries") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("SLR")>  _
        Public Property TransactionSettings_SalesReturn_CreditNoteSeries_Prefix() As String
            Get
                Return CType(Me("TransactionSettings_SalesReturn_CreditNoteSeries_Prefix"),String)
            End Get
            Set
                Me("TransactionSettings_SalesReturn_CreditNoteSeries_Prefix") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0001")>  _
        Public Property TransactionSettings_SalesReturn_CreditNoteSeries_NextNumber() As String
            Get
                Return CType(Me("TransactionSettings_SalesReturn_CreditNoteSeries_NextNumber"),String)
            End Get
            Set
                Me("TransactionSettings_SalesReturn_CreditNoteSeries_NextNumber") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property TransactionSettings_PurchaseOrderSeries() As Boolean
            Get
                Return CType(Me("TransactionSettings_PurchaseOrderSeries"),Boolean)
            End Get
            Set
                Me("TransactionSettings_PurchaseOrderSeries") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("PO")>  _
        Public Property TransactionSettings_PurchaseOrderSeries_Prefix() As String
            Get
                Return CType(Me("TransactionSettings_PurchaseOrderSeries_Prefix"),String)
            End Get
            Set
                Me("TransactionSettings_PurchaseOrderSeries_Prefix") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0001")>  _
        Public Property TransactionSettings_PurchaseOrderSeries_NextNumber() As String
            Get
                Return CType(Me("TransactionSettings_PurchaseOrderSeries_NextNumber"),String)
            End Get
            Set
                Me("TransactionSettings_PurchaseOrderSeries_NextNumber") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property TransactionSettings_PurchaseSeries() As Boolean
            Get
                Return CType(Me("TransactionSettings_PurchaseSeries"),Boolean)
            End Get
            Set
                Me("TransactionSettings_PurchaseSeries") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("PUR")>  _
        Public Property TransactionSettings_PurchaseSeries_Prefix() As String
            Get
                Return CType(Me("TransactionSettings_PurchaseSeries_Prefix"),String)
            End Get
            Set
                Me("TransactionSettings_PurchaseSeries_Prefix") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0001")>  _
        Public Property TransactionSettings_PurchaseSeries_NextNumber() As String
            Get
                Return CType(Me("TransactionSettings_PurchaseSeries_NextNumber"),String)
            End Get
            Set
                Me("TransactionSettings_PurchaseSeries_NextNumber") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property TransactionSettings_Payment_ExpenseSeries() As Boolean
            Get
                Return CType(Me("TransactionSettings_Payment_ExpenseSeries"),Boolean)
            End Get
            Set
                Me("TransactionSettings_Payment_ExpenseSeries") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("PAY")>  _
        Public Property TransactionSettings_Payment_ExpenseSeries_Prefix() As String
            Get
                Return CType(Me("TransactionSettings_Payment_ExpenseSeries_Prefix"),String)
            End Get
            Set
                Me("TransactionSettings_Payment_ExpenseSeries_Prefix") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0001")>  _
        Public Property TransactionSettings_Payment_ExpenseSeries_NextNumber() As String
            Get
                Return CType(Me("TransactionSettings_Payment_ExpenseSeries_NextNumber"),String)
            End Get
            Set
                Me("TransactionSettings_Payment_ExpenseSeries_NextNumber") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property TransactionSettings_PurchaseReturn_DebitNoteSeries() As Boolean
            Get
                Return CType(Me("TransactionSettings_PurchaseReturn_DebitNoteSeries"),Boolean)
            End Get
            Set
                Me("TransactionSettings_PurchaseReturn_DebitNoteSeries") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("PRR")>  _
        Public Property TransactionSettings_PurchaseReturn_DebitNoteSeries_Prefix() As String
            Get
                Return CType(Me("TransactionSettings_PurchaseReturn_DebitNoteSeries_Prefix"),String)
            End Get
            Set
                Me("TransactionSettings_PurchaseReturn_DebitNoteSeries_Prefix") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0001")>  _
        Public Property TransactionSettings_PurchaseReturn_DebitNoteSeries_NextNumber() As String
            Get
                Return CType(Me("TransactionSettings_PurchaseReturn_DebitNoteSeries_NextNumber"),String)
            End Get
            Set
                Me("TransactionSettings_PurchaseReturn_DebitNoteSeries_NextNumber") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property TransactionSettings_ManufacturingJournalSeries() As Boolean
            Get
                Return CType(Me("TransactionSettings_ManufacturingJournalSeries"),Boolean)
            End Get
            Set
                Me("TransactionSettings_ManufacturingJournalSeries") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("MFG")>  _
        Public Property TransactionSettings_ManufacturingJournalSeries_Prefix() As String
            Get
                Return CType(Me("TransactionSettings_ManufacturingJournalSeries_Prefix"),String)
            End Get
            Set
                Me("TransactionSettings_ManufacturingJournalSeries_Prefix") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0001")>  _
        Public Property TransactionSettings_ManufacturingJournalSeries_NextNumber() As String
            Get
                Return CType(Me("TransactionSettings_ManufacturingJournalSeries_NextNumber"),String)
            End Get
            Set
                Me("TransactionSettings_ManufacturingJournalSeries_NextNumber") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property TransactionSettings_Contra_BankingSeries() As Boolean
            Get
                Return CType(Me("TransactionSettings_Contra_BankingSeries"),Boolean)
            End Get
            Set
                Me("TransactionSettings_Contra_BankingSeries") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("CON")>  _
        Public Property TransactionSettings_Contra_BankingSeries_Prefix() As String
            Get
                Return CType(Me("TransactionSettings_Contra_BankingSeries_Prefix"),String)
            End Get
            Set
                Me("TransactionSettings_Contra_BankingSeries_Prefix") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0001")>  _
        Public Property TransactionSettings_Contra_BankingSeries_NextNumber() As String
            Get
                Return CType(Me("TransactionSettings_Contra_BankingSeries_NextNumber"),String)
            End Get
            Set
                Me("TransactionSettings_Contra_BankingSeries_NextNumber") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property TransactionSettings_InventoryAdjustmentSeries() As Boolean
            Get
                Return CType(Me("TransactionSettings_InventoryAdjustmentSeries"),Boolean)
            End Get
            Set
                Me("TransactionSettings_InventoryAdjustmentSeries") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("ADJ")>  _
        Public Property TransactionSettings_InventoryAdjustmentSeries_Prefix() As String
            Get
                Return CType(Me("TransactionSettings_InventoryAdjustmentSeries_Prefix"),String)
            End Get
            Set
                Me("TransactionSettings_InventoryAdjustmentSeries_Prefix") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0001")>  _
        Public Property TransactionSettings_InventoryAdjustmentSeries_NextNumber() As String
            Get
                Return CType(Me("TransactionSettings_InventoryAdjustmentSeries_NextNumber"),String)
            End Get
            Set
                Me("TransactionSettings_InventoryAdjustmentSeries_NextNumber") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property TransactionSettings_InventoryTransferSeries() As Boolean
            Get
                Return CType(Me("TransactionSettings_InventoryTransferSeries"),Boolean)
            End Get
            Set
                Me("TransactionSettings_InventoryTransferSeries") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("STK")>  _
        Public Property TransactionSettings_InventoryTransferSeries_Prefix() As String
            Get
                Return CType(Me("TransactionSettings_InventoryTransferSeries_Prefix"),String)
            End Get
            Set
                Me("TransactionSettings_InventoryTransferSeries_Prefix") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0001")>  _
        Public Property TransactionSettings_InventoryTransferSeries_NextNumber() As String
            Get
                Return CType(Me("TransactionSettings_InventoryTransferSeries_NextNumber"),String)
            End Get
            Set
                Me("TransactionSettings_InventoryTransferSeries_NextNumber") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property TransactionSettings_JournalSeries() As Boolean
            Get
                Return CType(Me("TransactionSettings_JournalSeries"),Boolean)
            End Get
            Set
                Me("TransactionSettings_JournalSeries") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("JRN")>  _
        Public Property TransactionSettings_JournalSeries_Prefix() As String
            Get
                Return CType(Me("TransactionSettings_JournalSeries_Prefix"),String)
            End Get
            Set
                Me("TransactionSettings_JournalSeries_Prefix") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0001")>  _
        Public Property TransactionSettings_JournalSeries_NextNumber() As String
            Get
                Return CType(Me("TransactionSettings_JournalSeries_NextNumber"),String)
            End Get
            Set
                Me("TransactionSettings_JournalSeries_NextNumber") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property SendAutomaticWhatsApp() As Boolean
            Get
                Return CType(Me("SendAutomaticWhatsApp"),Boolean)
            End Get
            Set
                Me("SendAutomaticWhatsApp") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property WhatsAppCountryCode() As String
            Get
                Return CType(Me("WhatsAppCountryCode"),String)
            End Get
            Set
                Me("WhatsAppCountryCode") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Enable_SingleSeries_For_Invoicing() As Boolean
            Get
                Return CType(Me("Enable_SingleSeries_For_Invoicing"),Boolean)
            End Get
            Set
                Me("Enable_SingleSeries_For_Invoicing") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property SingleSeries_Company_Key() As String
            Get
                Return CType(Me("SingleSeries_Company_Key"),String)
            End Get
            Set
                Me("SingleSeries_Company_Key") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Sales_SeriesName() As String
            Get
                Return CType(Me("Sales_SeriesName"),String)
            End Get
            Set
                Me("Sales_SeriesName") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property display_GCC_eInvoice_QRcode() As Boolean
            Get
                Return CType(Me("display_GCC_eInvoice_QRcode"),Boolean)
            End Get
            Set
                Me("display_GCC_eInvoice_QRcode") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Delivery Challan")>  _
        Public Property Header_delivery_challan() As String
            Get
                Return CType(Me("Header_delivery_challan"),String)
            End Get
            Set
                Me("Header_delivery_challan") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property LastOpenedCompanyKey() As String
            Get
                Return CType(Me("LastOpenedCompanyKey"),String)
            End Get
            Set
                Me("LastOpenedCompanyKey") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("3.1.4")>  _
        Public Property Misc_GstOfflineToolVersion() As String
            Get
                Return CType(Me("Misc_GstOfflineToolVersion"),String)
            End Get
            Set
                Me("Misc_GstOfflineToolVersion") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property ItemTable_BatchFilter() As String
            Get
                Return CType(Me("ItemTable_BatchFilter"),String)
            End Get
            Set
                Me("ItemTable_BatchFilter") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property TransactionSettings_ManufacturingTemplateNotToInclude() As String
            Get
                Return CType(Me("TransactionSettings_ManufacturingTemplateNotToInclude"),String)
            End Get
            Set
                Me("TransactionSettings_ManufacturingTemplateNotToInclude") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property TransactionSettings_SalespersonNotToDisplay() As String
            Get
                Return CType(Me("TransactionSettings_SalespersonNotToDisplay"),String)
            End Get
            Set
                Me("TransactionSettings_SalespersonNotToDisplay") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property sync_frequency() As Boolean
            Get
                Return CType(Me("sync_frequency"),Boolean)
            End Get
            Set
                Me("sync_frequency") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ItemTable_DisplayBatchInInvoice() As Boolean
            Get
                Return CType(Me("ItemTable_DisplayBatchInInvoice"),Boolean)
            End Get
            Set
                Me("ItemTable_DisplayBatchInInvoice") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ItemTable_DisplayBrandInInvoice() As Boolean
            Get
                Return CType(Me("ItemTable_DisplayBrandInInvoice"),Boolean)
            End Get
            Set
                Me("ItemTable_DisplayBrandInInvoice") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ItemTable_DisplayMfgDateInInvoice() As Boolean
            Get
                Return CType(Me("ItemTable_DisplayMfgDateInInvoice"),Boolean)
            End Get
            Set
                Me("ItemTable_DisplayMfgDateInInvoice") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ItemTable_DisplayExpDateInInvoice() As Boolean
            Get
                Return CType(Me("ItemTable_DisplayExpDateInInvoice"),Boolean)
            End Get
            Set
                Me("ItemTable_DisplayExpDateInInvoice") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ItemTable_DisplayWeightInInvoice() As Boolean
            Get
                Return CType(Me("ItemTable_DisplayWeightInInvoice"),Boolean)
            End Get
            Set
                Me("ItemTable_DisplayWeightInInvoice") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ItemTable_DisplayHeightInInvoice() As Boolean
            Get
                Return CType(Me("ItemTable_DisplayHeightInInvoice"),Boolean)
            End Get
            Set
                Me("ItemTable_DisplayHeightInInvoice") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ItemTable_DisplayCountInInvoice() As Boolean
            Get
                Return CType(Me("ItemTable_DisplayCountInInvoice"),Boolean)
            End Get
            Set
                Me("ItemTable_DisplayCountInInvoice") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.WindowsApplication1.My.MySettings
            Get
                Return Global.WindowsApplication1.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
