' Builds one HTML table row of tax amounts for a GST summary and can optionally add those amounts
' to a running subtotal or copy them into a caller-held record.
Imports Newtonsoft.Json

Partial Public Class AppGSTPortal

    ''' <summary>
    ''' subTotals is added to, so passing the same object across calls accumulates rows;
    ''' currentValues is overwritten with this row's values only.
    ''' </summary>
    Private Function computeAccountBal(srno As String, caption As String, taxableVal As Decimal, cgst As Decimal, sgst As Decimal, igst As Decimal, cess As Decimal, Optional ByRef subTotals As Gstr9Total = Nothing, Optional ByRef currentValues As Gstr9Total = Nothing) As String
        Dim html As String
        Try
            html = ""
            If Not IsNothing(subTotals) OrElse Not IsNothing(currentValues) Then
                Dim valTaxableVal As Decimal = 0.0
                Dim valIgst As Decimal = 0.0
                Dim valCgst As Decimal = 0.0
                Dim valSgst As Decimal = 0.0
                Dim valCess As Decimal = 0.0
                ' Each amount goes to its string form and is parsed back into a local, which stays
                ' 0 if parsing fails.
                Decimal.TryParse(CStr(taxableVal), valTaxableVal)
                Decimal.TryParse(CStr(igst), valIgst)
                Decimal.TryParse(CStr(cgst), valCgst)
                Decimal.TryParse(CStr(sgst), valSgst)
                Decimal.TryParse(CStr(cess), valCess)
                If Not IsNothing(subTotals) Then
                    subTotals.taxableAmt += valTaxableVal
                    subTotals.igst += valIgst
                    subTotals.cgst += valCgst
                    subTotals.sgst += valSgst
                    subTotals.cess += valCess
                End If
                If Not IsNothing(currentValues) Then
                    currentValues.taxableAmt = valTaxableVal
                    currentValues.igst = valIgst
                    currentValues.cgst = valCgst
                    currentValues.sgst = valSgst
                    currentValues.cess = valCess
                End If
            End If
            html += "<tr>"
            html += "<td align='center'>" & srno
            html += "<td align='left'>" & caption
            html += "<td align='right'>" & Format(taxableVal, decimalFormat)
            ' Columns run taxable, IGST, CGST, SGST, cess, so IGST comes first even though the
            ' parameters list CGST first.
            html += "<td align=right>" & Format(igst, decimalFormat)
            html += "<td align=right>" & Format(cgst, decimalFormat)
            html += "<td align=right>" & Format(sgst, decimalFormat)
            html += "<td align=right>" & Format(cess, decimalFormat)
            ' The last column sums the four taxes without the taxable value; for example, CGST 9,
            ' SGST 9, IGST 0 and cess 1 give 19.
            html += "<td align=right>" & Format((cgst + sgst + igst + cess), decimalFormat)
            html += "</tr>"

            Return html
        Catch ex As Exception
            ' On any exception the row is dropped as an empty string, though totals may already
            ' have been updated.
            Return ""
        End Try
    End Function

End Class
