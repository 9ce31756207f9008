' Holds the designer-generated part of a Windows Forms form: a component container, a public
' numeric form code, and private fields for two paths, a password and a flag.
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports Newtonsoft.Json.Linq

Imports System.Net.Mail
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCreateCompany
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Being a public constant, the value 1005 can be read without creating an instance of the
    ''' form.
    ''' </summary>
    Public Const CreateCompany_FormCode As Integer = 1005
    Dim logoPath As String
    Dim signaturePath As String
    Dim hiddenOldPassword As String
    Dim _singleSeries_CompanyRegistrationrequired As Boolean
End Class
