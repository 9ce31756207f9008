' Loads the inventory items returned by the data helper into parallel name, description, barcode
' and SKU lists, filled twice over, once for source items and once for manufactured items. The
' name lists then become the autocomplete lists of the two item combo boxes.
Option Explicit On
Imports System.Data.SQLite
Imports Microsoft.VisualBasic
Partial Public Class frmManufacturingJournal
    Inherits System.Windows.Forms.Form

    Private Sub fillItemListBox()
        Dim oAppDataHelper As AppDataHelper = New AppDataHelper
        Try
            oAppDataHelper.openDatabase("")
            ' Clearing all eight lists first means a repeated call replaces their contents instead
            ' of appending duplicates.
            sourceItemName.Clear()
            sourceItemDesc.Clear()
            sourceItemBarcode.Clear()
            sourceItemSKU.Clear()
            manufacturedItemName.Clear()
            manufacturedItemDesc.Clear()
            manufacturedItemBarcode.Clear()
            manufacturedItemSKU.Clear()
            Dim dr As SQLiteDataReader = Nothing
            Call oAppDataHelper.getInventoryItemsListWithItemDescBarcodeSKU(dr, False)
            ' Each row adds exactly one entry to every list, with "" standing in for a null value,
            ' so index i names the same item in all of them. A row with a null barcode still adds
            ' "" to keep the lists aligned.
            While dr.Read
                sourceItemName.Add(dr(0))
                manufacturedItemName.Add(dr(0))
                If IsDBNull(dr(1)) = False AndAlso IsNothing(dr(1)) = False Then
                    sourceItemDesc.Add(dr(1))
                    manufacturedItemDesc.Add(dr(1))
                Else
                    sourceItemDesc.Add("")
                    manufacturedItemDesc.Add("")
                End If

                If IsDBNull(dr("barcode")) = False AndAlso IsNothing(dr("barcode")) = False Then
                    sourceItemBarcode.Add(dr("barcode"))
                    manufacturedItemBarcode.Add(dr("barcode"))
                Else
                    sourceItemBarcode.Add("")
                    manufacturedItemBarcode.Add("")
                End If
                If Not IsDBNull(dr("sku")) AndAlso Not IsNothing(dr("sku")) Then
                    sourceItemSKU.Add(dr("sku"))
                    manufacturedItemSKU.Add(dr("sku"))
                Else
                    sourceItemSKU.Add("")
                    manufacturedItemSKU.Add("")
                End If

            End While
            cmbSourceItems1.AutoCompleteList = sourceItemName
            cmbManufacturedItems1.AutoCompleteList = manufacturedItemName
        Catch ex As Exception
            Dim oLogFile As New LogFile
            ' A failure is logged rather than rethrown, so the lists may be left only partly
            ' filled.
            oLogFile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            ' Runs on success and failure alike, so the database is closed either way.
            oAppDataHelper.closeDatabase()
        End Try

    End Sub

End Class
