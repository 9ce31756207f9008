Imports System.Data.SQLite

''' <summary>
''' Creates a tax scheme in the tax table together with its "Duties &amp; Taxes" account, the same two
''' rows an imported tax account gets.
''' </summary>
Public Class frmCreateTaxAccount

    ''' <summary>
    ''' Form code handed to getErrorCode, so the error codes shown in this form's message boxes
    ''' carry its number.
    ''' </summary>
    Public Const CreateTaxAccount_FormCode As Integer = 1009

    Private Sub frmCreateTaxAccount_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' When permission is refused, the form hides and closes, and Dispose is posted through
        ' BeginInvoke. It therefore runs after the Load handler has returned, not while Load is
        ' still running on the form.
        If AppUserPermissions.checkPermisions(Me.Name, "", "", "", True) = False Then
            Me.Hide()
            Me.Close()
            Me.BeginInvoke(New MethodInvoker(AddressOf Dispose))
            Exit Sub
        End If
        ' The category list is fixed to these three values. Index 0 makes "sale" the default
        ' category, and input credit starts ticked.
        cmbTaxCategory.Items.AddRange(New String() {"sale", "purchase", "tds"})
        cmbTaxCategory.SelectedIndex = 0
        chkInputCredit.Checked = True
        loadControlsLanguage(Me)
        txtSchemeName.Focus()
    End Sub

    Private Sub cmdSaveTaxAccount_Click(sender As Object, e As EventArgs) Handles cmdSaveTaxAccount.Click
        ' Without a company file, nothing can be saved, so the form closes the same way Cancel
        ' does.
        If Not checkCompanyFileExists() Then
            cmdCancel_Click(sender, e)
            Exit Sub
        End If
        Dim schemeName As String = Trim(txtSchemeName.Text)
        Dim percentage As Decimal = 0
        ' The name must be non-empty after Trim, and the percentage must parse as a Decimal. For
        ' example, "18" gives 18, but "18%" or an empty box fails and shows message 1126.
        If schemeName = "" OrElse Not Decimal.TryParse(txtPercentage.Text, percentage) Then
            MsgBox(String.Format(convertToSecondryLanguage("1126"), Me.Text) & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1126", CreateTaxAccount_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            txtSchemeName.Focus() : Exit Sub
        End If
        Dim opBal As Decimal = 0
        ' The parse result is ignored on purpose: an empty or non-numeric opening balance simply
        ' stays 0.
        Decimal.TryParse(txtOpeningBalance.Text, opBal)
        ' Input credit is stored as the strings "yes"/"no", not as a Boolean.
        Dim inputCredit As String = If(chkInputCredit.Checked, "yes", "no")
        Dim success As Boolean = False
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            ' An account with the same name blocks the save. Exit Sub inside the Try still runs
            ' Finally, so the database is closed on this path too.
            If db.accountExists(schemeName) Then
                MsgBox(String.Format(convertToSecondryLanguage("1127"), Me.Text) & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1127", CreateTaxAccount_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                txtSchemeName.Focus() : Exit Sub
            End If
            ' Both rows are written in one transaction. AndAlso skips the account insert when the
            ' tax insert fails. If success is False, the Using block disposes the transaction
            ' without Commit, and neither row is kept. For example, a purchase tax with opening
            ' balance 500 is stored with -500.
            Using tnx As SQLiteTransaction = db.con.BeginTransaction
                ' Purchase tax accounts keep the opening balance negated, as imported ones do.
                success = db.insertIntoTaxTable(schemeName, inputCredit, cmbTaxCategory.Text, percentage, "") AndAlso
                    db.insertAccountDetail(schemeName, "0", "0", _group_duties_taxes, db.getFinYr(), "", "", "", "", If(cmbTaxCategory.Text = "purchase", -opBal, opBal), "c", 0, "", "", "", "", "", "", "")
                If success Then
                    tnx.Commit()
                    ' The export record is written only after the commit, and it gets the opening
                    ' balance as typed, not negated.
                    AppExportImport.insertTaxAccount(schemeName, inputCredit, cmbTaxCategory.Text, percentage, db.getFinYr(), opBal, "", "")
                End If
            End Using
        Catch ex As Exception
            ' Exceptions are logged only. success keeps the value it had when the exception was
            ' raised, and that value decides the message below.
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
        If success Then
            MsgBox(String.Format(convertToSecondryLanguage("1128"), Me.Text), MsgBoxStyle.Information, _msgBoxOperationSuccess)
            ' DialogResult OK tells the caller of ShowDialog that a tax account was created.
            DialogResult = Windows.Forms.DialogResult.OK
            Hide()
            Close()
            Dispose()
        Else
            MsgBox(String.Format(convertToSecondryLanguage("1130"), Me.Text) & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1130", CreateTaxAccount_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
        End If
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        ' DialogResult Cancel tells the caller that nothing was saved.
        DialogResult = Windows.Forms.DialogResult.Cancel
        Hide()
        Close()
        Dispose()
    End Sub

End Class
