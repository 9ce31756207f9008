''' <summary>
''' Picks the bank account, the statement's ending date and its balances; frmBankReconciliation
''' reads them from here while it reconciles, so this window stays open under it.
''' </summary>
Public Class frmReconcile
    ''' <summary>
    ''' getErrorCode combines this code with the message number to form the ERRCODE shown in message
    ''' boxes.
    ''' </summary>
    Public Const Reconcile_FormCode As Integer = 1102

    Private Sub frmReconcile_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If checkPermisions(Me.Name, "", "", "", True) = False Then
            Me.Hide()
            Me.BeginInvoke(New MethodInvoker(AddressOf Close))
            Me.BeginInvoke(New MethodInvoker(AddressOf Dispose))
            Return
        End If
        loadControlsLanguage(Me)

        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            Dim bankGroups() As String = {_group_bank, _group_bank_od, ""}
            For Each accName As String In db.getGroupList(bankGroups)
                ' The loop stops at the first empty name, so nothing after it is added.
                If accName = "" Then Exit For
                cmbAccountName1.Items.Add(accName)
            Next
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
        ' The first account is preselected when there is one. With none, the box stays blank and
        ' Continue refuses to go on.
        If cmbAccountName1.Items.Count > 0 Then
            cmbAccountName1.SelectedIndex = 0
        End If
    End Sub

    Private Sub cmdContinue_Click(sender As Object, e As EventArgs) Handles cmdContinue.Click
        ' An account must be chosen, and both balances must be numeric text.
        If cmbAccountName1.Text = "" OrElse Not IsNumeric(txtBeginningBalance.Text) OrElse Not IsNumeric(txtEndingBalance.Text) Then
            MsgBox(convertToSecondryLanguage("1361") & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1361", Reconcile_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            Return
        End If
        ' ShowDialog blocks, so this form closes only after the reconciliation window does, which
        ' keeps its fields readable the whole time.
        frmBankReconciliation.ShowDialog(Me)
        Me.Close()
    End Sub

    Private Sub frmReconcile_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

End Class
