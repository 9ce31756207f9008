Imports System.Data.SQLite

''' <summary>
''' Universal search (Ctrl+F): finds accounts, items and vouchers whose name, number or narration
''' holds the typed text, and opens the chosen one through the same links the reports use.
''' </summary>
Public Class frmSearch

    ''' <summary>
    ''' True while accounts are part of the search.
    ''' </summary>
    Public searchInAccounts As Boolean = True

    Private Sub frmSearch_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Without permission, the form hides, closes and queues its own disposal, then leaves
        ' before any control is set up.
        If AppUserPermissions.checkPermisions(Me.Name, "", "", "", True) = False Then
            Me.Hide()
            Me.Close()
            Me.BeginInvoke(New MethodInvoker(AddressOf Dispose))
            Exit Sub
        End If
        ' The accounts box starts from the public field, while items and vouchers always start
        ' checked.
        chkSearchInAccounts.Checked = searchInAccounts
        chkSearchInItems.Checked = True
        chkSearchInVouchers.Checked = True
        With dgSearchResult
            .AllowUserToAddRows = False
            .ReadOnly = True
            .RowHeadersVisible = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            .Columns.Add("type", convertToSecondryLanguage("type"))
            .Columns.Add("name", convertToSecondryLanguage("name"))
            .Columns.Add("detail", convertToSecondryLanguage("details"))
            .Columns.Add("link", "")
            .Columns("link").Visible = False
        End With
        loadControlsLanguage(Me)
        txtSearch.Focus()
    End Sub

    ''' <summary>
    ''' The search runs again on every keystroke and on every checkbox change, and it starts by
    ''' clearing the old results.
    ''' </summary>
    Private Sub search(sender As Object, e As EventArgs) Handles txtSearch.TextChanged, chkSearchInAccounts.CheckedChanged, chkSearchInItems.CheckedChanged, chkSearchInVouchers.CheckedChanged
        ' The accounts choice is copied back to the public field, so the field holds the last
        ' state of the checkbox.
        searchInAccounts = chkSearchInAccounts.Checked
        dgSearchResult.Rows.Clear()
        ' Blank text, or no company file, leaves the grid empty.
        If Trim(txtSearch.Text) = "" OrElse Not checkCompanyFileExists() Then Exit Sub
        Dim queries As New List(Of String)
        ' Each enabled query returns up to 100 rows in the same four columns as the grid: type,
        ' name, detail and link. Items also match on barcode or sku. Vouchers also match on
        ' narration or ref_no, and come newest first.
        If chkSearchInAccounts.Checked Then queries.Add("SELECT 'account', aname, a_type, 'bk://ledger?' || aname FROM account_detail WHERE aname LIKE @q ORDER BY aname LIMIT 100;")
        If chkSearchInItems.Checked Then queries.Add("SELECT 'item', item, IFNULL(item_desc,''), 'bk://item?' || item FROM item_measure WHERE item LIKE @q OR barcode LIKE @q OR sku LIKE @q ORDER BY item LIMIT 100;")
        If chkSearchInVouchers.Checked Then queries.Add("SELECT v_type, vch_no, date || '  ' || debit || ' / ' || credit || '  ' || amount, 'bk://v_id?' || v_id FROM vouchers WHERE vch_no LIKE @q OR narration LIKE @q OR ref_no LIKE @q ORDER BY date DESC LIMIT 100;")
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            For Each sql As String In queries
                Dim cmd As New SQLiteCommand(sql)
                ' The text is wrapped in % on both sides, so it matches anywhere in a field, e.g.
                ' "ram" finds "Ramesh". The same parameter serves every @q in the query.
                cmd.Parameters.AddWithValue("@q", "%" & Trim(txtSearch.Text) & "%")
                Dim rdr As SQLiteDataReader = Nothing
                db.selectFromDatabase("", rdr, cmd)
                Do While rdr.Read()
                    ' Only the type column goes through language conversion, so voucher types and
                    ' the words account and item show in the user's language.
                    dgSearchResult.Rows.Add(convertToSecondryLanguage(rdr(0).ToString), rdr(1).ToString, rdr(2).ToString, rdr(3).ToString)
                Loop
                ' Each reader is closed before the next query runs on the same connection.
                rdr.Close()
            Next
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            ' The connection is closed even when a query throws.
            db.closeDatabase()
        End Try
    End Sub

    Private Sub cmdOpen_Click(sender As Object, e As EventArgs) Handles cmdOpen.Click, dgSearchResult.CellDoubleClick
        ' Nothing happens when no row is selected.
        If dgSearchResult.CurrentRow Is Nothing Then Exit Sub
        ' The link is read from the hidden column filled by the search.
        Dim link As String = dgSearchResult.CurrentRow.Cells("link").Value.ToString
        ' The link's value is escaped so that names holding "?" or "%" come back whole.
        link = link.Substring(0, link.IndexOf("?") + 1) & Uri.EscapeDataString(link.Substring(link.IndexOf("?") + 1))
        Dim description As String = ""
        Dim db As New AppDataHelper
        ' navigateBKURL turns the link into a target, and navigateToForms opens it with this form.
        navigateToForms(db.navigateBKURL(link, description), Me)
    End Sub

    Private Sub txtSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSearch.KeyDown
        ' Down or Enter moves from the text box into the results. Suppressing the key keeps it
        ' from reaching the text box.
        If e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Enter Then
            dgSearchResult.Focus()
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub dgSearchResult_KeyDown(sender As Object, e As KeyEventArgs) Handles dgSearchResult.KeyDown
        ' Enter opens the current row by the same path as the Open button. Suppressing the key
        ' stops the grid from also moving to the next row.
        If e.KeyCode = Keys.Enter Then
            cmdOpen_Click(sender, e)
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        ' Cancelling hides, closes and disposes the form with a Cancel result.
        DialogResult = Windows.Forms.DialogResult.Cancel
        Hide()
        Close()
        Dispose()
    End Sub

End Class
