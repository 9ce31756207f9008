' Handles the debit and credit account pickers on the import form. Choosing a voucher type sets
' which panels are visible, and for the two marketplace sales types it loads account lists through
' fillListBoxes. fillListBoxes fills parallel name, phone and email lists for each side, where
' index i in each list describes the same account. It then feeds the names to the two autocomplete
' boxes and may preselect an account. The BeforeDisplayingAutoComplete and itemExists handlers use
' those lists to match typed text against an account's name, phone or email.
Partial Public Class frmImportTransactions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens a fixed web address through AppReports.displayInIE when the link label is clicked.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim objAppReports As New AppReports
        objAppReports.displayInIE("https://www.youtube.com/watch?v=XXXXXXXXXXX")
        Return
    End Sub

    Private Sub cmbVoucherType_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbVoucherType.SelectedIndexChanged
        If cmbVoucherType.Text = "Inventory Item" Then
            Me.panelItemOptions.Visible = True
            lblExportItem.Visible = True
        Else
            Me.panelItemOptions.Visible = False
            lblExportItem.Visible = False
        End If
        ' For Amazon or Flipkart sales, the debit/credit panel is moved to a fixed spot, shown,
        ' and filled with "Sales" groups. Any other type clears both account boxes, so a hidden
        ' panel keeps no earlier selection.
        If cmbVoucherType.Text = "Amazon Sales" OrElse cmbVoucherType.Text = "Flipkart Sales" Then
            Me.lblDownloadExcel.Visible = False
            Me.pnlDebitCredit.Location = New Point(107, 212)
            Me.pnlDebitCredit.Visible = True
            fillListBoxes("Sales")
        Else
            Me.lblDownloadExcel.Visible = True
            Me.cmbSearchByDebit1.Text = ""
            Me.cmbSearchToCredit1.Text = ""
            Me.pnlDebitCredit.Visible = False
        End If
        Exit Sub
    End Sub

    ''' <summary>
    ''' Both account boxes share this handler and the LostFocus one. sender is typed as Object, so
    ''' BackColor is resolved late, at run time: yellow while a box has focus and white once it
    ''' loses it.
    ''' </summary>
    Private Sub control_GotFocus(sender As System.Object, e As System.EventArgs) Handles cmbSearchByDebit1.GotFocus, cmbSearchToCredit1.GotFocus
        sender.BackColor = Color.Yellow
        Exit Sub
    End Sub

    Private Sub control_LostFocus(sender As System.Object, e As System.EventArgs) Handles cmbSearchByDebit1.LostFocus, cmbSearchToCredit1.LostFocus
        sender.BackColor = Color.White
        Exit Sub
    End Sub

    ''' <summary>
    ''' Each array has MAX_ACCOUNT_TYPE + 1 slots. The "Sales Return" case writes up to index 24, so
    ''' MAX_ACCOUNT_TYPE must be at least 24 or an IndexOutOfRangeException is thrown. Each group
    ''' list ends with an empty-string entry, and the slots after it stay Nothing.
    ''' </summary>
    Private Sub fillListBoxes(ByRef v_type As String)
        Dim objAppData As New AppDataHelper
        Dim acTypes(GlobalDefines.MAX_ACCOUNT_TYPE) As String
        Dim acTypes2(GlobalDefines.MAX_ACCOUNT_TYPE) As String

        Try
            objAppData.openDatabase("")
            Select Case v_type
                Case "Sales"
                    acTypes(0) = "Cash-in-hand"
                    acTypes(1) = "Bank A/Cs"
                    acTypes(2) = "Sundry Debtors"
                    acTypes(3) = "Sundry Creditors"
                    acTypes(4) = "Indirect Expenses"
                    acTypes(5) = "Direct Expenses"
                    acTypes(6) = ""

                    acTypes2(0) = "Sales A/C"
                    acTypes2(1) = ""
                Case "Sales Return"
                    acTypes(0) = "Sales Return"
                    acTypes(1) = "Sundry Debtors"
                    acTypes(2) = "Sundry Creditors"
                    acTypes(3) = "Purchases A/C"
                    acTypes(4) = "Purchases Return"
                    acTypes(5) = "Sales A/C"
                    acTypes(6) = "Capital A/C"
                    acTypes(7) = "Direct Expenses"
                    acTypes(8) = "Indirect Expenses"
                    acTypes(9) = "Direct Income"
                    acTypes(10) = "Indirect Income"
                    acTypes(11) = "Current Assets"
                    acTypes(12) = "Current Liabilities"
                    acTypes(13) = "Misc. Expenses"
                    acTypes(14) = "Misc. Income"
                    acTypes(15) = "Loans (Liability)"
                    acTypes(16) = "Loans & Advances"
                    acTypes(17) = "Fixed Assets"
                    acTypes(18) = "Investments"
                    acTypes(19) = "Bank OD A/C"
                    acTypes(20) = "Deposits (Assets)"
                    acTypes(21) = "Provisions"
                    acTypes(22) = "Reserves & Surplus"
                    acTypes(23) = "Duties & Taxes"
                    acTypes(24) = ""

                    acTypes2(0) = "Cash-in-hand"
                    acTypes2(1) = "Bank A/Cs"
                    acTypes2(2) = "Sundry Debtors"
                    acTypes2(3) = "Sundry Creditors"
                    acTypes2(4) = ""
            End Select

            ' acTypes gives the debit-side groups and acTypes2 the credit-side groups. Each call
            ' fills three aligned lists for its side, which the later lookups depend on.
            Call objAppData.getGroupList(acTypes, debitNameList, debitPhoneList, debitEmailList)
            Call objAppData.getGroupList(acTypes2, creditNameList, creditPhoneList, creditEmailList)
        Catch ex As Exception
            Dim objLogFile As New LogFile
            objLogFile.writeExceptionToLogFile(ex, GlobalDefines.convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & GlobalDefines.convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            objAppData.closeDatabase()
        End Try

        With cmbSearchByDebit1
            .AutoCompleteList = debitNameList
        End With
        With cmbSearchToCredit1
            .AutoCompleteList = creditNameList
        End With
        ' A side with exactly one account is preselected. For example, if the "Sales" credit list
        ' holds one name, the credit box shows it at once.
        If debitNameList.Count = 1 Then
            cmbSearchByDebit1.Text = debitNameList.Item(0)
        End If
        If creditNameList.Count = 1 Then
            cmbSearchToCredit1.Text = creditNameList.Item(0)
        End If

        ' A second database session looks up a single group. If that group holds exactly one
        ' account, its name overwrites whatever the matching box shows. Any type other than the
        ' two cases leaves count at 0, so nothing changes.
        Try
            objAppData.openDatabase("")
            Dim count As Integer = 0
            Dim actName As String = ""
            Select Case v_type
                Case "Sales"
                    actName = objAppData.getAccountsCountAndNameInGroup("Sales A/C", count)
                    If count = 1 Then
                        cmbSearchToCredit1.Text = actName
                    End If
                Case "Sales Return"
                    actName = objAppData.getAccountsCountAndNameInGroup("Sales Return", count)
                    If count = 1 Then
                        cmbSearchByDebit1.Text = actName
                    End If
            End Select

        Catch ex As Exception
            Dim objLogFile As New LogFile
            objLogFile.writeExceptionToLogFile(ex, GlobalDefines.convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & GlobalDefines.convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            objAppData.closeDatabase()
        End Try
    End Sub

    ''' <summary>
    ''' Sets response to True when the search text appears, ignoring case, in the name, then the
    ''' phone, then the email. For example, "sto" against "Store A" matches on the name alone. Phone
    ''' and email are found by the name's IndexOf, so with duplicate names the first entry's phone
    ''' and email are tested.
    ''' </summary>
    Private Sub debitAccExistsOrNot(searchItemName As String, selectedItemName As String, ByRef response As Boolean) Handles cmbSearchByDebit1.itemExists
        response = False
        If selectedItemName.ToLower.Contains(searchItemName.ToLower) Then
            response = True
            Return
        End If
        If (debitPhoneList.Item(debitNameList.IndexOf(selectedItemName))).ToLower.Contains(searchItemName.ToLower) Then
            response = True
            Return
        End If
        If (debitEmailList.Item(debitNameList.IndexOf(selectedItemName))).ToLower.Contains(searchItemName.ToLower) Then
            response = True
            Return
        End If
        Exit Sub
    End Sub

    ''' <summary>
    ''' Mirrors debitAccExistsOrNot, but uses the credit lists.
    ''' </summary>
    Private Sub creditAccExistsOrNot(searchItemName As String, selectedItemName As String, ByRef response As Boolean) Handles cmbSearchToCredit1.itemExists
        response = False
        If selectedItemName.ToLower.Contains(searchItemName.ToLower) Then
            response = True
            Return
        End If
        If (creditPhoneList.Item(creditNameList.IndexOf(selectedItemName))).ToLower.Contains(searchItemName.ToLower) Then
            response = True
            Return
        End If
        If (creditEmailList.Item(creditNameList.IndexOf(selectedItemName))).ToLower.Contains(searchItemName.ToLower) Then
            response = True
            Return
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the suggestions each time the box is about to show them. It keeps the names whose
    ''' name, phone or email contains the typed text, in list order. Empty text matches every
    ''' account, since Contains("") is True.
    ''' </summary>
    Private Sub cmbSearchByDebit1_BeforeDisplayingAutoComplete(sender As Object, e As clsCustomAutoCompleteTextbox.clsAutoCompleteEventArgs) Handles cmbSearchByDebit1.BeforeDisplayingAutoComplete
        Dim searchItem As String = cmbSearchByDebit1.Text.ToLower
        Dim newList As New List(Of String)
        For i As Integer = 0 To debitNameList.Count - 1 Step 1
            If debitNameList.Item(i).ToLower.Contains(searchItem) OrElse (debitPhoneList.Item(i)).ToLower.Contains(searchItem) OrElse (debitEmailList.Item(i)).ToLower.Contains(searchItem) Then
                newList.Add(debitNameList.Item(i))
            End If
        Next
        e.AutoCompleteList = newList
        ' The first suggestion is marked as selected.
        e.SelectedIndex = 0
        Exit Sub
    End Sub

    ''' <summary>
    ''' Same filtering as the debit handler, run over the credit-side lists.
    ''' </summary>
    Private Sub cmbSearchToCredit1_BeforeDisplayingAutoComplete(sender As Object, e As clsCustomAutoCompleteTextbox.clsAutoCompleteEventArgs) Handles cmbSearchToCredit1.BeforeDisplayingAutoComplete
        Dim searchItem As String = cmbSearchToCredit1.Text.ToLower
        Dim newList As New List(Of String)
        For i As Integer = 0 To creditNameList.Count - 1 Step 1
            If creditNameList.Item(i).ToLower.Contains(searchItem) OrElse (creditPhoneList.Item(i)).ToLower.Contains(searchItem) OrElse (creditEmailList.Item(i)).ToLower.Contains(searchItem) Then
                newList.Add(creditNameList.Item(i))
            End If
        Next
        e.AutoCompleteList = newList
        e.SelectedIndex = 0
        Exit Sub
    End Sub

End Class
