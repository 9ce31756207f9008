Imports System.Data.SQLite

''' <summary>
''' Batches of one item. Three uses, by the fields the caller sets before showing it:
''' isOpeningStock - enter the batches of an item's opening quantity, handed back to
''' frmCreateInventoryItem's batch lists; allowAddingNewBatch - choose (or type) the batch of row
''' baseGridRowIndex of frmManufacturingJournal's consumed or, with isManufacturing, manufactured
''' items; otherwise - list the batches in stock, filtered by txtSearchBatch.
''' </summary>
Public Class frmBatchDetail

    Public itemName As String = ""
    Public openingQty As Decimal = 0
    Public isOpeningStock As Boolean = False
    Public allowAddingNewBatch As Boolean = False
    Public baseGridRowIndex As Integer = -1
    Public isManufacturing As Boolean = False
    ''' <summary>
    ''' Voucher being edited, whose own lines are left out of the stock shown.
    ''' </summary>
    Public v_id As String = ""

    Private Sub frmBatchDetail_Load(sender As Object, e As EventArgs) Handles Me.Load
        lblItemName.Text = itemName
        With dgBatch
            .Columns.Add("batch", My.Settings.ItemTable_BatchLabel)
            .Columns.Add("mfgDate", My.Settings.ItemTable_MfgDateLabel)
            .Columns.Add("expDate", My.Settings.ItemTable_ExpDateLabel)
            .Columns.Add("qty", convertToSecondryLanguage(If(isOpeningStock, "quantity", "units_left")))
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            .RowHeadersVisible = False
            ' Rows can be typed in only for opening stock or batch choice, and the grid is
            ' read-only exactly when no rows can be added.
            .AllowUserToAddRows = isOpeningStock OrElse allowAddingNewBatch
            .ReadOnly = Not .AllowUserToAddRows
        End With
        ' The item form's lists are parallel, so arrMfgDate, arrExpDate and arrBatchQty need at
        ' least as many entries as arrBatch.
        If isOpeningStock Then
            Dim f As frmCreateInventoryItem = frmCreateInventoryItem
            If f.arrBatch IsNot Nothing Then
                For i As Integer = 0 To f.arrBatch.Count - 1
                    dgBatch.Rows.Add(f.arrBatch(i), f.arrMfgDate(i), f.arrExpDate(i), f.arrBatchQty(i))
                Next
            End If
        Else
            loadBatches()
        End If
        txtSearchBatch.Visible = Not isOpeningStock
        lblSearchBatch.Visible = Not isOpeningStock
        loadControlsLanguage(Me)
        If allowAddingNewBatch Then dgBatch.Focus()
    End Sub

    Private Sub loadBatches()
        ' Clearing first lets each search keystroke replace the list instead of appending to it.
        dgBatch.Rows.Clear()
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            ' Purchases add units and sales subtract them, then the net is taken per batch. For
            ' example, 10 bought and 4 sold shows 6, while 10 bought and 10 sold is dropped by
            ' HAVING. Batches are ordered with the earliest expiry first, and IFNULL lets lines
            ' with a null batch match the search pattern.
            Dim cmd As New SQLiteCommand("SELECT batch, MAX(mfg_date), MAX(exp_date), SUM(q) FROM (SELECT batch, mfg_date, exp_date, units AS q, v_id FROM purchases WHERE item=@item UNION ALL SELECT batch, mfg_date, exp_date, -units, v_id FROM sales WHERE item=@item) WHERE v_id <> @vid AND IFNULL(batch,'') LIKE @batch GROUP BY batch HAVING SUM(q) <> 0 ORDER BY MAX(exp_date);")
            cmd.Parameters.AddWithValue("@item", itemName)
            ' With no voucher being edited, -2 is compared instead, so only lines whose v_id is -2
            ' are left out.
            cmd.Parameters.AddWithValue("@vid", If(v_id = "", -2, CInt(v_id)))
            ' The trimmed search is wrapped in % to match anywhere in the batch. An empty search
            ' becomes "%%" and matches every batch.
            cmd.Parameters.AddWithValue("@batch", "%" & Trim(txtSearchBatch.Text) & "%")
            Dim rdr As SQLiteDataReader = Nothing
            db.selectFromDatabase("", rdr, cmd)
            Do While rdr.Read()
                dgBatch.Rows.Add(rdr(0).ToString, rdr(1).ToString, rdr(2).ToString, rdr(3).ToString)
            Loop
            rdr.Close()
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try
    End Sub

    Private Sub txtSearchBatch_TextChanged(sender As Object, e As EventArgs) Handles txtSearchBatch.TextChanged
        ' Text changes made before the form is visible do not query the database; Load does the
        ' first fill.
        If Visible Then loadBatches()
    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        ' Commits the cell still being edited so its value is read below.
        dgBatch.EndEdit()
        If isOpeningStock Then
            ' The item form checks that the quantities add up to its opening quantity.
            With frmCreateInventoryItem
                ' New lists replace the old ones, so reopening the dialog does not append the same
                ' batches twice.
                .arrBatch = New ArrayList : .arrBrand = New ArrayList : .arrMfgDate = New ArrayList : .arrExpDate = New ArrayList
                .arrBatchQty = New ArrayList : .arrWeight = New ArrayList : .arrHeight = New ArrayList : .arrCount = New ArrayList
                For Each row As DataGridViewRow In dgBatch.Rows
                    If row.IsNewRow Then Continue For
                    .arrBatch.Add(CStr(row.Cells("batch").Value & ""))
                    .arrMfgDate.Add(CStr(row.Cells("mfgDate").Value & ""))
                    .arrExpDate.Add(CStr(row.Cells("expDate").Value & ""))
                    .arrBatchQty.Add(CStr(row.Cells("qty").Value & ""))
                    ' Blank entries keep all eight lists the same length as arrBatch.
                    .arrBrand.Add("") : .arrWeight.Add("") : .arrHeight.Add("") : .arrCount.Add("")
                Next
            End With
        ElseIf allowAddingNewBatch Then
            ' With no row or an empty batch, OK does nothing and the dialog stays open.
            If dgBatch.CurrentRow Is Nothing OrElse CStr(dgBatch.CurrentRow.Cells("batch").Value & "") = "" Then Exit Sub
            Dim prefix As String = If(isManufacturing, "mfg", "")
            ' With isManufacturing the prefix gives columns mfgbatch, mfgmfgDate and mfgexpDate in
            ' the manufactured grid. baseGridRowIndex must name an existing row there; the default
            ' -1 is not one.
            Dim target As DataGridViewRow = If(isManufacturing, frmManufacturingJournal.dgManufacturedItems, frmManufacturingJournal.dgSourceItems).Rows(baseGridRowIndex)
            For Each col As String In New String() {"batch", "mfgDate", "expDate"}
                target.Cells(prefix & col).Value = CStr(dgBatch.CurrentRow.Cells(col).Value & "")
            Next
        End If
        DialogResult = Windows.Forms.DialogResult.OK
        Hide()
        Close()
        Dispose()
    End Sub

    Private Sub dgBatch_KeyDown(sender As Object, e As KeyEventArgs) Handles dgBatch.KeyDown
        If e.KeyCode = Keys.Enter AndAlso Not isOpeningStock Then
            ' Suppressing Enter stops the grid from moving to the next row, so cmdOK reads the row
            ' the user chose.
            e.SuppressKeyPress = True
            cmdOK_Click(sender, e)
        End If
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Hide()
        Close()
        Dispose()
    End Sub

End Class
