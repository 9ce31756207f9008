' Cancels the voucher form, and fetches the next invoice serial by posting the company key to the
' single-series endpoint; the serial is returned only when the response's error field reads false,
' otherwise an empty string.
Imports Newtonsoft.Json.Linq

Partial Public Class frmCreateVoucher
    Inherits System.Windows.Forms.Form

    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        Dim logText As New LogFile
        logText.writetolog("entering - cmdCancel_Click()", False, False)
        ' Clears the shared voucher id list before signalling Cancel, so no ids remain in it once
        ' the form closes.
        GlobalDefines.arrListVchID = Nothing
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Hide()
        Me.Close()
        Me.Dispose()
        logText.writetolog("exiting - cmdCancel_Click()", False, False)
    End Sub


    Public Function getInvoiceNoForSingleSeries() As String
        Dim jsonResponse As String = ""
        Dim jsonResponse_error As String = ""
        Dim json As New AppDataHelper
        Dim localApi As New AppCallLocalAPI
        Dim logText As New LogFile
        Try
            ' The request body is {"col_sr":"invoiceSr","company_key":<setting value>}.
            Dim objJson As New JObject(New JProperty("col_sr", "invoiceSr"), New JProperty("company_key", My.Settings.SingleSeries_Company_Key))
            jsonResponse = AppAPIs.CommunicateWithAPIs(GlobalDefines.urlAPIforSigleSeriesInvoice, "POST", logText, Nothing, objJson.ToString(), False, False, "", "", "application/json", Nothing)
            logText.writetolog("CommunicateWithAPIs response:- " & jsonResponse, False, False)
            ' An empty response skips parsing and the method returns "".
            If jsonResponse <> "" Then
                Dim resp As JObject = localApi.readJsonFromServer(jsonResponse)
                If resp("error") IsNot Nothing Then
                    ' The error value is compared as lowercased text, so "False" and a JSON false
                    ' both match; a missing serial throws, landing in the Catch.
                    If (resp("error")).ToString.ToLower = "false" Then
                        jsonResponse_error = resp("serial").ToString
                    End If
                End If
            End If
        Catch ex As Exception
            ' After showing the localized failure message, execution falls through to return
            ' whatever serial was already captured, normally "".
            MsgBox(GlobalDefines.convertToSecondryLanguage("1565") & vbCrLf & vbCrLf & "ERRCODE: " & GlobalDefines.getErrorCode("1565", CreateVoucher_FormCode), MsgBoxStyle.Exclamation, GlobalDefines._msgBoxOperationFailed)
        End Try
        Return jsonResponse_error
    End Function


End Class
