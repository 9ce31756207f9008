Partial Public Class frmNewMainMenu
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim rpt_c_name As String = ""
    Dim rpt_c_address As String = ""
    Dim rpt_c_phone As String = ""
    Dim rpt_c_email As String = ""

    Dim isLoadAddOnsComplete As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base form dispose even if disposing the components throws.
        Try
            ' Components are freed only on an explicit Dispose call, not from a finalizer, and may
            ' be Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
