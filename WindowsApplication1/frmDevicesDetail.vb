Imports System.Data.SQLite

''' <summary>
''' The devices that share this company, from its devices table: name, the user name each works
''' as, id, and which one is the admin.
''' </summary>
Public Class frmDevicesDetail

    Private Sub frmDevicesDetail_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        loadControlsLanguage(Me)

        Dim devices As New DataTable
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            Dim reader As SQLiteDataReader = Nothing
            If db.selectFromDatabase("SELECT device_name, device_type, device_id, isAdmin FROM devices ORDER BY isAdmin DESC, device_type;", reader, Nothing) Then
                devices.Load(reader)
            End If
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try

        dgDevices.DataSource = devices
    End Sub

    Private Sub frmDevicesDetail_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        adjustForm(Me, False, True)
    End Sub

    Private Sub frmDevicesDetail_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

End Class
