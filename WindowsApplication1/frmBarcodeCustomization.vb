''' <summary>
''' Edits the label layout settings frmBarcodeGenerator prints with: the barcode label group, or
''' with isCustomLabelSetting the custom label group. Each setting is one row of the grid, saved
''' back under its own name.
''' </summary>
Public Class frmBarcodeCustomization

    Public isCustomLabelSetting As Boolean = False

    Private Sub frmBarcodeCustomization_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' These layout names are shared by both groups and are prefixed with the group's name;
        ' only the barcode group adds the eight extra settings below.
        Dim layout As String() = {"NoOfColumn", "NoOfRows", "GapColumn", "GapRows", "LeftMargin", "TopMargin", "LabelWidth", "LabelHeight", "NoOfCharsInLine", "Dpi"}
        Dim names As IEnumerable(Of String) = layout.Select(Function(n) If(isCustomLabelSetting, "CustomLabel_", "Barcode_") & n)
        If Not isCustomLabelSetting Then
            names = names.Concat({"Barcode_Length", "Barcode_Height", "Barcode_DisplayItemName", "Barcode_DisplaySalePrice", "Barcode_DisplayCatSubCat",
                                  "Barcode_DisplayItemDesc", "Barcode_DisplayCustomizeText", "Barcode_CustomizeText"})
        End If
        With dgSettings
            ' The hidden setting column keeps the full settings name used when saving, while each
            ' row header shows its translated name.
            .Columns.Add("setting", "")
            .Columns.Add("value", "")
            .Columns("setting").ReadOnly = True
            .Columns("setting").Visible = False
            .RowHeadersWidth = 200
            .AllowUserToAddRows = False
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            For Each name As String In names
                Dim i As Integer = .Rows.Add(name, My.Settings(name))
                .Rows(i).HeaderCell.Value = convertToSecondryLanguage(name)
            Next
        End With
        loadControlsLanguage(Me)
    End Sub

    Private Sub cmdSaveSettings_Click(sender As Object, e As EventArgs) Handles cmdSaveSettings.Click
        ' Ends any edit in progress, so the cell being typed in is saved with its new value.
        dgSettings.EndEdit()
        Try
            For Each row As DataGridViewRow In dgSettings.Rows
                ' Converting to the setting's own type throws on text that does not fit, such as
                ' letters for a whole number. The Catch then logs it, Save is never reached and
                ' the dialog stays open.
                Dim name As String = row.Cells("setting").Value
                ' Each value is stored as the type of its setting (whole numbers, text, yes/no).
                My.Settings(name) = Convert.ChangeType(row.Cells("value").Value, My.Settings(name).GetType())
            Next
            My.Settings.Save()
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
            Exit Sub
        End Try
        ' frmBarcodeGenerator reloads its settings and redraws the preview only when this dialog
        ' returns OK.
        DialogResult = Windows.Forms.DialogResult.OK
        Hide()
        Close()
        Dispose()
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        ' Cancel makes the caller skip reloading, so the layout it prints with is unchanged.
        DialogResult = Windows.Forms.DialogResult.Cancel
        Hide()
        Close()
        Dispose()
    End Sub

End Class
