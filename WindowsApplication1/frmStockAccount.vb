' Form for entering or editing one stock closing-balance entry, made of a stock name, an as-on
' date and an amount. On load it checks permissions, fills the name list from the stock table,
' limits the date picker to the range from the day before the financial year start up to today,
' and prefills the fields when oldStockId is not -1. Saving runs inside one SQLite transaction: it
' removes the old entry, rejects a name and date pair that already exists, inserts the new row,
' passes it to insertStock and, in BK web mode, posts it to the server. The transaction commits
' only if every step succeeds.
Imports WindowsApplication1.AppDataHelper
Imports System.Data.SQLite
Imports System.IO
Imports System.Xml
Imports System.Data.OleDb
Imports System.Threading.Thread


Public Class frmStockAccount

    ''' <summary>
    ''' Passed to getErrorCode so that error codes shown to the user identify this form.
    ''' </summary>
    Public Const StockAccount_FormCode = 1051

    ''' <summary>
    ''' -1 marks a new entry, and any other value is the id of the entry being edited. Integers
    ''' start at 0, so a caller must set -1 explicitly before the form loads, because both Load and
    ''' save read this field.
    ''' </summary>
    Public oldStockId As Integer

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        'close the form and release resources
        DialogResult = (System.Windows.Forms.DialogResult.Cancel)
        Me.Hide()
        Me.Close()
        MyBase.Dispose()
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        ExitToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub frmStockAccount_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim uniqueId As String = ""
        ' An edit passes its entry id to the permission check, while a new entry passes an empty
        ' string.
        If oldStockId <> -1 Then
            uniqueId = oldStockId
        End If
        If Not AppUserPermissions.checkPermisions(Me.Name, uniqueId, "", "", True) Then
            Me.Hide()
            Me.Close()
            ' Dispose is queued with BeginInvoke because the form is still running its own Load
            ' handler at this point.
            Me.BeginInvoke(New MethodInvoker(AddressOf Dispose))
            Return
        End If

        Dim dbObj As New AppDataHelper


        Try


            dbObj.openDatabase("")


            Dim dr As SQLiteDataReader = Nothing

            dbObj.getStockTable(False, dr)
            Me.cmbStockName.Items.Clear()
            While dr.Read()
                Me.cmbStockName.Items.Add(dr("stock_name"))
            End While

            ' Today's date with no time part, so any time later today still falls within range.
            Me.calStockAsOn.MaxDate = New Date(Year(Now()), Month(Now()), Now.Day)
            'get this financial year starting date
            Me.calStockAsOn.MinDate = dbObj.convertDateFromSqliteToDisplayFormat(dbObj.getFinYr()).AddDays(-1)
            ' Today is the default date. An edit replaces it below.
            Me.calStockAsOn.Value = New Date(Year(Now()), Month(Now()), Now.Day)

            If oldStockId <> -1 Then
                dr = Nothing
                ' The fields are read straight from dr after this call, with no Read here.
                dbObj.fetchStockEntryDetails(oldStockId, dr)
                Me.cmbStockName.Text = dr("stock_name")
                Me.calStockAsOn.Value = dbObj.convertDateFromSqliteToDisplayFormat(dr("date"))
                Me.txtStockAmount.Text = dr("cl_bal")
            End If

            Me.cmbStockName.Focus()
            '######################
            ' AUTO LANGUAGE SELECTION
            Dim ctrl As Control = Me

            ' Runs after the fields are filled and replaces control texts with the selected
            ' language.
            GlobalDefines.loadControlsLanguage(ctrl)
            '########################

        Catch ex As Exception
            Dim log As New LogFile
            ' The error is logged and the form stays open, possibly with a partly filled list.
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") + vbCrLf + ex.Message + vbCrLf + convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            ' Runs in Finally so the connection is released even when loading fails.
            dbObj.closeDatabase()
        End Try


    End Sub

    Private Sub frmStockAccount_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        adjustForm(Me, False, True)
    End Sub

    Private Sub cmdSaveService_Click(sender As Object, e As EventArgs) Handles cmdSaveService.Click


        ' With no company file the form closes with Cancel, the same way as Exit.
        If Not checkCompanyFileExists() Then 'CHECK FOR NO COMPANY
            DialogResult = (System.Windows.Forms.DialogResult.Cancel)
            Me.Hide()
            Me.Close()
            MyBase.Dispose()
            Return
        End If

        ' The name must be non-empty after convertWritableString, and the amount must pass
        ' IsNumeric. For example, "abc" is rejected here before any database work.
        If convertWritableString(Me.cmbStockName.Text) = vbNullString Or Not IsNumeric(Me.txtStockAmount.Text) Then
            MsgBox(convertToSecondryLanguage("1361") + vbCrLf + vbCrLf + "ERRCODE: " + getErrorCode("1362", StockAccount_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            Me.cmbStockName.Focus()
            Exit Sub
        End If
        Dim details = Nothing


        Dim uniqueId As String = ""
        ' Only web mode gets a server id. Otherwise the empty string is stored in
        ' unique_server_id.
        If isBKWebModeEnabled = True Then
            uniqueId = getUniqueServerID()
        End If
        If isBKWebModeEnabled Then
            Me.Cursor = Cursors.WaitCursor
            ' In web mode the company database is regenerated before saving, with a wait cursor
            ' shown meanwhile.
            generateCompanyDbForBKWebWithLatestData(System.IO.Path.GetFileNameWithoutExtension(frmNewMainMenu.fname), False)
            Me.Cursor = Cursors.Default
        End If
        Dim dbObj As New AppDataHelper
        Try


            dbObj.openDatabase("")
            ' Every write below shares this transaction. Leaving the Using block without Commit,
            ' as the duplicate check's Exit Sub does, rolls back the deletion of the old entry.
            Using trans As SQLiteTransaction = dbObj.con.BeginTransaction()
                Dim result As Boolean = False
                ' The old entry is deleted before the duplicate check, so an edit that keeps the
                ' same name and date does not collide with itself.
                If oldStockId <> -1 Then
                    'first delete stock entry if exists
                    dbObj.deleteStockEntry(oldStockId, True)
                End If

                'to avoid duplicates- because data error bug
                If dbObj.checkStockEntryExists(Me.cmbStockName.Text, dbObj.convertDateFromDisplayToSqliteFormat(Me.calStockAsOn.Value)) Then
                    MsgBox(convertToSecondryLanguage("1362") + vbCrLf + vbCrLf + "ERRCODE: " + getErrorCode("1362", StockAccount_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                    Me.calStockAsOn.Focus()
                    Exit Sub

                End If
                Dim stock_amount As Decimal = 0
                ' If TryParse fails on text that IsNumeric accepted, stock_amount stays 0 and 0 is
                ' saved.
                Decimal.TryParse(Me.txtStockAmount.Text, stock_amount)
                Dim sqlString As String = "INSERT INTO stock " + _
                    "(stock_name,date,cl_bal,unique_server_id)" + _
                    "VALUES (@stock_name, @date, @cl_bal, @unique_server_id);"

                Dim cmd As New SQLiteCommand

                With cmd
                    'insert stock entry
                    .CommandText = sqlString
                    ' The values are bound as parameters instead of being joined into the SQL
                    ' text.
                    .Parameters.AddWithValue("@stock_name", convertWritableString(Me.cmbStockName.Text))
                    .Parameters.AddWithValue("@date", dbObj.convertDateFromDisplayToSqliteFormat(Me.calStockAsOn.Value))
                    .Parameters.AddWithValue("@cl_bal", stock_amount)
                    .Parameters.AddWithValue("@unique_server_id", uniqueId)
                End With

                details = ""
                ' details is reset here and passed to insertStock. Whatever it holds afterwards is
                ' what gets posted to the server.
                If dbObj.nativeInsertUpdateDelete("", False, cmd, False) = True Then
                    result = True

                    'insert into separate db
                    insertStock(convertWritableString(Me.cmbStockName.Text), dbObj.convertDateFromDisplayToSqliteFormat(Me.calStockAsOn.Value),
                                stock_amount, "", details, uniqueId)
                    If isBKWebModeEnabled Then
                        Dim response As String = ""
                        Dim APIObj As New WindowsApplication1.AppServerAPIs
                        response = APIObj.sendCallToCreateUpdateAndDeleteOperations(details, urlAPIforCreateUpdateAndDeleteStock, "Post", "", "", False, "", Nothing, Nothing)
                        ' Only the exact reply "sucess" counts as success. Any other reply makes
                        ' result False, so the local insert is rolled back.
                        If response = "sucess" Then
                            result = True
                        Else
                            result = False
                        End If
                    End If

                End If


                If result = True Then
                    ' Commits only after the local insert succeeds and, in web mode, after the
                    ' server has also accepted the data. The form then closes with OK.
                    trans.Commit()

                    DialogResult = (System.Windows.Forms.DialogResult.OK)
                    Me.Hide()
                    Me.Close()
                    MyBase.Dispose()
                Else

                    trans.Rollback()
                    ' In web mode a failure is thrown to the Catch below and logged. Otherwise
                    ' DialogResult None keeps the form open for another try.
                    If isBKWebModeEnabled = True Then Throw New Exception("Cannot create this stock, try fetching this DB first.")
                    DialogResult = (System.Windows.Forms.DialogResult.None)
                    Exit Sub

                End If

            End Using


        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") + vbCrLf + ex.Message + vbCrLf + convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            ' Runs in Finally, so the connection closes on success, failure and early exit alike.
            dbObj.closeDatabase()
        End Try

    End Sub


    Private Sub cmbStockName_GotFocus(sender As Object, e As EventArgs) Handles cmbStockName.GotFocus
        ' The yellow highlight marks focus and is cleared to white in cmbStockName_LostFocus.
        Me.cmbStockName.BackColor = Color.Yellow
    End Sub

    Private Sub txtStockName_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbStockName.KeyDown
        ' Enter moves forward through name, amount, date and then Save, and Shift+Enter moves
        ' back.
        If e.KeyCode = Keys.Enter Then
            Me.txtStockAmount.Focus()
        End If
    End Sub

    Private Sub calStockAsOn_KeyDown(sender As Object, e As KeyEventArgs) Handles calStockAsOn.KeyDown

        ' The Shift test comes first because a plain Enter check would also match Shift+Enter.
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            Me.txtStockAmount.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            Me.cmdSaveService.Focus()
        End If
    End Sub

    Private Sub txtStockAmount_GotFocus(sender As Object, e As EventArgs) Handles txtStockAmount.GotFocus
        ' The amount box uses the shared focus helpers instead of setting colours directly, unlike
        ' the name box.
        txtGotFocus(Me.txtStockAmount)
    End Sub

    Private Sub txtStockAmount_KeyDown(sender As Object, e As KeyEventArgs) Handles txtStockAmount.KeyDown
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            Me.cmbStockName.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            Me.calStockAsOn.Focus()
        End If
    End Sub

    Private Sub txtStockAmount_LostFocus(sender As Object, e As EventArgs) Handles txtStockAmount.LostFocus
        txtLostFocus(Me.txtStockAmount)
    End Sub

    Private Sub cmbStockName_LostFocus(sender As Object, e As EventArgs) Handles cmbStockName.LostFocus
        Me.cmbStockName.BackColor = Color.White
    End Sub
End Class
