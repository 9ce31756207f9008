' Cancels a batch of vouchers picked in the transactions grid, then redraws those rows and reports
' the outcome. After permission and admin checks, a confirmation and a reason, it opens the
' database once and reads each row's voucher id from column 5. Each voucher is cancelled unless it
' is a Sales voucher under GCC e-invoice QR mode; a successful cancel also removes its reference
' document and writes an audit entry. Successful row indices and failed serial numbers go into two
' lists, which drive the grid refresh and the summary message after the database is closed.
Imports Newtonsoft.Json
Imports System.Data.SQLite
Imports System.Runtime.InteropServices


Partial Public Class frmDGAllAccountsNew
    Inherits System.Windows.Forms.Form

    Public Sub processDGCancelTransactionEventForMultiple(ByVal arrRowIndex As ArrayList)
        If checkPermisions("cancelVoucher", "", "", "", True) = False Then
            Exit Sub
        End If
        ' A user with isAdmin2 but not isAdmin only sees a message dialog, and nothing is
        ' cancelled.
        If isAdmin = False And isAdmin2 Then
            frmAdmin2Message.ShowDialog(Me)
            Exit Sub
        End If
        Dim e As New LogFile
        e.writetolog("entering - cmdCancelVoucher_Click()", False, False)
        Dim reason As String
        Dim canceledVouchersRowIndex As New ArrayList
        Dim canceledVouchersRefNos As New ArrayList
        If confirmCancelVoucher() Then
            reason = reasonForCancelVoucher()
            ' With the audit trail enabled, an empty reason aborts before the database is opened.
            If My.MySettings.Default.enableAuditTrail And reason = "" Then
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            If isBKWebModeEnabled = True Then
                ' The map is reset for each batch, and the refresh loop below reads it to swap a
                ' row's id for an updated one.
                updatedVidFromBkWebForDgView = New Hashtable()
            End If
            Dim _AppDatahelper As New AppDataHelper
            Try
                _AppDatahelper.openDatabase("")

                For Each rowIndex In arrRowIndex
                    ' Entries of -1 in the index list are skipped.
                    If rowIndex = -1 Then
                        Continue For
                    End If
                    Dim vid = CInt(Me.dgTransactions.Rows(rowIndex).Cells(5).Value)
                    Dim voucherDetailsDataReader As SQLiteDataReader = Nothing
                    _AppDatahelper.getVoucherDetails(vid, voucherDetailsDataReader, Nothing)
                    Dim voucherType As String = ""
                    Dim voucherNumber As String = ""
                    Dim voucherDate As String = ""
                    ' If no voucher row is found, the type, number and date stay empty, so the
                    ' Sales check fails and the audit entry gets empty fields.
                    If voucherDetailsDataReader.Read() Then
                        voucherNumber = voucherDetailsDataReader("vch_no")
                        voucherType = voucherDetailsDataReader("v_type")
                        voucherDate = voucherDetailsDataReader("date")
                    End If
                    voucherDetailsDataReader.Close()

                    Dim cancelTransaction, skipCancel_boolean As Boolean
                    cancelTransaction = False
                    skipCancel_boolean = False
                    ' Skipped Sales vouchers fall into the failure branch, so their serial numbers
                    ' appear in the failure message.
                    If display_GCC_eInvoice_QRcode = True And is_VAT_GCC_Company = True Then
                        If voucherType = "Sales" Then
                            skipCancel_boolean = True
                        End If
                    End If

                    If skipCancel_boolean = False Then
                        cancelTransaction = _AppDatahelper.cancelVoucher(vid, reason)
                    End If
                    If cancelTransaction = True Then
                        Dim referenceDocInfo As Object()
                        referenceDocInfo = _AppDatahelper.fetchReferenceDoc(vid, True)
                        ' The first two elements from fetchReferenceDoc are passed on to
                        ' deleteReferenceDoc.
                        _AppDatahelper.deleteReferenceDoc(vid, referenceDocInfo(0), referenceDocInfo(1))
                        canceledVouchersRowIndex.Add(rowIndex)
                        _AppDatahelper.writeToAuditLog("", vid, voucherNumber, currentUserName, reason, "cancelled", voucherType, voucherDate, 0)
                    Else
                        ' error occured while canceling voucher.
                        Dim refNo = _AppDatahelper.getSerialVoucherNo(vid)
                        canceledVouchersRefNos.Add(refNo)
                    End If

                Next
            Catch ex As Exception
                ' An exception stops the remaining rows, but rows already cancelled stay in the
                ' list and are still refreshed and counted below.
                e.writeExceptionToLogFile(ex, convertToSecondryLanguage(1143) & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage(1144), "Operation Failed")
            Finally
                ' The database is closed before the grid refresh, whatever happened in the loop.
                _AppDatahelper.closeDatabase()
            End Try

            For Each row In canceledVouchersRowIndex
                ' In web mode the id in column 5 is replaced by its mapped value when
                ' updatedVidFromBkWebForDgView holds it.
                Dim vid As String = Me.dgTransactions.Rows(row).Cells(5).Value
                If isBKWebModeEnabled Then
                    If IsNothing(updatedVidFromBkWebForDgView) = False Then
                        If updatedVidFromBkWebForDgView.ContainsKey(vid) Then
                            vid = updatedVidFromBkWebForDgView.Item(vid)
                        End If
                    End If
                End If
                updateSingleDGRow(Me.dgTransactions.Rows(row), vid)
            Next
            Me.dgTransactions.Refresh()

            Dim arrString As String = ""
            If canceledVouchersRefNos.Count > 0 Then
                arrString = String.Join(vbCrLf, canceledVouchersRefNos.ToArray)
            End If

            ' For example, with 3 rows where 2 cancel and 1 fails, the last branch joins message
            ' 1179 (count 2) with message 1178 (count 1 plus that serial) in an exclamation box.
            If canceledVouchersRowIndex.Count = 0 And canceledVouchersRefNos.Count = 0 Then
                ' nothing was canceled 
            ElseIf canceledVouchersRowIndex.Count = 0 And canceledVouchersRefNos.Count > 0 Then
                MsgBox(String.Format(convertToSecondryLanguage(1178), canceledVouchersRefNos.Count, arrString), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            ElseIf canceledVouchersRowIndex.Count > 0 And canceledVouchersRefNos.Count = 0 Then
                MsgBox(String.Format(convertToSecondryLanguage(1179), canceledVouchersRowIndex.Count), MsgBoxStyle.Information, _msgBoxOperationSuccess)
            ElseIf canceledVouchersRowIndex.Count > 0 And canceledVouchersRefNos.Count > 0 Then
                MsgBox(String.Format(convertToSecondryLanguage(1179), canceledVouchersRowIndex.Count) & vbCrLf & vbCrLf & String.Format(convertToSecondryLanguage(1178), canceledVouchersRefNos.Count, arrString), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            End If
            Me.Cursor = Cursors.Default
        End If
        ' This exit entry is also written when the confirmation is declined, but not after the
        ' permission or admin checks exit early.
        e.writetolog("exiting - cmdCancelVoucher_Click()", False, False)
    End Sub

End Class
