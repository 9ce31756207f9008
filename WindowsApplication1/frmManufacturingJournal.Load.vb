' Loads the manufacturing journal form: it checks access, sets up the date picker and both item
' grids, and when edit_voucher_no is set it refills the source grid (from
' getVoucherDetailsFromSales, or from purchase-side rows for landing cost) and the manufactured
' grid from purchase-side rows. It then restores expense, location and timestamp. New and
' duplicate vouchers get a fresh voucher number and a template picker, and recurring vouchers are
' dated and saved at once. The shared flags edit_voucher_no, createDuplicate, isLandingCost and
' makeRecurringVoucher are read throughout Load and pick each path, so they must be set before the
' form loads. The remaining handlers send grid and item-box keys and focus to shared helpers and
' show the units left for a chosen item.
Partial Public Class frmManufacturingJournal
    Inherits System.Windows.Forms.Form

    Private Sub frmManufacturingJournal_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' A duplicate counts as a new voucher for the permission check and the deleteFile step, so
        ' only this local copy is cleared. edit_voucher_no itself still drives the reload of the
        ' original voucher's rows below.
        Dim voucherNumber As String = edit_voucher_no

        If createDuplicate = True Then
            voucherNumber = ""
        End If


        ' If permission is refused, the form hides and closes. Dispose is queued with BeginInvoke,
        ' so it runs after this Load handler returns rather than from inside the form's own Load
        ' event.
        If checkPermisions(Me.Name, voucherNumber, "", "", True) = False Then
            Me.Hide()
            Me.Close()
            Me.BeginInvoke(New MethodInvoker(AddressOf Dispose))
            Exit Sub
        End If

        ' This may be forced back to read-only near the end of Load when single-series invoicing
        ' is on in web mode.
        txtInvoiceNo.ReadOnly = Not allowVoucherNoEditing

        ' deleteFile is called only when editing an existing voucher that is not landing cost. A
        ' False result shows the error and aborts with the same hide, close and deferred dispose.
        ' New vouchers, duplicates and landing cost may instead refresh the company database
        ' first, when web mode and the sync setting are both on, with the wait cursor shown
        ' meanwhile.
        If voucherNumber <> "" AndAlso Not isLandingCost Then
            If deleteFile(voucherTypeForCreateVoucher, voucherNumber, False) = False Then
                MsgBox(convertToSecondryLanguage("1022") & vbCrLf & vbCrLf & "ERRCODE: " &
                       getErrorCode("1022", ManufacturingJournal_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
                Me.Hide()
                Me.Close()
                Me.BeginInvoke(New MethodInvoker(AddressOf Dispose))
                Exit Sub
            End If
        Else
            If isBKWebModeEnabled Then
                If My.MySettings.Default.sync_frequency = True Then
                    Me.Cursor = Cursors.WaitCursor
                    generateCompanyDbForBKWebWithLatestData(System.IO.Path.GetFileNameWithoutExtension(frmNewMainMenu.fname), False)
                    Me.Cursor = Cursors.Default
                End If
            End If
        End If

        displayNepaliDate = frmNewMainMenu.DisplayNepaliDateToolStripMenuItem.Checked

        ' When the main menu's date option is checked, the extra date text box is shown and the
        ' picker shrinks to 110 pixels using the main menu's date format. Otherwise the picker
        ' widens to 264 and, for right-to-left layouts, moves to (8, 23).
        If displayNepaliDate = True Then

            txtNepaliDate.Visible = True
            calVoucherDate.Format = DateTimePickerFormat.Custom
            calVoucherDate.CustomFormat = frmNewMainMenu.cmbDateFormat.Text
            calVoucherDate.Width = 110

        Else
            txtNepaliDate.Visible = False
            calVoucherDate.Width = 264
            If My.MySettings.Default.isLanguageRightToLeft Then
                calVoucherDate.Location = New System.Drawing.Point(8, 23)
            End If
        End If

        fillItemListBox()
        ' Location starts at zero and setCurrentTimeStamp starts True. A plain edit (not a
        ' duplicate) later overwrites these from the stored voucher and turns setCurrentTimeStamp
        ' off.
        latitude = 0
        longitude = 0
        setCurrentTimeStamp = True

        ' One database session covers everything up to the Finally below, which closes it even if
        ' a step throws. Errors are only logged, so the form still opens with whatever was filled
        ' before the failure.
        Dim s As New AppDataHelper
        Try
            s.openDatabase("")
            enableWarehouse = s.isWarehouse()

            lblWarehouseWiseQty.Visible = enableWarehouse
            lblWarehouseWiseQty1.Visible = enableWarehouse
            ' The picker allows dates from the financial year start up to today, or only today
            ' when backdated vouchers are not allowed. The default is the latest stored voucher
            ' date. It falls back to today when there is none, or when setting that date throws,
            ' for example because it lies outside the picker's range.
            calVoucherDate.MaxDate = New Date(Year(Now), Month(Now), Now.Day)
            calVoucherDate.MinDate = s.convertDateFromSqliteToDisplayFormat(s.getFinYr())
            If Not AppUserPermissions.allowBackdatedVouchers Then
                calVoucherDate.MinDate = Now.Date
            End If
            Dim maxdate As String = s.getMaxVoucherDate()
            If maxdate = "" Then
                calVoucherDate.Value = calVoucherDate.MaxDate
            Else
                Try
                    calVoucherDate.Value = s.convertDateFromSqliteToDisplayFormat(maxdate)
                Catch ex As Exception
                    calVoucherDate.Value = calVoucherDate.MaxDate
                End Try
            End If

            ' Columns must exist before rows are added below. The warehouse column may be absent,
            ' which is why the row code checks Columns.Contains before writing it.
            createDataGrids(dgSourceItems)
            createDataGrids(dgManufacturedItems)


            ' This tests edit_voucher_no, not the cleared local copy, so a duplicate also reloads
            ' the original voucher's rows.
            If edit_voucher_no <> "" Then

                Dim narration As String = ""
                Dim purchaseByName As String = ""
                Dim voucherDate As String = ""
                Dim amount As Decimal = 0.0
                Dim convertedTaxId As String = ""
                Dim convertedTaxType As String = ""
                Dim invoiceNo As String = ""

                Dim readerPurchase As SQLite.SQLiteDataReader = Nothing
                s.getVoucherDetails(edit_voucher_no, readerPurchase, Nothing)

                If readerPurchase.Read() Then

                    Dim sourceItemsReader As SQLite.SQLiteDataReader = Nothing

                    voucherDate = readerPurchase.Item("date")
                    ' For landing cost, narration, voucher number and server id are not copied,
                    ' and source rows come from purchase-side details. Otherwise those header
                    ' fields fill the form, and source rows come from getVoucherDetailsFromSales.
                    If isLandingCost Then
                        s.getDetailsFromPurchasesGivenVoucherID(edit_voucher_no, sourceItemsReader, False)
                    Else
                        narration = readerPurchase.Item("narration")
                        invoiceNo = readerPurchase.Item("vch_no")
                        txtNarration.Text = getMultilineString(narration, vbCrLf)
                        txtInvoiceNo.Text = invoiceNo
                        ' The server id is taken only when the column holds a non-null, non-empty
                        ' value; otherwise unique_server_id is left unchanged.
                        If Not IsNothing(readerPurchase.Item("unique_server_id")) AndAlso Not IsDBNull(readerPurchase.Item("unique_server_id")) AndAlso Not readerPurchase.Item("unique_server_id").ToString = "" Then
                            unique_server_id = readerPurchase.Item("unique_server_id")
                        End If
                        s.getVoucherDetailsFromSales(edit_voucher_no, sourceItemsReader, False, Nothing)
                    End If


                    ' A duplicate made without backdating rights is dated today, because the
                    ' picker's MinDate was set to today and the original date could fall before
                    ' it. Every other case keeps the stored date.
                    If createDuplicate = True AndAlso AppUserPermissions.allowBackdatedVouchers = False Then
                        calVoucherDate.Value = Now.Date
                    Else
                        calVoucherDate.Value = s.convertDateFromSqliteToDisplayFormat(voucherDate)
                    End If



                    ' Each source row copies item, warehouse when that column exists, quantity,
                    ' rate and a hyphenated display quantity. The rate comes from cost_per_unit
                    ' for landing cost and from sp_per_unit otherwise, formatted with
                    ' decimalFormat. A quantity that fails to parse stays 0.
                    While sourceItemsReader.Read() = True

                        Dim rowNumber = dgSourceItems.Rows.Add()

                        dgSourceItems.Rows(rowNumber).Cells("item").Value = sourceItemsReader.Item("item")
                        If dgSourceItems.Columns.Contains("warehouse") Then
                            dgSourceItems.Rows(rowNumber).Cells("warehouse").Value = sourceItemsReader.Item("w_name")
                        End If

                        Dim units As Decimal = 0.0
                        Decimal.TryParse(sourceItemsReader.Item("units"), units)
                        dgSourceItems.Rows(rowNumber).Cells("qty").Value = units
                        dgSourceItems.Rows(rowNumber).Cells("rate").Value = Format(sourceItemsReader.Item(IIf(isLandingCost, "cost_per_unit", "sp_per_unit")), decimalFormat)
                        dgSourceItems.Rows(rowNumber).Cells("displayQty").Value = s.convertDecimalUnitsToHyphen(sourceItemsReader.Item("item"), units, False, "", "", False, False)

                        ' Batch fields are filled only when batch and expiry tracking is on. An
                        ' empty date string becomes Nothing, so the cell stays blank. Weight,
                        ' height and count are parsed and stored back as text, so an unparsable
                        ' count is written as "0".
                        If My.MySettings.Default.ItemTable_EnableBatchExpiry Then
                            dgSourceItems.Rows(rowNumber).Cells("batch").Value = sourceItemsReader.Item("batch")
                            dgSourceItems.Rows(rowNumber).Cells("brand").Value = sourceItemsReader.Item("brand")
                            If sourceItemsReader.Item("mfg_date") <> "" Then
                                dgSourceItems.Rows(rowNumber).Cells("mfgDate").Value = sourceItemsReader.Item("mfg_date")
                            Else
                                dgSourceItems.Rows(rowNumber).Cells("mfgDate").Value = Nothing
                            End If
                            If sourceItemsReader.Item("exp_date") <> "" Then
                                dgSourceItems.Rows(rowNumber).Cells("expDate").Value = sourceItemsReader.Item("exp_date")
                            Else
                                dgSourceItems.Rows(rowNumber).Cells("expDate").Value = Nothing
                            End If
                            Dim weight As Decimal = 0
                            Dim height As Decimal = 0
                            Dim count As Integer = 0

                            Decimal.TryParse(sourceItemsReader.Item("weight"), weight)
                            Decimal.TryParse(sourceItemsReader.Item("height"), height)
                            Integer.TryParse(sourceItemsReader.Item("count"), count)

                            dgSourceItems.Rows(rowNumber).Cells("weight").Value = weight.ToString()
                            dgSourceItems.Rows(rowNumber).Cells("height").Value = height.ToString()
                            dgSourceItems.Rows(rowNumber).Cells("count").Value = count.ToString()
                        End If

                        ' Totals across both grids are recomputed after every added row, not once
                        ' at the end.
                        adjustValuesAutomatically(dgSourceItems, dgManufacturedItems, True)

                    End While

                    ' Manufactured rows come from purchase-side details of the same voucher, with
                    ' rate taken from cost_per_unit and discount formatted with decimalFormat.
                    Dim readerPurchaseReturn As SQLite.SQLiteDataReader = Nothing
                    s.getDetailsFromPurchasesGivenVoucherID(edit_voucher_no, readerPurchaseReturn, False)

                    While readerPurchaseReturn.Read() = True

                        Dim rowNumber = dgManufacturedItems.Rows.Add()

                        dgManufacturedItems.Rows(rowNumber).Cells("mfgitem").Value = readerPurchaseReturn.Item("item")
                        If dgManufacturedItems.Columns.Contains("mfgwarehouse") Then
                            dgManufacturedItems.Rows(rowNumber).Cells("mfgwarehouse").Value = readerPurchaseReturn.Item("w_name")
                        End If

                        Dim unitsRemoved As Decimal = 0
                        Decimal.TryParse(readerPurchaseReturn.Item("units"), unitsRemoved)
                        dgManufacturedItems.Rows(rowNumber).Cells("mfgQty").Value = unitsRemoved
                        dgManufacturedItems.Rows(rowNumber).Cells("mfgrate").Value = Format(readerPurchaseReturn.Item("cost_per_unit"), decimalFormat)
                        dgManufacturedItems.Rows(rowNumber).Cells("mfgdiscount").Value = Format(readerPurchaseReturn.Item("discount"), decimalFormat)
                        dgManufacturedItems.Rows(rowNumber).Cells("mfgdisplayQty").Value = s.convertDecimalUnitsToHyphen(readerPurchaseReturn.Item("item"), unitsRemoved, False, "", "", False, False)


                        If My.MySettings.Default.ItemTable_EnableBatchExpiry Then
                            dgManufacturedItems.Rows(rowNumber).Cells("mfgbatch").Value = readerPurchaseReturn.Item("batch")
                            dgManufacturedItems.Rows(rowNumber).Cells("mfgbrand").Value = readerPurchaseReturn.Item("brand")

                            If readerPurchaseReturn.Item("mfg_date") <> "" Then
                                dgManufacturedItems.Rows(rowNumber).Cells("mfgmfgDate").Value = readerPurchaseReturn.Item("mfg_date")
                            Else
                                dgManufacturedItems.Rows(rowNumber).Cells("mfgmfgDate").Value = Nothing
                            End If
                            If readerPurchaseReturn.Item("exp_date") <> "" Then
                                dgManufacturedItems.Rows(rowNumber).Cells("mfgexpDate").Value = readerPurchaseReturn.Item("exp_date")
                            Else
                                dgManufacturedItems.Rows(rowNumber).Cells("mfgexpDate").Value = Nothing
                            End If
                            Dim weight As Decimal = 0
                            Dim height As Decimal = 0
                            Dim count As Integer = 0

                            Decimal.TryParse(readerPurchaseReturn.Item("weight"), weight)
                            Decimal.TryParse(readerPurchaseReturn.Item("height"), height)
                            Integer.TryParse(readerPurchaseReturn.Item("count"), count)

                            dgManufacturedItems.Rows(rowNumber).Cells("mfgweight").Value = weight.ToString()
                            dgManufacturedItems.Rows(rowNumber).Cells("mfgheight").Value = height.ToString()
                            dgManufacturedItems.Rows(rowNumber).Cells("mfgcount").Value = count.ToString()
                        End If

                        ' For landing cost, each row's rate cell is made current and passed
                        ' through dg_cellEndEdit, as if the user had just finished editing it,
                        ' before totals are recomputed.
                        If isLandingCost = True Then
                            dgManufacturedItems.CurrentCell = dgManufacturedItems.Rows(rowNumber).Cells("mfgrate")
                            dg_cellEndEdit(dgManufacturedItems, True)
                        End If

                        adjustValuesAutomatically(dgSourceItems, dgManufacturedItems, True)

                    End While

                    ' Each value is read only when it is not DB null. Latitude and longitude
                    ' otherwise keep the zeros set earlier; v_time_stamp otherwise keeps its
                    ' previous value.
                    If Not IsDBNull(readerPurchase.Item("latitude")) Then
                        Decimal.TryParse(readerPurchase.Item("latitude"), latitude)
                    End If

                    If Not IsDBNull(readerPurchase.Item("longitude")) Then
                        Decimal.TryParse(readerPurchase.Item("longitude"), longitude)
                    End If
                    If Not IsDBNull(readerPurchase.Item("v_time_stamp")) Then
                        Long.TryParse(readerPurchase.Item("v_time_stamp"), v_time_stamp)
                    End If

                End If

                ' Landing cost clears edit_voucher_no here, so the code below treats it as new: it
                ' gets a fresh number, setCurrentTimeStamp stays True and the template picker is
                ' hidden. Otherwise the manufacturing expense comes from the combined voucher
                ' table's amount column, and an unparsable amount shows 0.
                If isLandingCost Then
                    edit_voucher_no = ""
                Else
                    readerPurchase = Nothing
                    readerPurchase = s.getDetailsFromCombinedVoucherTableGivenVoucherId(edit_voucher_no, True, Nothing)
                    If readerPurchase.Read() = True Then
                        Dim mfg_amount As Decimal = 0
                        Decimal.TryParse(readerPurchase.Item("amount"), mfg_amount)
                        txtManufacturingExpense.Text = mfg_amount
                    End If
                End If

            End If

            ' tmpVoucherNo keeps the source voucher for the recurring-date lookup even after the
            ' next block clears edit_voucher_no. Only a plain edit keeps the stored timestamp.
            If edit_voucher_no <> "" Then
                tmpVoucherNo = edit_voucher_no
                If createDuplicate = False Then
                    setCurrentTimeStamp = False
                End If
            End If

            ' New and duplicate vouchers take their number from getMaxSerialVchNoGivenVchType.
            ' When that returns empty, they use getNextSerialVchNo on the Manufacturing prefix
            ' followed by "0". Clearing edit_voucher_no and unique_server_id means a duplicate no
            ' longer carries the original's number or server id.
            If edit_voucher_no = "" OrElse createDuplicate = True Then

                Dim invoiceNo As String = ""
                invoiceNo = s.getMaxSerialVchNoGivenVchType("Manufacturing", 0, "")
                If invoiceNo = "" Then
                    txtInvoiceNo.Text = s.getNextSerialVchNo(getVoucherPrefix("Manufacturing", False) & "0", "")
                Else
                    txtInvoiceNo.Text = invoiceNo
                End If
                edit_voucher_no = ""
                unique_server_id = ""
            End If

            ' The template picker is offered only for a fresh voucher that is neither a duplicate
            ' nor landing cost; otherwise the picker and its label are hidden.
            If edit_voucher_no = "" AndAlso createDuplicate = False AndAlso isLandingCost = False Then
                ' Two string columns hold each template's name, shown in the combo, and its JSON,
                ' used as the selected value.
                Dim dt As New DataTable
                Dim dcTempName As New DataColumn("mfgTemplateName")
                dcTempName.DataType = System.Type.GetType("System.String")
                Dim dcTempJson As New DataColumn("mfgTemplateJson")
                dcTempJson.DataType = System.Type.GetType("System.String")

                dt.Columns.Add(dcTempName)
                dt.Columns.Add(dcTempJson)

                Dim reader As SQLite.SQLiteDataReader = Nothing


                s.getManufacturingTemplate(reader)
                dt.Load(reader)

                Dim dr As DataRow

                If dt.Rows.Count > 0 Then

                    Dim mfgTempNotToInclude As New ArrayList
                    ' Templates whose names appear in the JSON array setting are excluded.
                    ' Matching rows are collected first and removed after the loop, because
                    ' removing rows from dt.Rows while enumerating it breaks the enumeration.
                    If My.MySettings.Default.TransactionSettings_ManufacturingTemplateNotToInclude <> "" Then
                        mfgTempNotToInclude = Newtonsoft.Json.JsonConvert.DeserializeObject(My.MySettings.Default.TransactionSettings_ManufacturingTemplateNotToInclude.ToString()).ToObject(Of System.Collections.ArrayList)()
                    End If
                    Dim tempArrList As New ArrayList
                    If mfgTempNotToInclude.Count > 0 Then
                        For Each dr In dt.Rows
                            If IsNothing(mfgTempNotToInclude) = False AndAlso mfgTempNotToInclude.Contains(dr.Item("mfgTemplateName").ToString) Then
                                tempArrList.Add(dr)
                            End If
                        Next
                    End If
                    If tempArrList.Count > 0 Then
                        For Each Item In tempArrList
                            dr = Item
                            dt.Rows.Remove(dr)
                        Next
                    End If
                End If

                ' A blank row is always added, even when no templates exist. Sorting by name
                ' places this empty name first, and selecting "" at the end opens the form with no
                ' template applied.
                dt.Rows.Add("", "")

                cmbMfgTemplate.Items.Clear()
                cmbMfgTemplate.DataSource = Nothing
                dt.DefaultView.Sort = "mfgTemplateName"

                cmbMfgTemplate.DisplayMember = "mfgTemplateName"
                cmbMfgTemplate.ValueMember = "mfgTemplateJson" 'only this is linked to json Data 
                cmbMfgTemplate.DataSource = dt
                cmbMfgTemplate.SelectedValue = "" 'selecting ""

            Else
                cmbMfgTemplate.Visible = False
                lblMfgTemplate.Visible = False
            End If

        Catch ex As Exception
            Dim logfile As New LogFile
            logfile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") + vbCrLf + ex.Message + vbCrLf + convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            s.closeDatabase()
        End Try


        ' For a recurring voucher, the date moves to the next date computed from tmpVoucherNo in a
        ' separate database session, and the voucher is saved at once through the save button
        ' handler. If the date lookup fails, the error is logged and the save still runs with the
        ' current date.
        If makeRecurringVoucher = True Then

            Dim nextDate As String = ""
            s.openDatabase("")
            Try
                nextDate = s.getNextDateForRecurringTransaction(tmpVoucherNo)
                calVoucherDate.Value = s.convertDateFromSqliteToDisplayFormat(nextDate)
            Catch ex As Exception
                Dim logfile As New LogFile
                logfile.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") + vbCrLf + ex.Message + vbCrLf + convertToSecondryLanguage("1144"), "Operation Failed")
            Finally
                s.closeDatabase()
            End Try

            cmdSaveCreateVoucher_Click(sender, e)

        End If

        ' With single-series invoicing in web mode, the number can never be edited, and a new
        ' voucher shows "Auto Generated" in place of the number computed above.
        If My.MySettings.Default.Enable_SingleSeries_For_Invoicing AndAlso isBKWebModeEnabled Then
            txtInvoiceNo.ReadOnly = True
            If edit_voucher_no = "" Then
                txtInvoiceNo.Text = "Auto Generated"
            End If
        End If

        ' Landing cost reuses this form and only changes the expense label and the window title.
        If isLandingCost Then
            lblMfgExpense.Text = convertToSecondryLanguage("landing_cost")
            Me.Text = convertToSecondryLanguage("landing_cost")
        End If


        ' Shortcut captions and language strings are applied last, after every control has been
        ' shown, hidden or relabelled.
        updateShortcutStrings(Me)
        loadControlsLanguage(Me)
    End Sub

    Private Sub frmManufacturingJournal_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize

        adjustForm(Me, False, True)

    End Sub

    ''' <summary>
    ''' The calculator is launched only on Windows; on other platforms the click does nothing.
    ''' </summary>
    Private Sub cmdOpenCalculator_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If isWindowsPlatform = True Then
            Process.Start("calc.exe")
        End If

    End Sub

    ''' <summary>
    ''' Units left are shown only when the chosen text is in sourceItemName. The label turns red
    ''' when units_left, as set by returnUnitsLeft, is negative (for example, -3 shows red) and
    ''' white at 0 or above. Any other text shows "Units Left: 0" and keeps the previous color.
    ''' </summary>
    Private Sub cmbSourceItems_SelectedIndexChanged(sender As Object, e As clsCustomAutoCompleteTextbox.clsItemSelectedEventArgs) Handles cmbSourceItems1.ItemSelected

        If sourceItemName.Contains(cmbSourceItems1.Text) Then
            Dim units_left As Decimal = 0.0
            lblSourceUnitsLeft.Text = returnUnitsLeft(cmbSourceItems1.Text, units_left)
            If units_left < 0 Then
                lblSourceUnitsLeft.BackColor = Color.Red
            Else
                lblSourceUnitsLeft.BackColor = Color.White
            End If

        Else
            lblSourceUnitsLeft.Text = "Units Left: 0"
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the source handler for the manufactured side, checking manufacturedItemName and
    ''' updating the manufactured label.
    ''' </summary>
    Private Sub cmbManufacturedItems_SelectedIndexChanged(sender As Object, e As clsCustomAutoCompleteTextbox.clsItemSelectedEventArgs) Handles cmbManufacturedItems1.ItemSelected

        If manufacturedItemName.Contains(cmbManufacturedItems1.Text) Then
            Dim units_left As Decimal = 0.0
            lblManufacturedUnitsLeft.Text = returnUnitsLeft(cmbManufacturedItems1.Text, units_left)
            If units_left < 0 Then
                lblManufacturedUnitsLeft.BackColor = Color.Red
            Else
                lblManufacturedUnitsLeft.BackColor = Color.White
            End If

        Else
            lblManufacturedUnitsLeft.Text = "Units Left: 0"
        End If
    End Sub

    ''' <summary>
    ''' Both grids share the same focus and key helpers. Each grid passes its own item box, so keys
    ''' pressed in a grid act on the matching entry box.
    ''' </summary>
    Private Sub dgSourceItems_GotFocus(sender As Object, e As System.EventArgs) Handles dgSourceItems.GotFocus
        dgGotFocus(dgSourceItems)
    End Sub

    Private Sub dgSourceItems_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dgSourceItems.KeyDown
        dgKeyDown(dgSourceItems, e, cmbSourceItems1)
    End Sub

    Private Sub dgManufacturedItems_GotFocus(sender As Object, e As EventArgs) Handles dgManufacturedItems.GotFocus
        dgGotFocus(dgManufacturedItems)
    End Sub

    Private Sub dgManufacturedItems_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dgManufacturedItems.KeyDown
        dgKeyDown(dgManufacturedItems, e, cmbManufacturedItems1)
    End Sub

    ''' <summary>
    ''' Keys typed in an item box are handled against the grid that box feeds.
    ''' </summary>
    Private Sub cmbSourceItems_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cmbSourceItems1.KeyDown
        cmbKeyDown(dgSourceItems, e, cmbSourceItems1)
    End Sub

    Private Sub cmbManufacturedItems_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cmbManufacturedItems1.KeyDown
        cmbKeyDown(dgManufacturedItems, e, cmbManufacturedItems1)
    End Sub

    ''' <summary>
    ''' Quit marks the dialog as cancelled before closing, so a caller using ShowDialog sees Cancel.
    ''' Here the form is disposed immediately, unlike the deferred dispose used during Load.
    ''' </summary>
    Private Sub QuitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles QuitToolStripMenuItem.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub
End Class
