''' <summary>
''' Shows the form, then runs startImport(False, False, False) every five minutes with the shared
''' IsAutoImportVouchers flag set, until the stop button halts and disposes the timer and closes the
''' form.
''' </summary>
Public Class frmAutoImportVouchers

    Private Sub frmAutoImportVouchers_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' 300000 ms is five minutes, so the first import runs one full interval after the form
        ' appears.
        AutoImportVoucherTimer.Interval = 300000
        AutoImportVoucherTimer.Start()
    End Sub

    Private Sub btnStopAutoImport_Click(sender As Object, e As EventArgs) Handles btnStopAutoImport.Click
        ' Stopping before disposing means no further Tick fires while the form closes.
        AutoImportVoucherTimer.Stop()
        AutoImportVoucherTimer.Dispose()
        Me.Hide()
        Me.Close()
        MyBase.Dispose()
    End Sub

    Private Sub frmAutoImportVouchers_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        loadControlsLanguage(Me)
    End Sub

    Private Sub AutoImportVoucherTimer_Tick(sender As Object, e As EventArgs) Handles AutoImportVoucherTimer.Tick
        Me.Cursor = Cursors.WaitCursor
        IsAutoImportVouchers = True
        startImport(False, False, False)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub frmAutoImportVouchers_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        adjustForm(Me, False, True)
    End Sub
End Class
