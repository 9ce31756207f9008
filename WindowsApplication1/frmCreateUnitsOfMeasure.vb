Imports System.Data.SQLite

''' <summary>
''' Creates a unit of measure (name, symbol, UQC, simple or compound with its second unit and
''' conversion), or with oldUOM set alters that unit. A rename goes through the same helper calls
''' as frmAlterUnitsOfMeasure, so items that use the unit follow it.
''' </summary>
Public Class frmCreateUnitsOfMeasure

    ''' <summary>
    ''' Name of the unit to alter; empty to create one.
    ''' </summary>
    Public oldUOM As String = ""
    ''' <summary>
    ''' Form code handed to getErrorCode for this form's error codes.
    ''' </summary>
    Public Const CreateUnitsOfMeasure_FormCode As Integer = 1007

    Private Sub frmCreateUnitsOfMeasure_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' oldUOM goes to the permission check, so altering an existing unit is checked along with
        ' creating one.
        If AppUserPermissions.checkPermisions(Me.Name, oldUOM, "", "", True) = False Then
            Me.Hide()
            Me.Close()
            ' Dispose is posted through BeginInvoke so that it runs after the Load handler has
            ' returned.
            Me.BeginInvoke(New MethodInvoker(AddressOf Dispose))
            Exit Sub
        End If
        ' The UQC choices are the unit_value of each entry loadUnits returns.
        For Each u As struct_unit In loadUnits().Values
            cmbUQC.Items.Add(u.unit_value)
        Next
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            ' The unit being altered is removed from the second-unit list, so it cannot be chosen
            ' as its own second unit. When creating, oldUOM is empty and there is no such entry to
            ' remove.
            fillStrInCombo(cmbSecondUnit, db.getUnitsOfMeasure())
            cmbSecondUnit.Items.Remove(oldUOM)
            If oldUOM <> "" Then
                Dim rdr As SQLiteDataReader = Nothing
                Dim cmd As New SQLiteCommand
                cmd.CommandText = "SELECT * FROM units_measure WHERE units_name=@name;"
                cmd.Parameters.AddWithValue("@name", oldUOM)
                db.selectFromDatabase("", rdr, cmd)
                ' Only the first matching row is read. A value of "1" in isSimpleUnit ticks the
                ' compound box. The save path writes the same 1/0 compound flag into that column,
                ' so loading and saving agree.
                If rdr.Read() Then
                    txtUnitsName.Text = rdr("units_name").ToString
                    txtSymbol.Text = rdr("symbol").ToString
                    cmbUQC.Text = rdr("uqc").ToString
                    chkCompoundUnit.Checked = (rdr("isSimpleUnit").ToString = "1")
                    cmbSecondUnit.Text = rdr("second_unit").ToString
                    txtConversion.Text = rdr("conversion").ToString
                End If
                ' The reader is closed before Finally closes the database.
                rdr.Close()
            End If
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
        ' Called directly because setting Checked to the value it already has raises no
        ' CheckedChanged. Without this call, the second-unit and conversion controls could stay
        ' enabled for a simple unit.
        chkCompoundUnit_CheckedChanged(sender, e)
        loadControlsLanguage(Me)
        txtUnitsName.Focus()
    End Sub

    Private Sub chkCompoundUnit_CheckedChanged(sender As Object, e As EventArgs) Handles chkCompoundUnit.CheckedChanged
        cmbSecondUnit.Enabled = chkCompoundUnit.Checked
        txtConversion.Enabled = chkCompoundUnit.Checked
    End Sub

    Private Sub cmdSaveUnitsOfMeasure_Click(sender As Object, e As EventArgs) Handles cmdSaveUnitsOfMeasure.Click
        If Not checkCompanyFileExists() Then
            cmdCancel_Click(sender, e)
            Exit Sub
        End If
        Dim unitName As String = Trim(txtUnitsName.Text)
        Dim symbol As String = Trim(txtSymbol.Text)
        Dim conversion As Integer = 0
        ' Conversion must be a whole number. "2.5" or empty text fails to parse and leaves 0,
        ' which the check below rejects for a compound unit.
        Integer.TryParse(txtConversion.Text, conversion)
        Dim isCompound As Integer = If(chkCompoundUnit.Checked, 1, 0)
        ' A simple unit carries no second unit, even if one is still selected in the disabled
        ' combo.
        Dim secondUnit As String = If(chkCompoundUnit.Checked, cmbSecondUnit.Text, "")
        ' Name and symbol are always required. A compound unit also needs a second unit and a
        ' conversion of at least 1.
        If unitName = "" OrElse symbol = "" OrElse (chkCompoundUnit.Checked AndAlso (secondUnit = "" OrElse conversion <= 0)) Then
            MsgBox(String.Format(convertToSecondryLanguage("1126"), Me.Text) & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1126", CreateUnitsOfMeasure_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            txtUnitsName.Focus() : Exit Sub
        End If
        Dim success As Boolean = False
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            ' The duplicate check is skipped when the name is unchanged, so altering only the
            ' symbol or conversion of a unit does not clash with the unit itself.
            If unitName <> oldUOM AndAlso db.unitOfMeasurementExists(unitName) Then
                MsgBox(String.Format(convertToSecondryLanguage("1127"), Me.Text) & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1127", CreateUnitsOfMeasure_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                txtUnitsName.Focus() : Exit Sub
            End If
            ' An empty oldUOM means create. The export record is written only when the insert
            ' succeeded.
            If oldUOM = "" Then
                success = db.insertUnitsOfMeasure(unitName, symbol, False, cmbUQC.Text, isCompound, secondUnit, conversion)
                If success Then AppExportImport.insertUnitsOfMeasure(unitName, symbol, cmbUQC.Text, isCompound, secondUnit, conversion)
            ElseIf db.alterUnitsInUnitMeasure(oldUOM, unitName, symbol) AndAlso db.alterUnitsInItemMeasure(oldUOM, unitName) Then
                Dim cmd As New SQLiteCommand
                cmd.CommandText = "UPDATE units_measure SET uqc=@uqc, isSimpleUnit=@isSimpleUnit, second_unit=@second_unit, conversion=@conversion WHERE units_name=@name;"
                cmd.Parameters.AddWithValue("@uqc", cmbUQC.Text)
                cmd.Parameters.AddWithValue("@isSimpleUnit", isCompound)
                ' An empty second unit and a conversion of 0 are stored as NULL, so a simple unit
                ' keeps no second unit or conversion.
                cmd.Parameters.AddWithValue("@second_unit", If(secondUnit = "", DBNull.Value, CObj(secondUnit)))
                cmd.Parameters.AddWithValue("@conversion", If(conversion = 0, DBNull.Value, CObj(conversion)))
                ' The row is found by the new name, because the rename above has already changed
                ' units_name.
                cmd.Parameters.AddWithValue("@name", unitName)
                success = db.nativeInsertUpdateDelete("", False, cmd)
            End If
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
        If success Then
            ' Message 1128 reports a created unit, 1129 an altered one.
            MsgBox(String.Format(convertToSecondryLanguage(If(oldUOM = "", "1128", "1129")), Me.Text), MsgBoxStyle.Information, _msgBoxOperationSuccess)
            ' DialogResult OK tells the caller of ShowDialog that the unit was saved.
            DialogResult = Windows.Forms.DialogResult.OK
            Hide()
            Close()
            Dispose()
        Else
            MsgBox(String.Format(convertToSecondryLanguage("1130"), Me.Text) & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1130", CreateUnitsOfMeasure_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
        End If
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        ' DialogResult Cancel tells the caller that nothing was saved.
        DialogResult = Windows.Forms.DialogResult.Cancel
        Hide()
        Close()
        Dispose()
    End Sub

End Class
