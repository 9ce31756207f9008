' Maps a row position to a 0–100 progress percentage and forwards the item-export link click to
' the download handler.
Partial Public Class frmImportTransactions
    Inherits System.Windows.Forms.Form

    Private Function getprogressBarValue(rowIndex As Integer, total_rows As Integer) As Integer
        'Protect divide by zero
        rowIndex = IIf(rowIndex < 1, 1, rowIndex)
        total_rows = IIf(total_rows < 1, 1, total_rows)

        ' Counts rows before this one: row 51 of 100 gives Int(5000 / 100) = 50, and row 1 gives
        ' 0.
        Dim current_progress As Integer = Int(((rowIndex - 1) * 100) / total_rows)
        If current_progress >= 0 AndAlso current_progress <= 100 Then
            Return current_progress
        Else
            ' Rows past the total are capped, e.g. row 250 of 100 gives 249, returned as 100.
            If current_progress > 100 Then
                current_progress = 100
            Else
                current_progress = 0
            End If
            Return current_progress
        End If
    End Function
    Private Sub lblExportItem_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblExportItem.LinkClicked
        lblDownloadExcel_LinkClicked(Nothing, Nothing, "Export Inventoy Item")
    End Sub
End Class
