' Holds the form's load options and date-range strings, builds the designer controls when
' constructed, and on disposal releases the component container before the base form.
Partial Public Class frmDGAllAccountsNew
    Inherits System.Windows.Forms.Form

    Dim varDialogResult As Boolean = False
    Public givenSingleVIdToLoad As Integer = -1
    Public isDeliveryChallan As Boolean = False
    Dim keyboardClick As Boolean = False
    Public givenEmpIdToLoad As Integer = -1

    Dim begYr As String = "", endYr As String = ""
    Dim begDateStringForViewAllTransactions As String = "", endDateStringForViewAllTransactions As String = ""
    Dim begDateStringForAllAccounts As String = "", endDateStringForAllAccounts As String = ""
    Dim reportFormName As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only when disposing is True, so a finalizer-driven call
            ' leaves them alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This sits in Finally so the base form is disposed even if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
