''' <summary>
''' Dialog that reads each line of the itemhsn file under the backup path into a one-column table
''' and filters it live as the user types. A caller can set itemNameToSearch before showing it to
''' prefill the search box, then read the chosen code from hsnCode after it closes. Enter in the
''' search box moves focus to the grid. Enter in the grid copies the selected row's code into
''' hsnCode and closes with OK. Save does the same selection when no code has been picked yet.
''' </summary>
Public Class frmSearchHSNCode
    Dim dt As DataTable
    Public hsnCode As String
    Public itemNameToSearch As String
    ''' <summary>
    ''' Set while Save calls the grid's Enter handler, which calls Save back. While it is set, the
    ''' inner Save call skips selection, so the two calls do not recurse without end.
    ''' </summary>
    Private selectingHSN As Boolean
    Private Sub frmSearchHSNCode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        loadControlsLanguage(Me)
        txtSearch.Focus()
        hsnCode = ""
        Dim column = New DataColumn("HSN")
        column.DataType = System.Type.GetType("System.String")
        dt = New DataTable
        dt.Columns.Add(column)

        Try
            dgHSN.Rows.Clear()
            ' Each file line becomes one row. If the file is missing or unreadable, the empty
            ' Catch leaves the grid empty and the form still opens.
            For Each line As String In System.IO.File.ReadAllLines(GlobalDefines.myDocumentBKPath & "\itemhsn")
                Dim r As DataRow = dt.NewRow
                r(0) = line
                dt.Rows.Add(r)
            Next
            dgHSN.Columns(0).DataPropertyName = "HSN"
            dgHSN.AutoGenerateColumns = False
            dgHSN.DataSource = dt
            dgHSN.RowsDefaultCellStyle.WrapMode = DataGridViewTriState.[True]
            dgHSN.Refresh()
            ' Setting the text fires TextChanged, so the grid opens already filtered.
            If itemNameToSearch <> "" Then
                txtSearch.Text = itemNameToSearch
            End If
        Catch
        End Try
    End Sub

    Private Sub frmSearchHSNCode_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        'Adjust the form to resize and fix at center
        adjustForm(Me, , True)
    End Sub
    Private Sub txtSearch_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtSearch.TextChanged
        Dim dv As DataView = New DataView(dt)
        Dim filterText As New System.Text.StringBuilder()
        ' Wildcard and bracket characters are wrapped in brackets and quotes are doubled, so typed
        ' text matches literally; for example "5%" becomes "5[%]".
        For Each ch As Char In txtSearch.Text
            Select Case ch
                Case "["c, "]"c, "*"c, "%"c
                    filterText.Append("[").Append(ch).Append("]")
                Case "'"c
                    filterText.Append("''")
                Case Else
                    filterText.Append(ch)
            End Select
        Next
        ' This matches the text anywhere in the line. An empty box gives '%%', which shows every
        ' row.
        dv.RowFilter = String.Format("HSN LIKE '%{0}%'", filterText.ToString())
        dgHSN.DataSource = dv
    End Sub

    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click, ExitToolStripMenuItem.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub cmdSaveService_Click(sender As System.Object, e As System.EventArgs) Handles cmdSaveService.Click, SaveToolStripMenuItem.Click
        If hsnCode = "" AndAlso Not selectingHSN Then
            selectingHSN = True
            dgHSN_KeyDown(sender, New KeyEventArgs(Keys.Enter))
            selectingHSN = False
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub txtSearch_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.GotFocus
        txtGotFocus(txtSearch)
    End Sub

    Private Sub txtSearch_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.LostFocus
        txtLostFocus(txtSearch)
    End Sub
    Private Sub dgHSN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgHSN.GotFocus
        dgGotFocus(dgHSN)
    End Sub

    Private Sub dgHSN_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgHSN.LostFocus
        dgLostFocus(dgHSN)
    End Sub

    Private Sub txtSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSearch.KeyDown
        ' Key code 13 is Enter.
        If e.KeyCode = 13 Then
            dgHSN.Focus()
        End If
    End Sub

    Private Sub dgHSN_KeyDown(sender As Object, e As KeyEventArgs) Handles dgHSN.KeyDown
        If e.Modifiers = Windows.Forms.Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            txtSearch.Focus()
        ElseIf e.KeyCode = Keys.Enter Then 'Enter
            If dgHSN.Rows.Count > 0 Then
                If dgHSN.SelectedRows.Count > 0 Then
                    Dim entireHSN As String = dgHSN.SelectedRows(0).Cells(0).Value.ToString
                    If entireHSN <> "" Then
                        ' Keeps only the text before the first hyphen; for example,
                        ' "8471-Computers" has the hyphen at index 4, so Mid(…,1,4) gives "8471".
                        If entireHSN.IndexOf("-") >= 0 Then
                            hsnCode = Mid(entireHSN, 1, entireHSN.IndexOf("-"))
                        Else
                            hsnCode = entireHSN
                        End If
                    End If
                End If
            End If
            ' Save runs even when no row is selected, so the dialog returns OK with hsnCode left
            ' empty.
            e.SuppressKeyPress = True
            cmdSaveService_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then 'ESC
            txtSearch.Focus()
        End If
    End Sub

End Class
