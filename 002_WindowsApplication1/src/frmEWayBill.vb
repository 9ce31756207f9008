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
    Dim request As New clsEWayBillGenerationRequest

    Private Sub frmEWayBill_Load(sender As Object, e As EventArgs) Handles Me.Load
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
            If Not rdr.Read() Then Exit Try
            With request
                .supplyType = "O"
                .subSupplyType = CStr(EWAY_BILL_SUB_SUPPLY_TYPE.SUPPLY)
                .docType = "INV"
                .docNo = rdr("vch_no").ToString
                .docDate = db.convertDateFromSqliteToDisplayFormat(rdr("date").ToString).ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)
                .totInvValue = CDec(rdr("amount"))
                .toTrdName = rdr("debit").ToString
                txtEwayBillNo.Text = rdr("ecom_gstin").ToString
                lblVoucherDetail.Text = .docNo & "   " & .docDate & "   " & .toTrdName & "   " & .totInvValue.ToString("0.00")
                .fromGstin = db.returnCompanyGSTIN()
                .fromStateCode = CInt(Val(db.findCompanyState()))
                .toStateCode = CInt(Val(db.findPartyState(.toTrdName)))
            End With
            rdr.Close()
            db.selectFromDatabase("SELECT c_name, address1, address2 FROM company;", rdr, Nothing)
            If rdr.Read() Then
                request.fromTrdName = rdr(0).ToString : request.fromAddr1 = rdr(1).ToString : request.fromPlace = rdr(2).ToString
            End If
            rdr.Close()
            Dim cmd As New SQLiteCommand("SELECT IFNULL(tax_regn,''), IFNULL(address,''), IFNULL(address2,''), IFNULL(pincode,'') FROM account_detail WHERE aname=@aname;")
            cmd.Parameters.AddWithValue("@aname", request.toTrdName)
            db.selectFromDatabase("", rdr, cmd)
            If rdr.Read() Then
                request.toGstin = rdr(0).ToString : request.toAddr1 = rdr(1).ToString : request.toPlace = rdr(2).ToString : request.toPincode = CInt(Val(rdr(3).ToString))
            End If
            rdr.Close()
            db.getVoucherDetailsFromSales(v_id, rdr, False, Nothing)
            Do While rdr.Read()
                Dim line As New clsEWayBillGenerationRequest.clsEWayBillItem With {.productName = rdr("item").ToString, .productDesc = rdr("desc").ToString,
                    .quantity = CDec(rdr("units")), .taxableAmount = CDec(rdr("units")) * CDec(rdr("sp_per_unit"))}
                request.itemList.Add(line)
                request.totalValue += line.taxableAmount
            Loop
            rdr.Close()
            ' Tax totals by kind, from the voucher's tax lines.
            db.getDetailsFromVoucherTaxGivenVchID(v_id, rdr)
            Do While rdr.Read()
                Dim scheme As String = rdr("scheme_name").ToString.ToUpper, amt As Decimal = CDec(rdr("amount"))
                If scheme.Contains("CGST") Then
                    request.cgstValue += amt
                ElseIf scheme.Contains("SGST") OrElse scheme.Contains("UTGST") Then
                    request.sgstValue += amt
                ElseIf scheme.Contains("IGST") Then
                    request.igstValue += amt
                ElseIf scheme.Contains("CESS") Then
                    request.cessValue += amt
                End If
            Loop
            rdr.Close()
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
            .transMode = CStr(cmbTransMode.SelectedIndex + 1)
            .transporterId = Trim(txtTransporterId.Text)
            .transporterName = Trim(txtTransporterName.Text)
            .vehicleNo = Trim(txtVehicleNo.Text)
            .vehicleType = "R"
            .transDistance = CInt(Val(txtDistance.Text))
        End With
        Me.Cursor = Cursors.WaitCursor
        Dim response As structEWayResponse = New clsEwayBillGeneration With {.gstin = request.fromGstin}.GenerateEWayBill(request)
        Me.Cursor = Cursors.Default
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
