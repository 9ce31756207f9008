' Fills the form's category, sub-category and unit-of-measure combo boxes from the database
' through AppDataHelper, and handles Cancel. Each loader opens its own database connection and
' closes it in Finally whether or not filling succeeded. Any exception is logged instead of being
' passed to the caller. Sub-categories are read for the text currently shown in cmbItemCategory,
' so loadItemCategories must run before loadItemSubCategories. When no units of measure exist,
' loadUOM first inserts a default set and then fills its combo.
Option Explicit On


Partial Public Class frmCreateInventoryItem
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills cmbItemCategory and selects its first entry, whose text loadItemSubCategories then
    ''' uses as its filter.
    ''' </summary>
    Public Sub loadItemCategories()
        Dim myAppDataHelper As New AppDataHelper

        Try
            myAppDataHelper.openDatabase("")

            fillStrInCombo(cmbItemCategory, myAppDataHelper.getItemCategories)
            selectFirstItemInCombo(cmbItemCategory)
        Catch ex As Exception
            Dim myLogFile As New LogFile
            ' The log entry places ex.Message between the texts that convertToSecondryLanguage
            ' returns for 1143 and 1144, and the error goes no further.
            myLogFile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            myAppDataHelper.closeDatabase()
        End Try
    End Sub

    Public Sub loadItemSubCategories()
        Dim myAppDataHelper As New AppDataHelper
        Dim mylist As ArrayList

        Try
            myAppDataHelper.openDatabase("")

            ' The filter is the category text on display, not a selected index or key.
            mylist = myAppDataHelper.getItemSubCategoriesForGivenItemCategory(cmbItemCategory.Text)
            fillStrInCombo(cmbItemSubCategory, mylist)

            ' An empty sub-category list shows a warning with its error code and moves the
            ' category selection back to index 0.
            If mylist.Count = 0 Then
                MsgBox(convertToSecondryLanguage("1100") & vbCrLf & vbCrLf & "ERRCODE: " & getErrorCode("1100", CreateInventoryItem_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                cmbItemCategory.SelectedIndex = 0
            Else
                cmbItemSubCategory.SelectedIndex = 0    ' taking the first element, coz ArrangeList automatically arranges the elements in alphabetical order and we espect the 'general' sub category to be at top
            End If
        Catch ex As Exception
            Dim myLogFile As New LogFile
            myLogFile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            myAppDataHelper.closeDatabase()
        End Try
    End Sub

    Private Sub loadUOM()
        Dim myAppDataHelper As New AppDataHelper
        Dim units(MAX_UNITS_OF_MEASURE) As String

        Try
            myAppDataHelper.openDatabase("")

            units = myAppDataHelper.getUnitsOfMeasure

            ' if no unit of measures defined, define some default ones
            If units(0) = "" Then
                ' Seven default units are inserted, and the list is then read again so the combo
                ' shows the new rows.
                myAppDataHelper.insertUnitsOfMeasure("Unit", "u", True, "UNT-UNITS", 0, "", 0, "")
                myAppDataHelper.insertUnitsOfMeasure("Kilogram", "kg", True, "KGS-KILOGRAMS", 0, "", 0, "")
                myAppDataHelper.insertUnitsOfMeasure("Litre", "lt", True, "OTH-OTHERS", 0, "", 0, "")
                myAppDataHelper.insertUnitsOfMeasure("Meter", "mt", True, "MTR-METERS", 0, "", 0, "")
                myAppDataHelper.insertUnitsOfMeasure("Numbers", "nos", True, "NOS-NUMBERS", 0, "", 0, "")
                myAppDataHelper.insertUnitsOfMeasure("Packet", "pkt", True, "PAC-PACKS", 0, "", 0, "")
                myAppDataHelper.insertUnitsOfMeasure("Pieces", "pc", True, "PCS-PIECES", 0, "", 0, "")

                units = myAppDataHelper.getUnitsOfMeasure
            End If

            fillStrInCombo(cmbUOM, units)
            ' "Numbers" becomes the default when it is present, as it is after the defaults are
            ' inserted; otherwise the first entry is selected.
            If cmbUOM.Items.Contains("Numbers") Then
                cmbUOM.SelectedItem = "Numbers"
            Else
                selectFirstItemInCombo(cmbUOM)
            End If
        Catch ex As Exception
            Dim myLogFile As New LogFile
            myLogFile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            myAppDataHelper.closeDatabase()
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Dim myLogFile As New LogFile
        myLogFile.writetolog("entering - cmdCancel_Click()", False, False)

        ' This is set before the form hides so that a caller waiting on ShowDialog gets Cancel.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel

        Me.Hide()
        Me.Close()
        MyBase.Dispose()

        myLogFile.writetolog("exiting - cmdCancel_Click()", False, False)
    End Sub

End Class
