Partial Class frmCreateEmployee
    Inherits System.Windows.Forms.Form

    Private isGstIndiaOn As Boolean = False
    Private keyboardClick As Boolean = False
    Private editEmpId As Integer = 0
    Private isFormInitiallized As Boolean = False
    Private gender As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    'frmCreateEmployee overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
    Private components As System.ComponentModel.IContainer
End Class
