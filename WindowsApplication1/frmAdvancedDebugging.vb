' Runs a SQL statement typed into the form against the app's SQLite database and writes the
' outcome to a text log. A submit first checks the password box. It then opens the database
' through AppDataHelper and takes one of two paths: a select path that reads rows from a data
' reader, or a non-select path that only reports a status. The database is closed in a Finally
' block, and all output goes through addLog, which appends to txtLog.
Imports System.Data.SQLite

Public Class frmAdvancedDebugging
    ''' <summary>
    ''' Passed with message code 1309 to getErrorCode, so the error code shown for a wrong password
    ''' identifies this form.
    ''' </summary>
    Public Const AdvancedDebugging_FormCode As Integer = 1034

    Private Sub addLog(str As String)
        ' Appends rather than replaces, so the log keeps every earlier run unless chkClear is
        ' checked at submit.
        Me.txtLog.Text &= str & vbNewLine
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click, quitToolbarButton.Click
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub cmdSubmit_Click(sender As Object, e As EventArgs) Handles cmdSubmit.Click
        ' The expected password ends with the current minute as a plain integer, so at 14:07 the
        ' suffix is "7", not "07", and the accepted value changes each minute.
        If txtPassword.Text <> "DEBUG_PASSWORD_PLACEHOLDER" & Minute(Now()) Then
            MsgBox(convertToSecondryLanguage("1309") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1309", AdvancedDebugging_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            txtPassword.Clear()
            Exit Sub
        End If
        ' Cleared on success as well, so every submit needs the password typed again.
        txtPassword.Clear()
        If chkClear.Checked Then Me.txtLog.Clear()

        ' The trimmed text is written back to the box, so the logged query matches the text that
        ' was run.
        txtQuery.Text = Trim(txtQuery.Text)
        Dim dataHelper As New AppDataHelper
        Try
            dataHelper.openDatabase("")
            If optSelectQuery.Checked = True Then
                Dim _sqliteData As SQLiteDataReader = Nothing
                Dim _status As Boolean = dataHelper.selectFromDatabase(txtQuery.Text, _sqliteData, Nothing)

                addLog("--------------------------")
                addLog("query: " & txtQuery.Text)
                addLog("status: " & _status)
                addLog("hasrows: " & _sqliteData.HasRows)
                addLog("records affected: " & _sqliteData.RecordsAffected)
                ' No row is current before the first Read, so only whether any row came back is known here.
                addLog("isDBNull: " & Not _sqliteData.HasRows)

                If _sqliteData.HasRows Then
                    ' With looping on, every row is logged; otherwise only the first row is read
                    ' and logged.
                    If chkLoop.Checked Then
                        While _sqliteData.Read
                            Dim cc As String = ""
                            ' Each checked box appends that column by index; a checked index past
                            ' the result's last column throws, and the Catch logs the message.
                            If chkDisplay0Key.Checked Then cc &= _sqliteData.Item(0).ToString & " | "
                            If chkDisplay1Key.Checked Then cc &= _sqliteData.Item(1).ToString & " | "
                            If chkDisplay2Key.Checked Then cc &= _sqliteData.Item(2).ToString & " | "
                            If chkDisplay3Key.Checked Then cc &= _sqliteData.Item(3).ToString & " | "
                            addLog(cc)
                        End While
                    Else
                        If _sqliteData.Read Then
                            Dim cc As String = ""
                            If chkDisplay0Key.Checked Then cc &= _sqliteData.Item(0).ToString & " | "
                            If chkDisplay1Key.Checked Then cc &= _sqliteData.Item(1).ToString & " | "
                            If chkDisplay2Key.Checked Then cc &= _sqliteData.Item(2).ToString & " | "
                            If chkDisplay3Key.Checked Then cc &= _sqliteData.Item(3).ToString & " | "
                            addLog(cc)
                        End If
                    End If
                End If
                addLog("--------------------------")
            Else
                Dim _status As Boolean = dataHelper.nativeInsertUpdateDelete(txtQuery.Text, True, Nothing, False)

                addLog("--------------------------")
                addLog("query: " & txtQuery.Text)
                addLog("status: " & _status)
                addLog("--------------------------")
            End If
        Catch ex As Exception
            addLog("Error with connection")
            addLog(ex.Message)
        Finally
            ' Runs after success or failure, so the connection opened above is closed either way.
            dataHelper.closeDatabase()
        End Try
    End Sub
End Class
