' Fills the debit-side account search box with account names from one group, picked by whether the
' form is a purchase order or an estimate, and sets the form caption and label to match.
Partial Public Class frmPurchaseSaleOrder
    Inherits System.Windows.Forms.Form

    Public Sub fillListBoxes()
        'populate list box of account names
        Dim db2 As AppDataHelper = New AppDataHelper
        Dim strArray(GlobalDefines.MAX_ACCOUNT_TYPE) As String
        Try
            db2.openDatabase("")
            If (orderTypePurchase = True) Then
                Me.Text = "Purchase Order"
                strArray(0) = ("Sundry Creditors")
                lblByDebit.Text = "Supplier/Creditor"
            Else
                Me.Text = "Estimate"
                strArray(0) = ("Sundry Debtors")
                lblByDebit.Text = "Customer/Debtor"
            End If
            strArray(1) = ("")
            ' getGroupList fills the name, phone and email lists, and the name list then becomes
            ' the autocomplete source.
            db2.getGroupList(strArray, accNameList, accPhoneList, accEmailList)
            cmbSearchByDebit1.AutoCompleteList = accNameList
        Catch ex As Exception
            Dim l As LogFile = New LogFile
            l.writeExceptionToLogFile(ex, GlobalDefines.convertToSecondryLanguage("1143") + vbNewLine + ex.Message + vbNewLine + GlobalDefines.convertToSecondryLanguage("1144"), _
                                      "Operation Failed")
        Finally
            ' Runs whether or not loading failed, so the connection opened above is always closed.
            db2.closeDatabase()
        End Try
    End Sub

End Class
