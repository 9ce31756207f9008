Imports System.Data.SQLite

''' <summary>
''' Generates the e-way bill of the sales voucher v_id through clsEwayBillGeneration, from the
''' voucher's party, items and taxes and the transport typed here, and stores the number on the
''' voucher.
''' </summary>
Public Class frmEWayBill

    ''' <summary>
    ''' The sales voucher; set by the transactions list before showing the form.
    ''' </summary>
    Public v_id As String = ""
    ''' <summary>
    ''' Load fills this from the voucher and cmdGenerate_Click adds the transport fields and sends
    ''' it, so Generate relies on Load having read the voucher into it.
    ''' </summary>
    Dim request As New clsEWayBillGenerationRequest

    Private Sub frmEWayBill_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' When permission is refused the form hides and closes, and disposal is posted with
        ' BeginInvoke so it runs after the Load handler has returned rather than inside it.
        If AppUserPermissions.checkPermisions(Me.Name, v_id, _v_type_sales, "", True) = False Then
            Me.Hide()
            Me.Close()
            Me.BeginInvoke(New MethodInvoker(AddressOf Dispose))
            Exit Sub
        End If
        ' Transport modes in the order of their codes 1 to 4.
        cmbTransMode.Items.AddRange({"road", "rail", "air", "ship"}.Select(Function(m) convertToSecondryLanguage(m)).ToArray())
        cmbTransMode.SelectedIndex = 0
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            Dim rdr As SQLiteDataReader = Nothing
            db.getVoucherDetails(v_id, rdr, Nothing)
            ' With no voucher row, Exit Try skips readVoucher and the label; the Finally block
            ' still closes the database.
            If Not rdr.Read() Then Exit Try
            txtEwayBillNo.Text = rdr("ecom_gstin").ToString
            ' The reader is closed before readVoucher runs its own reads through the same helper.
            rdr.Close()
            request.readVoucher(db, v_id)
            ' The total is shown with two decimals, so 1234.5 appears as 1234.50.
            lblVoucherDetail.Text = request.docNo & "   " & request.docDate & "   " & request.toTrdName & "   " & request.totInvValue.ToString("0.00")
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
        loadControlsLanguage(Me)
    End Sub

    Private Sub cmdGenerate_Click(sender As Object, e As EventArgs) Handles cmdGenerate.Click
        With request
            ' SelectedIndex counts from 0 while the codes start at 1, so choosing rail (index 1)
            ' sends "2".
            .transMode = CStr(cmbTransMode.SelectedIndex + 1)
            .transporterId = Trim(txtTransporterId.Text)
            .transporterName = Trim(txtTransporterName.Text)
            .vehicleNo = Trim(txtVehicleNo.Text)
            .vehicleType = "R"
            ' Val reads only the leading number, so "120 km" gives 120 and an empty box gives 0;
            ' CInt then rounds half to even, so "12.5" becomes 12.
            .transDistance = CInt(Val(txtDistance.Text))
        End With
        Me.Cursor = Cursors.WaitCursor
        ' The generator is created for each click and given the GSTIN that readVoucher stored in
        ' fromGstin.
        Dim response As structEWayResponse = New clsEwayBillGeneration With {.gstin = request.fromGstin}.GenerateEWayBill(request)
        Me.Cursor = Cursors.Default
        ' If saving the number throws, the error is only logged: the box still shows the new
        ' number and the form still returns OK.
        If response.success Then
            Dim db As New AppDataHelper
            Try
                db.openDatabase("")
                db.updateEwayBillNoInVoucher(v_id, response.ewaybillno)
            Catch ex As Exception
                Dim log As New LogFile
                log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
            Finally
                db.closeDatabase()
            End Try
            txtEwayBillNo.Text = response.ewaybillno
            MsgBox(response.message, MsgBoxStyle.Information, _msgBoxOperationSuccess)
            DialogResult = Windows.Forms.DialogResult.OK
        ElseIf response.message <> "" Then
            MsgBox(response.message, MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
        End If
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Hide()
        Close()
        Dispose()
    End Sub

End Class
