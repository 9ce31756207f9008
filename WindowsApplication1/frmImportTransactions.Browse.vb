' Lets the user choose an import file whose dialog filter depends on the selected voucher type,
' accepts only .csv or .xlsx extensions, and stores the full path in importFileName while showing
' just the file name in lblFileName.
Imports System.Data.SqlClient
Imports System.Transactions
Imports System.Data.SQLite
Imports System.IO

Partial Public Class frmImportTransactions
    Inherits System.Windows.Forms.Form

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click

        ' The first filter listed is the dialog's default, so Amazon opens on CSV and Flipkart
        ' opens on Excel.
        If cmbVoucherType.Text = "Amazon Sales" Then
            OpenFileDialog1.Filter = "CSV files (*.csv)|*.csv|Excel Files|*.xlsx"

        ElseIf cmbVoucherType.Text = "Flipkart Sales" Then
            OpenFileDialog1.Filter = "Excel Files|*.xlsx|CSV files (*.csv)|*.csv"
        Else
            OpenFileDialog1.Filter = "Excel Files|*.xlsx"
        End If

        OpenFileDialog1.InitialDirectory = FileIO.SpecialDirectories.Desktop
        ' Clearing both values first means a cancelled or rejected choice leaves no file selected.
        importFileName = ""
        lblFileName.Text = ""
        If OpenFileDialog1.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            ' LCase makes the extension check case-insensitive, so "Report.XLSX" is accepted.
            If LCase(Path.GetExtension(OpenFileDialog1.FileName)) <> ".csv" AndAlso LCase(Path.GetExtension(OpenFileDialog1.FileName)) <> ".xlsx" Then
                MsgBox(convertToSecondryLanguage("1213") & vbNewLine & vbNewLine & "ERRCODE: " & getErrorCode("1213", ImportTransactions_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                Exit Sub
            End If
            importFileName = OpenFileDialog1.FileName
            lblFileName.Text = Path.GetFileName(importFileName)
        End If

    End Sub


End Class
