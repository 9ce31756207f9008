Imports System.Data.SQLite

''' <summary>
''' Asks for a user of the company's passwords table before the company opens. OK means the
''' password matched and the user's rights are set; the caller opens nothing otherwise.
''' </summary>
Public Class frmCompanyLogin
    Public Const CompanyLogin_FormCode As Integer = 1101

    Private Sub frmCompanyLogin_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        loadControlsLanguage(Me)

        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            Dim users As SQLiteDataReader = Nothing
            db.getUserList(users)
            While users.Read()
                cmbUserName.Items.Add(users("uname").ToString)
            End While
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try

        ' The last user who signed in is offered first.
        cmbUserName.SelectedItem = My.Settings.lastLoginUserName
        If cmbUserName.SelectedIndex < 0 AndAlso cmbUserName.Items.Count > 0 Then
            cmbUserName.SelectedIndex = 0
        End If
        txtPassword.Select()
    End Sub

    ''' <summary>
    ''' Passwords are stored as encryptPassword gives them, so the typed text is compared in that
    ''' form.
    ''' </summary>
    Private Sub cmdLogin_Click(sender As Object, e As EventArgs) Handles cmdLogin.Click
        Dim found As Boolean = False
        Dim role As String = ""
        Dim remarks As String = ""
        Dim db As New AppDataHelper
        Try
            db.openDatabase("")
            Dim cmd As New SQLiteCommand("SELECT role, remarks FROM passwords WHERE uname=@uname AND pwd=@pwd;")
            cmd.Parameters.AddWithValue("@uname", cmbUserName.Text)
            cmd.Parameters.AddWithValue("@pwd", encryptPassword(txtPassword.Text))
            Dim reader As SQLiteDataReader = Nothing
            If db.selectFromDatabase("", reader, cmd) AndAlso reader.Read() Then
                found = True
                role = reader("role").ToString
                remarks = reader("remarks").ToString
            End If
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            db.closeDatabase()
        End Try

        If found = False Then
            MsgBox(convertToSecondryLanguage("1309") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1309", CompanyLogin_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            txtPassword.Clear()
            txtPassword.Select()
            Return
        End If

        setPermissions(cmbUserName.Text, role, remarks)
        My.Settings.lastLoginUserName = cmbUserName.Text
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Only the admin password can be reset; the new one goes to the company's e-mail address.
    ''' </summary>
    Private Sub lnkForgotPassword_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkForgotPassword.LinkClicked
        Dim localApi As New AppCallLocalAPI
        localApi.ResetPassword()
    End Sub

    Private Sub frmCompanyLogin_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

End Class
