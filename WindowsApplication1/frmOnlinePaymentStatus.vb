Imports System.Data.SQLite
Imports Newtonsoft.Json.Linq

''' <summary>
''' The payment links sent with invoices (the link id is kept in vouchers.payment_link, its address
''' in payment_gateway) and, on request, each link's status from the gateway.
''' </summary>
Public Class frmOnlinePaymentStatus

    Private Sub frmOnlinePaymentStatus_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        loadControlsLanguage(Me)

        Dim links As New DataTable
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            Dim reader As SQLiteDataReader = Nothing
            If db.selectFromDatabase("SELECT date, vch_no, debit, amount, payment_link, payment_gateway FROM vouchers WHERE IFNULL(payment_link,'') <> '' ORDER BY date DESC, v_id DESC;", reader, Nothing) Then
                links.Load(reader)
            End If
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
        links.Columns.Add("status", GetType(String))
        dgPaymentLinks.DataSource = links
    End Sub

    ''' <summary>
    ''' A link with a payment id is paid. A link the gateway does not answer for (one made with
    ''' another gateway) is left blank, and the rest are still asked.
    ''' </summary>
    Private Sub cmdCheckStatus_Click(sender As Object, e As EventArgs) Handles cmdCheckStatus.Click
        Me.Cursor = Cursors.WaitCursor
        Dim gateway As New appPaymentLink
        For Each link As DataRow In CType(dgPaymentLinks.DataSource, DataTable).Rows
            Dim response As JObject = Nothing
            Dim status As String = ""
            Dim paymentId As String = ""
            If gateway.getPaymentLinkStatus(link("payment_link").ToString, response, status, paymentId) = False Then
                Continue For
            End If
            link("status") = IIf(paymentId <> "", "paid", IIf(status <> "", status, "unpaid"))
        Next
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub frmOnlinePaymentStatus_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        adjustForm(Me, False, True)
    End Sub

    Private Sub frmOnlinePaymentStatus_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

End Class
