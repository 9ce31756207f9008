' Holds the form's per-instance state, a constructor that builds the designer controls, and a
' Dispose override that frees designer components before base disposal.
Imports System.Data.SQLite
Imports System.Management
Imports Newtonsoft.Json
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Security.Cryptography

Partial Class frmCreateCompany
    Inherits System.Windows.Forms.Form

    Dim deviceId As String = ""

    Dim _user_type As String = "", _business_type As String = "", _u_name As String = "", _country As String = "", _pincode As String = "", _phone As String = "", _email As String = "", _source As String = "BKWindows Company", _address As String = "", progressBarSleepTime As Integer = 1000, progressBarMessagePrefix As String = ""

    ''' <summary>
    ''' Both verification flags start False on each new form instance.
    ''' </summary>
    Dim isCompanyGstinVerified As Boolean = False
    Dim isCompanyEmailVerified As Boolean = False

    Public tempLogoImage As String = ""
    Public tempSignatureImage As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose call, not from the finalizer
            ' path.
            If disposing AndAlso components IsNot Nothing Then components.Dispose()
        Finally
            ' Running in Finally guarantees base disposal even when components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
