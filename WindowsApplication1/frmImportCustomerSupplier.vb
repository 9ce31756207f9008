''' <summary>
''' Lets a user add customer or supplier accounts in bulk. Tab-separated rows are pasted from the
''' clipboard into a nine-column grid, where they can be reviewed or deleted, and are then saved row
''' by row as accounts through AppDataHelper. The account type combo box decides whether every saved
''' row becomes a debtor or a creditor account. A separate button writes a header-only Excel
''' workbook with the same nine columns, so data can be prepared in the order that pasting and
''' saving read it. Save results are reported one line per row in the log text box, which the clear
''' button empties along with the grid.
''' </summary>
Public Class frmImportCustomerSupplier

    ''' <summary>
    ''' Rebuilds the grid from clipboard text and returns True only if the whole paste finished. The
    ''' text is split on carriage returns into rows and on tabs into cells, and cells are written
    ''' from the grid's current cell onward. Column 0 loses its quotes, and columns 1 and 4 are
    ''' normalised to decimals.
    ''' </summary>
    Private Function pasteButton() As Boolean
        Dim log As LogFile = New LogFile
        log.writetolog("entering - pasteButton()", False)
        Dim bSuccess As Boolean = False
        Try
            dgData.Rows.Clear()
            ' The single empty row added here gives the grid a current cell, whose row and column
            ' become the starting point for the paste.
            dgData.Rows.Add()
            Dim s As String = Clipboard.GetText()
            ' Splitting only on Chr(13) leaves the line feed of each CRLF at the start of the next
            ' line, so every line after the first begins with a line feed in column 0. Save strips
            ' it from the name later.
            Dim lines() As String = s.Split(Chr(13))
            log.writetolog(s, False)
            Dim i As Integer = 0
            Dim iRow As Integer = dgData.CurrentCell.RowIndex
            Dim iCol As Integer = dgData.CurrentCell.ColumnIndex

            log.writetolog("=> iRow: " & iRow & " iCol: " & iCol, False)

            Dim myCell As DataGridViewCell = Nothing
            Dim line As String
            For Each line In lines
                Dim cells() As String = line.Split(Chr(9))
                ' More than nine values on a line rejects the paste through the FormatException
                ' handler, although rows already written stay in the grid. Fewer than nine values
                ' are accepted and leave the remaining cells empty.
                If cells.Count > 9 Then
                    Throw New FormatException("Total number of columns must be 9")
                End If
                For i = 0 To cells.Count - 1
                    log.writetolog("processing value:" & cells(i), False)
                    Dim sVal As String = cells(i)
                    Select Case i
                        Case 0
                            sVal = sVal.Replace("'", "").Replace("""", "")
                        Case 1, 4
                            Dim temp As Decimal = 0
                            ' TryParse leaves temp at 0 when parsing fails, so text such as "abc"
                            ' in the opening balance or credit period becomes "0".
                            Decimal.TryParse(sVal, temp)
                            sVal = temp
                    End Select

                    ' Cells are placed relative to the starting column. If iCol + i runs past the
                    ' last column, the grid throws, and the general handler catches it.
                    dgData.Item(iCol + i, iRow).Value = sVal
                Next
                ' A row is added only while more lines remain. For example, with three lines
                ' starting at row 0, rows are added after the first and second lines but not after
                ' the third.
                iRow = iRow + 1
                If iRow < lines.Count Then
                    dgData.Rows.Add()
                End If

            Next
            bSuccess = True
        Catch fe As FormatException
            MsgBox("The data you pasted is in the wrong format for the cell" & fe.Message, MsgBoxStyle.Exclamation)
            log.writetolog(fe.Message, False)
            bSuccess = False
        Catch ex As Exception
            ' Any other error is logged with a user-facing message, and the paste reports failure.
            log.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & _
                                                                ex.Message & vbNewLine & _
                                                                "Kindly contact us at support@ledgerdesk.example", "Operation Failed")
            bSuccess = False
        End Try
        log.writetolog("returning :" & bSuccess, False)
        log.writetolog("exiting - pasteButton()", False)
        Return bSuccess
    End Function

    ''' <summary>
    ''' When the permission check fails, the form is hidden and closed, and disposal is queued with
    ''' BeginInvoke so it runs after Load returns rather than inside this event.
    ''' </summary>
    Private Sub frmImportCustomerSupplier_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Not AppUserPermissions.checkPermisions(Me.Name, "", "", "") Then
            Me.Hide()
            Me.Close()
            Me.BeginInvoke(New MethodInvoker(AddressOf Dispose))
            Return
        End If
        ' Index 0 is the customer entry, so rows are saved as debtors unless the user picks
        ' another type.
        cmbAccountType.SelectedIndex = 0 'default to customer
    End Sub

    Private Sub frmImportCustomerSupplier_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        adjustForm(Me, False)
    End Sub

    Private Sub ToolStripButton1_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' Clears both the save log and the grid, so the next paste or save starts fresh.
        txtLog.Text = ""
        dgData.Rows.Clear()
    End Sub

    Private Sub QuitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles QuitToolStripMenuItem.Click
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub CopyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyToolStripMenuItem.Click
        Dim log As LogFile = New LogFile
        Try
            ' Puts the selected grid cells on the clipboard in the grid's own clipboard format.
            Clipboard.SetDataObject(Me.dgData.GetClipboardContent())
        Catch ex As Exception
            log.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & _
                                                                ex.Message & vbNewLine & _
                                                                "Kindly contact us at support@ledgerdesk.example", "Operation Failed")
        End Try
    End Sub

    Private Sub PasteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PasteToolStripMenuItem.Click
        pasteButton()
    End Sub

    ''' <summary>
    ''' Saves each grid row as an account, reading the nine fields by column position and appending
    ''' one result line per row to txtLog. The database is closed in Finally. Because the catch sits
    ''' outside the loop, an exception stops all remaining rows.
    ''' </summary>
    Private Sub SaveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveToolStripMenuItem.Click
        Me.txtLog.Text = Now.ToString
        Me.Cursor = Cursors.WaitCursor
        Dim db As New AppDataHelper
        Try

            db.openDatabase("")
            'For each cell in the datagridview,
            '1. Check if the value is set - blank it if it's empty
            For i As Integer = 0 To dgData.Rows.Count - 1 Step 1
                ' Cells that are Nothing or whitespace-only are set to "", so the ToString calls
                ' below cannot meet a null value and blank fields reach the database as empty
                ' strings.
                For j As Integer = 0 To dgData.ColumnCount - 1 Step 1
                    If IsNothing(dgData.Item(j, i).Value) Then
                        dgData.Item(j, i).Value = ""
                    Else
                        If Trim(dgData.Item(j, i).Value.ToString) = "" Then
                            dgData.Item(j, i).Value = ""
                        End If
                    End If
                Next
                ' Quotes and line breaks are stripped from the name, including the leading line
                ' feed that pasting leaves on later rows. A name that ends up empty skips the row.
                Dim aname As String = convertWritableString(dgData.Item(0, i).Value.ToString.Replace("'", "").Replace(vbCr, "").Replace(vbLf, "").Replace("""", ""))
                If aname = "" Then
                    txtLog.Text = txtLog.Text & vbNewLine & "Account not created. Account name is blank."
                    Continue For
                End If
                Dim opBal As Decimal = 0
                ' The cell value is converted to text for parsing, and anything unparsable leaves
                ' the opening balance at 0.
                Decimal.TryParse(dgData.Item(1, i).Value, opBal)
                Dim address1 As String = convertWritableString(dgData.Item(2, i).Value.ToString)
                Dim address2 As String = convertWritableString(dgData.Item(3, i).Value.ToString)
                Dim creditPeriod As Decimal = 0
                Decimal.TryParse(dgData.Item(4, i).Value, creditPeriod)
                ' The credit period is clamped to the range 0 to 365. For example, 400 becomes 365
                ' and -5 becomes 0.
                If (creditPeriod < 0) Then creditPeriod = 0
                If (creditPeriod > 365) Then creditPeriod = 365

                Dim phone As String = convertWritableString(dgData.Item(5, i).Value.ToString)
                Dim email As String = convertWritableString(dgData.Item(6, i).Value.ToString)
                Dim tax1 As String = convertWritableString(dgData.Item(7, i).Value.ToString)
                Dim tax2 As String = convertWritableString(dgData.Item(8, i).Value.ToString)


                Dim acType As String = "d"
                Dim actGroup As String = "Sundry Debtors"
                ' Only the exact text "Supplier" selects a creditor account under Sundry
                ' Creditors; any other text keeps the debtor defaults.
                If cmbAccountType.Text = "Supplier" Then
                    acType = "c"
                    actGroup = "Sundry Creditors"
                End If
                ' The Boolean returned by insertAccountDetail decides which message the log gets.
                ' The trailing empty strings fill its remaining parameters.
                If db.insertAccountDetail(aname, address1, phone, actGroup, db.getFinYr(), address2, email, tax1, tax2, opBal, acType, creditPeriod, "", "", "", "", "", "", "") Then
                    txtLog.Text = txtLog.Text & vbNewLine & String.Format("{0} created", aname)
                Else
                    txtLog.Text = txtLog.Text & vbNewLine & String.Format("{0} not created", aname)
                End If

            Next

        Catch ex As Exception
            Dim log As LogFile = New LogFile()
            log.writeExceptionToLogFile(ex, "Some error occurred." & vbNewLine & _
                                                                ex.Message & vbNewLine & _
                                                                "Kindly contact us at support@ledgerdesk.example", "Operation Failed")
        Finally
            ' Runs even after an exception, so the database is always closed and the log always
            ' ends with the completion line.
            db.closeDatabase()
            Me.txtLog.Text = txtLog.Text & vbNewLine & "Operation Complete. Check logs above."
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub quitToolbarButton_Click(sender As Object, e As EventArgs) Handles quitToolbarButton.Click
        ' The toolbar buttons reuse the menu handlers, so both paths behave the same.
        QuitToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub SaveToolStripButton_Click(sender As Object, e As EventArgs) Handles SaveToolStripButton.Click
        SaveToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub CopyToolStripButton_Click(sender As Object, e As EventArgs) Handles CopyToolStripButton.Click
        CopyToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub PasteToolStripButton_Click(sender As Object, e As EventArgs) Handles PasteToolStripButton.Click
        pasteButton()
    End Sub

    Private Sub dgData_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgData.CellContentClick

    End Sub

    ''' <summary>
    ''' Pressing Delete removes the current row unless it is the grid's new-row placeholder. Handled
    ''' stays False, so the grid still processes the key itself.
    ''' </summary>
    Private Sub dgData_KeyDown(sender As Object, e As KeyEventArgs) Handles dgData.KeyDown
        If IsNothing(dgData.CurrentRow) Then
            ' there are no rows left in the datagridview. 
            ' Example: open register drill down => delete all rows => press delete
            Return
        End If
        If e.KeyCode = Keys.Delete AndAlso dgData.CurrentRow.Index <> -1 Then
            If Not dgData.CurrentRow.IsNewRow Then
                dgData.Rows.RemoveAt(dgData.CurrentRow.Index)
                e.Handled = False
            End If
        End If
    End Sub

    Private Sub SplitContainer1_Panel2_Paint(sender As Object, e As PaintEventArgs) Handles SplitContainer1.Panel2.Paint

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Opens a fixed help video through AppReports.displayInIE.
        Dim reports As AppReports = New AppReports()
        reports.displayInIE("https://www.youtube.com/watch?v=d5mDvWwgLiU")
    End Sub

    ''' <summary>
    ''' Copies the template workbook to the desktop path, overwriting any earlier copy, and opens it
    ''' in a new Excel instance. It writes the nine headers in the column order that pasteButton and
    ''' Save read, then saves. There is no Catch, so an exception reaches the caller after Finally
    ''' has cleaned up, and the success prompt is skipped.
    ''' </summary>
    Private Sub cmdDownloadExcel_Click(sender As Object, e As EventArgs) Handles cmdDownloadExcel.Click

        Dim xlApp As Microsoft.Office.Interop.Excel.Application

        Dim xlWorkBook As Microsoft.Office.Interop.Excel.Workbook = Nothing

        Dim xlWorkSheet As Microsoft.Office.Interop.Excel.Worksheet = Nothing

        Dim dSheet1Path As String = desktopBKPath & "\import_accounts.xlsx"

        xlApp = New Microsoft.Office.Interop.Excel.Application
        Try

        FileIO.FileSystem.CopyFile(GlobalDefines.myDocumentBKPath & "\import_excel.xlsx", dSheet1Path, True)
        xlWorkBook = xlApp.Workbooks.Open(dSheet1Path)

        xlWorkSheet = xlWorkBook.Worksheets("Sheet1")

        xlWorkSheet.Cells(1, 1).value = "Account Name"
        xlWorkSheet.Cells(1, 2).value = "Opening Balance"
        xlWorkSheet.Cells(1, 3).value = "Address Line1"
        xlWorkSheet.Cells(1, 4).value = "Address Line2"
        xlWorkSheet.Cells(1, 5).value = "Credit Period"
        xlWorkSheet.Cells(1, 6).value = "Phone Number"
        xlWorkSheet.Cells(1, 7).value = "Email id"
        xlWorkSheet.Cells(1, 8).value = "Tax No1"
        xlWorkSheet.Cells(1, 9).value = "Tax No2"
        ' Bold and the larger font apply to A1 through I1, the nine header cells.
        xlWorkSheet.Range("A1", "I1").Font.Bold = True
        xlWorkSheet.Range("A1", "I1").Font.Size = 14

        xlWorkSheet.Columns.AutoFit()

        xlWorkBook.Save()
        Finally
            ' The workbook is closed without saving again because it was already saved. The COM
            ' objects are released in order: worksheet, workbook, then the Excel application.
            If xlWorkBook IsNot Nothing Then xlWorkBook.Close(False)
            xlApp.Quit()

            If xlWorkSheet IsNot Nothing Then releaseObject(xlWorkSheet)
            If xlWorkBook IsNot Nothing Then releaseObject(xlWorkBook)
            releaseObject(xlApp)
        End Try

        ' Choosing Yes starts Excel with the saved path quoted, so a desktop path containing
        ' spaces stays a single argument.
        Select Case MsgBox("Excel file has been saved on your Desktop." & vbNewLine & _
                      "Do you want to open it now?", MsgBoxStyle.Information + vbYesNo, "Operation Success")
            Case MsgBoxResult.Yes
                ' open in excel
                Process.Start("excel", """" & dSheet1Path & """")
        End Select
    End Sub
End Class
