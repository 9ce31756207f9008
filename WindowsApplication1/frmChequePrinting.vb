Imports System.Drawing.Printing

''' <summary>
''' Prints a cheque for the payment just saved, placing the date, payee, amount, amount in words,
''' A/c payee crossing and signature where frmCustomizeChequePrinting put them (printer dots at
''' the saved or the printer's dpi, moved by the printer adjustment).
''' </summary>
Public Class frmChequePrinting

    ''' <summary>
    ''' Cheque date as yyyy-mm-dd; empty prints today's date.
    ''' </summary>
    Public chequeDate As String = ""
    Public partyName As String = ""
    Public amount As Decimal = 0
    Dim WithEvents prndoc As New PrintDocument

    Private Sub frmChequePrinting_Load(sender As Object, e As EventArgs) Handles Me.Load
        If chequeDate <> "" Then calChequeDate.Value = New AppDataHelper().convertDateFromSqliteToDisplayFormat(chequeDate)
        txtPartyName.Text = partyName
        txtAmount.Text = amount.ToString("0.00")
        loadControlsLanguage(Me)
    End Sub

    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click
        Try
            prndoc.Print()
            DialogResult = Windows.Forms.DialogResult.OK
            Hide()
            Close()
            Dispose()
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        End Try
    End Sub

    Private Sub prndoc_PrintPage(sender As Object, e As PrintPageEventArgs) Handles prndoc.PrintPage
        Dim dpi As Single = If(My.Settings.cheque_PrinterCustomDpi OrElse e.PageSettings.PrinterResolution.X <= 0, My.Settings.cheque_DPI, e.PageSettings.PrinterResolution.X)
        Dim adj As Point = My.Settings.cheque_PrinterAdjustment
        ' Positions are saved in printer dots; the page is drawn in inches.
        Dim draw = printTextAtDots(e.Graphics, dpi, adj)
        Dim digits As String = calChequeDate.Value.ToString("ddMMyyyy")
        For i As Integer = 0 To digits.Length - 1
            draw(digits(i), New Point(My.Settings.cheque_date.X + i * My.Settings.cheque_GapBwDates, My.Settings.cheque_date.Y))
        Next
        draw(txtPartyName.Text, My.Settings.cheque_name)
        Dim chequeAmount As Decimal = CDec(Val(txtAmount.Text))
        draw("**" & chequeAmount.ToString("0.00") & "/-", My.Settings.cheque_amount)
        ' The amount in words runs onto the second line at the last word that fits on the first.
        Dim words As String = New NumToWords().ConvertNumberToIND(chequeAmount.ToString)
        Dim cut As Integer = If(words.Length > 50, words.LastIndexOf(" "c, 50), words.Length)
        draw(words.Substring(0, cut), My.Settings.cheque_amtinwords1)
        draw(words.Substring(cut).Trim, My.Settings.cheque_amtinwords2)
        If My.Settings.cheque_DisplayAcPayee Then draw(convertToSecondryLanguage("a/c_payee"), My.Settings.Cheque_AcPayee)
        If My.Settings.cheque_DisplaySignature Then
            Dim db As New AppDataHelper
            Dim signature As String = ""
            Try
                db.openDatabase("")
                signature = db.getCompanySignature()
            Finally
                db.closeDatabase()
            End Try
            If signature <> "" AndAlso IO.File.Exists(signature) Then
                Using img As Image = Image.FromFile(signature)
                    e.Graphics.DrawImage(img, (My.Settings.cheque_signature.X + adj.X) / dpi, (My.Settings.cheque_signature.Y + adj.Y) / dpi, 1.5F, 1.5F * img.Height / img.Width)
                End Using
            End If
        End If
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Hide()
        Close()
        Dispose()
    End Sub

End Class
