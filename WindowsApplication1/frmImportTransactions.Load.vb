' Sets up the import form on load and handles its resize, quit and Enter-key navigation. On load,
' a permission check either closes the form or fills the type combo by importType (voucher kinds
' for 0, account and employee kinds for 1, item kinds for 2), applies the UI language and selects
' the first entry.
Option Explicit On

Partial Public Class frmImportTransactions
    Inherits System.Windows.Forms.Form

#Region "Common Things"

    Private Sub frmImportTransactions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' On a failed check, Dispose is posted through BeginInvoke, so it runs only after this
        ' Load handler has returned.
        If AppUserPermissions.checkPermisions(Me.Name, "", "", "", True) = False Then
            Me.Hide()
            Me.Close()
            Me.BeginInvoke(New MethodInvoker(AddressOf Dispose))
        Else

            ' importType must be set before the form loads, since it decides which list the combo
            ' shows.
            If importType = 0 Then
                Dim items As String() = {"Journal", "Expense", "Income", "Contra", "Sales", "Purchase", "Amazon Sales", "Flipkart Sales", "Estimate", "Purchase Order", "Inventory Adjustment", "Receipt From Customer", "Payment To Supplier"}
                Dim k As Integer = 0
                While k < items.Length
                    Dim x As String = items(k)
                    cmbVoucherType.Items.Add(x)
                    k += 1
                End While
            ElseIf importType = 1 Then
                Me.Text = "Import Accounts & Employees From Excel"
                Dim items As String() = {"Customer", "Supplier", "Other Accounts", "Employee"}
                Dim k As Integer = 0
                While k < items.Length
                    Dim x As String = items(k)
                    cmbVoucherType.Items.Add(x)
                    k += 1
                End While
            ElseIf importType = 2 Then
                Dim items As String() = {"Inventory Item", "Service"}
                Dim k As Integer = 0
                While k < items.Length
                    Dim x As String = items(k)
                    cmbVoucherType.Items.Add(x)
                    k += 1
                End While
            End If

            loadControlsLanguage(Me)
            ' Index 0 needs at least one item, which only the three importType branches supply.
            cmbVoucherType.SelectedIndex = 0
        End If
    End Sub

    Private Sub frmImportTransactions_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        adjustForm(Me, False, True)
    End Sub

    Private Sub QuitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuitToolStripMenuItem.Click, quitToolbarButton.Click
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub
    '==============================================================
    'set focus to the next control when enter is depressed
    '==============================================================

    Private Sub control_KeyDown( _
   ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbVoucherType.KeyDown, cmbSearchToCredit1.KeyDown, cmbSearchByDebit1.KeyDown

        ' Shift+Enter moves focus backward and plain Enter forward, wrapping at the ends. The
        ' Shift test comes first because the plain Enter test would also match it.
        If e.Modifiers = Keys.Shift AndAlso _
            e.KeyCode = Keys.Enter Then
            SelectNextControl(CType(sender, Control), _
              False, True, True, True)

            ' Marking the key handled stops the control from processing the Enter any further.
            e.Handled = True
        ElseIf e.KeyCode = Keys.Enter Then
            SelectNextControl(CType(sender, Control), _
            True, True, True, True)

            e.Handled = True
        End If
    End Sub
#End Region

End Class
