Imports System.Data.SQLite

''' <summary>
''' Creates a service, or with oldServiceName set alters that service, in the service table. A
''' rename is carried into the voucher and order lines that name the service.
''' cmdDeleteService_Click is also called on the unshown default instance to delete oldServiceName.
''' </summary>
Public Class frmCreateService

    ''' <summary>
    ''' Name of the service to alter or delete; empty to create one.
    ''' </summary>
    Public oldServiceName As String = ""
    Public Const CreateService_FormCode As Integer = 1004

    ''' <summary>
    ''' Runs when the form opens. If the permission check fails, the form is hidden and closed, and
    ''' Dispose is queued with BeginInvoke so that it runs after this Load handler has returned.
    ''' Otherwise the pick lists are filled and, when a service is being altered, its stored fields
    ''' are loaded into the controls.
    ''' </summary>
    Private Sub frmCreateService_Load(sender As Object, e As EventArgs) Handles Me.Load
        If AppUserPermissions.checkPermisions(Me.Name, oldServiceName, "", "", True) = False Then
            Me.Hide()
            Me.Close()
            Me.BeginInvoke(New MethodInvoker(AddressOf Dispose))
            Exit Sub
        End If
        ' The delete button is shown only when an existing service was opened for altering.
        cmdDeleteService.Visible = (oldServiceName <> "")
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            fillStrInCombo(cmbUnitsOfMeasure, db.getUnitsOfMeasure())
            ' The same reader variable serves both queries, and it is closed after each one so
            ' that the next select can use it.
            Dim rdr As SQLiteDataReader = Nothing
            db.selectFromDatabase("SELECT scheme_name FROM tax;", rdr, Nothing)
            Do While rdr.Read()
                cmbDefaultTaxAccount.Items.Add(rdr(0).ToString)
            Loop
            rdr.Close()
            ' The record's values are copied into the combos' Text after their lists have been
            ' filled.
            If oldServiceName <> "" Then
                Dim cmd As New SQLiteCommand
                cmd.CommandText = "SELECT * FROM service WHERE service_name=@name;"
                ' The name is bound as a parameter, so quotes in a service name cannot break the
                ' query text.
                cmd.Parameters.AddWithValue("@name", oldServiceName)
                db.selectFromDatabase("", rdr, cmd)
                ' Only the first matching row is read. If no row matches, every field stays empty
                ' and a save would update nothing.
                If rdr.Read() Then
                    txtServiceName.Text = rdr("service_name").ToString
                    txtServiceDescription.Text = rdr("service_desc").ToString
                    cmbUnitsOfMeasure.Text = rdr("units_name").ToString
                    txtSKU.Text = rdr("sku").ToString
                    cmbDefaultTaxAccount.Text = rdr("scheme_name").ToString
                    txtRemarks.Text = rdr("remarks").ToString
                End If
                rdr.Close()
            End If
        Catch ex As Exception
            ' Any failure while loading is logged, and the form still opens with whatever was
            ' filled so far; the Finally block closes the connection either way.
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
        ' Language strings are applied after the data load, so the captions are set whether or not
        ' loading failed.
        loadControlsLanguage(Me)
        txtServiceName.Focus()
    End Sub

    Private Sub cmdSaveService_Click(sender As Object, e As EventArgs) Handles cmdSaveService.Click
        ' Without a company file the save is treated as a cancel, so the form closes with
        ' DialogResult Cancel.
        If Not checkCompanyFileExists() Then
            cmdCancel_Click(sender, e)
            Exit Sub
        End If
        ' The trimmed name is written back into the text box, so the check, the stored value and
        ' the rename comparison all use it. For example, "  Repair " becomes "Repair".
        txtServiceName.Text = Trim(txtServiceName.Text)
        If txtServiceName.Text = "" Then
            MsgBox(String.Format(convertToSecondryLanguage("1126"), Me.Text) & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1126", CreateService_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            txtServiceName.Focus() : Exit Sub
        End If
        Dim success As Boolean = False
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            ' The duplicate check is skipped when the name is unchanged; otherwise altering a
            ' service would find the service itself. Exiting here still runs Finally, which closes
            ' the database.
            If txtServiceName.Text <> oldServiceName AndAlso db.isServiceExist(txtServiceName.Text) Then
                MsgBox(String.Format(convertToSecondryLanguage("1127"), Me.Text) & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1127", CreateService_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                txtServiceName.Focus() : Exit Sub
            End If
            If oldServiceName = "" Then
                success = db.insertService(txtServiceName.Text, Trim(txtServiceDescription.Text), Trim(cmbUnitsOfMeasure.Text), Trim(txtRemarks.Text), Trim(txtSKU.Text), Trim(cmbDefaultTaxAccount.Text))
                ' The new service is passed to AppExportImport only after the database insert has
                ' succeeded.
                If success Then AppExportImport.insertService(txtServiceName.Text, Trim(txtServiceDescription.Text), Trim(cmbUnitsOfMeasure.Text), Trim(txtRemarks.Text), Trim(txtSKU.Text), Trim(cmbDefaultTaxAccount.Text))
            Else
                Dim cmd As New SQLiteCommand
                cmd.CommandText = "UPDATE service SET service_name=@name, service_desc=@desc, units_name=@units, remarks=@remarks, sku=@sku, scheme_name=@scheme WHERE service_name=@oldName;"
                cmd.Parameters.AddWithValue("@name", txtServiceName.Text)
                cmd.Parameters.AddWithValue("@desc", Trim(txtServiceDescription.Text))
                cmd.Parameters.AddWithValue("@units", Trim(cmbUnitsOfMeasure.Text))
                cmd.Parameters.AddWithValue("@remarks", Trim(txtRemarks.Text))
                cmd.Parameters.AddWithValue("@sku", Trim(txtSKU.Text))
                cmd.Parameters.AddWithValue("@scheme", Trim(cmbDefaultTaxAccount.Text))
                cmd.Parameters.AddWithValue("@oldName", oldServiceName)
                success = db.nativeInsertUpdateDelete("", False, cmd)
                ' On a rename the same command is reused, so @name and @oldName carry over to the
                ' voucher and order line updates. success reflects only the service row update.
                If success AndAlso txtServiceName.Text <> oldServiceName Then
                    cmd.CommandText = "UPDATE service_sales SET service=@name WHERE service=@oldName;"
                    db.nativeInsertUpdateDelete("", False, cmd)
                    cmd.CommandText = "UPDATE po_so_item SET item=@name WHERE item=@oldName;"
                    db.nativeInsertUpdateDelete("", False, cmd)
                End If
            End If
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
        ' The success message key is chosen by mode: 1128 when creating and 1129 when altering.
        ' The form closes with DialogResult OK.
        If success Then
            MsgBox(String.Format(convertToSecondryLanguage(If(oldServiceName = "", "1128", "1129")), Me.Text), MsgBoxStyle.Information, _msgBoxOperationSuccess)
            DialogResult = Windows.Forms.DialogResult.OK
            Hide()
            Close()
            Dispose()
        Else
            ' On failure the form stays open so the user can correct the input and try again.
            MsgBox(String.Format(convertToSecondryLanguage("1130"), Me.Text) & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1130", CreateService_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
        End If
    End Sub

    ''' <summary>
    ''' Deletes oldServiceName after confirmation, unless a voucher still uses it.
    ''' </summary>
    Public Sub cmdDeleteService_Click(sender As Object, e As EventArgs) Handles cmdDeleteService.Click
        ' With no service loaded, or without delete permission, the method returns without showing
        ' any message.
        If oldServiceName = "" OrElse AppUserPermissions.checkPermisions("deleteService") = False Then Exit Sub
        If MsgBox(String.Format(convertToSecondryLanguage("1183"), oldServiceName), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, convertToSecondryLanguage("continue")) <> MsgBoxResult.Yes Then Exit Sub
        Dim success As Boolean = False
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            ' The service is deleted only when no service_sales row names it. Otherwise success
            ' stays False and the failure message is shown.
            If Not db.checkValueAlreadyExists(oldServiceName, "service_sales", "service") Then
                success = db.deleteService(oldServiceName)
            End If
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
        If Not success Then
            MsgBox(String.Format(convertToSecondryLanguage("1130"), Me.Text) & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1130", CreateService_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
        End If
        ' Called on the unshown default instance, the form is disposed either way so that the next
        ' use starts without oldServiceName.
        If success OrElse Not Visible Then
            DialogResult = Windows.Forms.DialogResult.OK
            Hide()
            Close()
            Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Closes the form with DialogResult Cancel and disposes it, so the next use starts with a new
    ''' instance.
    ''' </summary>
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Hide()
        Close()
        Dispose()
    End Sub

End Class
