Imports Newtonsoft.Json.Linq

Partial Public Class frmManufacturingJournal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Value of the consumed items plus the manufacturing expense.
    ''' </summary>
    Private Function getTotalInputValue() As Decimal
        Dim total As Decimal = 0
        For Each row As DataGridViewRow In dgSourceItems.Rows
            ' Val turns a blank or non-numeric cell into 0, so such rows add nothing; for example,
            ' row values 100 and 50 plus an expense of 20 give 170.
            total += CDec(Val(row.Cells("value").Value))
        Next
        Return total + CDec(Val(txtManufacturingExpense.Text))
    End Function

    Private Sub cmdCalculateDiscountPercentage_Click(sender As Object, e As EventArgs) Handles cmdCalculateDiscountPercentage.Click
        adjustValuesAutomatically(dgSourceItems, dgManufacturedItems)
    End Sub

    ''' <summary>
    ''' A template holds the items of both grids with their quantities (and each product's share)
    ''' and the expense; choosing one fills the grids, scaled by the multiplier.
    ''' </summary>
    Private Sub cmbMfgTemplate_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbMfgTemplate.SelectedIndexChanged
        ' TryCast gives Nothing when the selected value is not a string, so with no usable
        ' template the handler leaves the grids untouched.
        Dim json As String = TryCast(cmbMfgTemplate.SelectedValue, String)
        If String.IsNullOrEmpty(json) Then Exit Sub
        Dim template As JObject = JObject.Parse(json)
        ' A blank, zero or negative multiplier falls back to 1; with "2", a template quantity of 3
        ' becomes 6.
        Dim multiplier As Decimal = If(Val(txtMultiplier.Text) > 0, CDec(Val(txtMultiplier.Text)), 1)
        ' The empty prefix matches the source grid's column names and "mfg" the manufactured
        ' grid's, so one loop body serves both grids.
        For Each prefix As String In {"", "mfg"}
            Dim dg As DataGridView = If(prefix = "", dgSourceItems, dgManufacturedItems)
            ' Each grid is emptied first, so any lines entered by hand are replaced by the
            ' template.
            dg.Rows.Clear()
            For Each line As JObject In template(If(prefix = "", "source", "mfg"))
                addItemToGrid(dg, line("item").ToString)
                ' Reads the grid's last row as the line just added for this item.
                Dim row As DataGridViewRow = dg.Rows(dg.Rows.Count - 1)
                row.Cells(prefix & "displayQty").Value = CDec(line("qty")) * multiplier
                If prefix = "mfg" Then row.Cells("mfgdiscount").Value = line("share").ToString
                ' Making the quantity cell current lets dg_cellEndEdit, called next, work on this
                ' row as if the quantity had been typed.
                dg.CurrentCell = row.Cells(prefix & "displayQty")
                dg_cellEndEdit(dg, prefix = "mfg")
            Next
        Next
        ' The expense is scaled by the same multiplier as the quantities.
        txtManufacturingExpense.Text = Format(CDec(template("expense")) * multiplier, decimalFormat)
        adjustValuesAutomatically(dgSourceItems, dgManufacturedItems, True)
    End Sub

    ''' <summary>
    ''' Keeps the grids as a template under the name typed in the template box, replacing one of
    ''' that name.
    ''' </summary>
    Private Sub cmdSaveMfgTemplate_Click(sender As Object, e As EventArgs) Handles cmdSaveMfgTemplate.Click
        Dim templateName As String = Trim(cmbMfgTemplate.Text)
        ' Nothing is saved without a name or at least one manufactured line; the source grid may
        ' be empty.
        If templateName = "" OrElse dgManufacturedItems.Rows.Count = 0 Then
            cmbMfgTemplate.Focus()
            Exit Sub
        End If
        ' Builds the same shape the template loader reads: expense, source lines with item and
        ' qty, and mfg lines with item, qty and share.
        Dim template As New JObject(New JProperty("expense", CDec(Val(txtManufacturingExpense.Text))),
            New JProperty("source", New JArray(dgSourceItems.Rows.Cast(Of DataGridViewRow).Select(Function(r) New JObject(New JProperty("item", CStr(r.Cells("item").Value)), New JProperty("qty", CDec(Val(r.Cells("qty").Value))))))),
            New JProperty("mfg", New JArray(dgManufacturedItems.Rows.Cast(Of DataGridViewRow).Select(Function(r) New JObject(New JProperty("item", CStr(r.Cells("mfgitem").Value)), New JProperty("qty", CDec(Val(r.Cells("mfgqty").Value))), New JProperty("share", CDec(Val(r.Cells("mfgdiscount").Value))))))))
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            ' Deleting before adding makes saving under an existing name replace that template.
            db.deleteReferenceDoc("mfgTemplate_" & templateName)
            db.addReferenceDoc("mfgTemplate_" & templateName, template.ToString(Newtonsoft.Json.Formatting.None))
            MsgBox(convertToSecondryLanguage("1020"), MsgBoxStyle.Information, _msgBoxOperationSuccess)
        Catch ex As Exception
            Dim logfile As New LogFile
            logfile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") + vbCrLf + ex.Message + vbCrLf + convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            ' Runs on success and on failure, so the database is closed either way.
            db.closeDatabase()
        End Try
    End Sub

    Private Sub field_GotFocus(sender As Object, e As EventArgs) Handles cmbManufacturedItems1.GotFocus, cmbSourceItems1.GotFocus, txtInvoiceNo.GotFocus, txtManufacturingExpense.GotFocus, txtMultiplier.GotFocus,
            txtNepaliDate.GotFocus, cmbMfgTemplate.GotFocus
        CType(sender, Control).BackColor = Color.Yellow
    End Sub

    Private Sub field_LostFocus(sender As Object, e As EventArgs) Handles cmbManufacturedItems1.LostFocus, cmbSourceItems1.LostFocus, txtInvoiceNo.LostFocus, txtManufacturingExpense.LostFocus, txtMultiplier.LostFocus,
            txtNepaliDate.LostFocus, cmbMfgTemplate.LostFocus, txtNarration.LostFocus
        CType(sender, Control).BackColor = Color.White
        ' Leaving the multiplier box reloads the selected template, so the new multiplier takes
        ' effect and the grids are rebuilt; with no template selected, the reload exits at once.
        If sender Is txtMultiplier Then cmbMfgTemplate_SelectedIndexChanged(sender, e)
    End Sub

End Class
