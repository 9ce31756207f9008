Public Class frmCustomizeChequePrinting
    ''' <summary>
    ''' Shared resolution in dots per inch used by mmToPixcel, pixcelToMm and the millimetre labels.
    ''' It stays at 600 until getDpi or a custom-DPI value change replaces it, and Save writes it
    ''' back to settings.
    ''' </summary>
    Dim dpi As Integer = 600
    ''' <summary>
    ''' Closes with Cancel and writes nothing, so the stored settings keep whatever they held when
    ''' the form opened.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click, quitToolbarButton.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Copies every X/Y up-down pair into a Point setting. Each Decimal Value is narrowed to
    ''' Integer for the Point constructor, so fractional entries are rounded.
    ''' </summary>
    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click, SaveToolStripButton.Click
        My.Settings.cheque_date = New System.Drawing.Point(nudDateX.Value, nudDateY.Value)
        My.Settings.cheque_name = New System.Drawing.Point(nudPayNameX.Value, nudPayNameY.Value)
        My.Settings.cheque_amount = New System.Drawing.Point(nudAmountX.Value, nudAmountY.Value)
        My.Settings.cheque_amtinwords1 = New System.Drawing.Point(nudRsInWordsLine1X.Value, nudRsInWordsLine1Y.Value)
        My.Settings.cheque_amtinwords2 = New System.Drawing.Point(nudRsInWordsLine2X.Value, nudRsInWordsLine2Y.Value)
        My.Settings.cheque_signature = New System.Drawing.Point(nudSignatureX.Value, nudSignatureY.Value)
        My.Settings.Cheque_AcPayee = New System.Drawing.Point(nudPayeeX.Value, nudPayeeY.Value)
        My.Settings.cheque_DisplaySignature = chkDisplayCompanySignature.Checked
        My.Settings.cheque_DisplayAcPayee = chkDisplayAcPayee.Checked
        My.Settings.cheque_GapBwDates = nudGapBwDateDigit.Value
        My.Settings.cheque_PrinterCustomDpi = chkCustomDPI.Checked
        ' Saves the field rather than nudDPI.Value. With custom DPI off, this is the
        ' printer-derived value from the last getDpi call.
        My.Settings.cheque_DPI = dpi
        My.Settings.cheque_PrinterAdjustment = New System.Drawing.Point(nudPrinterAdjustmentX.Value, nudPrinterAdjustmentY.Value)
        ' Persists all the values assigned above in one write; without it they would last only for
        ' this session.
        My.Settings.Save()
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub frmCustomizeChequePrinting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        nudDateX.Value = My.Settings.cheque_date.X
        nudDateY.Value = My.Settings.cheque_date.Y
        nudAmountX.Value = My.Settings.cheque_amount.X
        nudAmountY.Value = My.Settings.cheque_amount.Y
        nudPayNameX.Value = My.Settings.cheque_name.X
        nudPayNameY.Value = My.Settings.cheque_name.Y
        nudRsInWordsLine1X.Value = My.Settings.cheque_amtinwords1.X
        nudRsInWordsLine1Y.Value = My.Settings.cheque_amtinwords1.Y
        nudRsInWordsLine2X.Value = My.Settings.cheque_amtinwords2.X
        nudRsInWordsLine2Y.Value = My.Settings.cheque_amtinwords2.Y
        nudSignatureX.Value = My.Settings.cheque_signature.X
        nudSignatureY.Value = My.Settings.cheque_signature.Y
        nudPayeeX.Value = My.Settings.Cheque_AcPayee.X
        nudPayeeY.Value = My.Settings.Cheque_AcPayee.Y
        chkDisplayCompanySignature.Checked = My.Settings.cheque_DisplaySignature
        chkDisplayAcPayee.Checked = My.Settings.cheque_DisplayAcPayee
        nudGapBwDateDigit.Value = My.Settings.cheque_GapBwDates
        ' This is set before the checkbox below so that, when custom DPI is on, getDpi reads the
        ' saved DPI from nudDPI.
        nudDPI.Value = My.Settings.cheque_DPI
        nudPrinterAdjustmentX.Value = My.Settings.cheque_PrinterAdjustment.X
        nudPrinterAdjustmentY.Value = My.Settings.cheque_PrinterAdjustment.Y
        ' If this changes the check state, chkCustomDPI_CheckedChanged runs getDpi and copies the
        ' resolved dpi into nudDPI.
        chkCustomDPI.Checked = My.Settings.cheque_PrinterCustomDpi
        ' Resolves the final dpi before the labels are refreshed.
        getDpi()
        ' Recomputes every millimetre label with the resolved dpi, covering the case where no
        ' value change fired after getDpi.
        nud_ValueChanged(Me, EventArgs.Empty)
        loadControlsLanguage(Me)
    End Sub

    Private Sub frmCustomizeChequePrinting_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        adjustForm(Me, False, True)
    End Sub

    ''' <summary>
    ''' Highlights the focused up-down box yellow; nud_LostFocus restores white.
    ''' </summary>
    Private Sub nud_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudDateX.GotFocus, nudDateY.GotFocus, nudPayNameY.GotFocus, nudPayNameX.GotFocus, nudRsInWordsLine1X.GotFocus, nudRsInWordsLine1Y.GotFocus, nudRsInWordsLine2X.GotFocus, nudRsInWordsLine2Y.GotFocus, nudAmountX.GotFocus, nudAmountY.GotFocus, nudSignatureX.GotFocus, nudSignatureY.GotFocus, nudPayeeX.GotFocus, nudPayeeY.GotFocus, nudGapBwDateDigit.GotFocus, nudPrinterAdjustmentX.GotFocus, nudPrinterAdjustmentY.GotFocus, nudDPI.GotFocus
        Dim n As NumericUpDown = CType(sender, Windows.Forms.NumericUpDown)
        n.BackColor = Color.Yellow
    End Sub

    Private Sub chk_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDisplayCompanySignature.GotFocus, chkDisplayAcPayee.GotFocus, chkCustomDPI.GotFocus
        Dim n As CheckBox = CType(sender, Windows.Forms.CheckBox)
        chkGotFocus(n, False)
    End Sub

    ''' <summary>
    ''' Enter moves focus to the next tab stop and Shift+Enter to the previous one, wrapping at the
    ''' ends. Marking the key handled stops it from reaching the control. Only Shift exactly takes
    ''' the backward branch; Enter with any other modifiers moves forward.
    ''' </summary>
    Private Sub nud_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudDateY.KeyDown, nudDateX.KeyDown, nudPayNameY.KeyDown, nudPayNameX.KeyDown, nudRsInWordsLine1Y.KeyDown, nudRsInWordsLine1X.KeyDown, nudRsInWordsLine2Y.KeyDown, nudRsInWordsLine2X.KeyDown, nudAmountY.KeyDown, nudAmountX.KeyDown, nudSignatureY.KeyDown, nudSignatureX.KeyDown, nudPayeeY.KeyDown, nudPayeeX.KeyDown, chkDisplayCompanySignature.KeyDown, chkDisplayAcPayee.KeyDown, nudGapBwDateDigit.KeyDown, chkCustomDPI.KeyDown, nudPrinterAdjustmentY.KeyDown, nudPrinterAdjustmentX.KeyDown, nudDPI.KeyDown
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, False, True, True, True)
            e.Handled = True
        ElseIf e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, True, True, True, True)
            e.Handled = True
        End If
    End Sub

    Private Sub nud_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudDateY.LostFocus, nudDateX.LostFocus, nudPayNameY.LostFocus, nudPayNameX.LostFocus, nudRsInWordsLine1Y.LostFocus, nudRsInWordsLine1X.LostFocus, nudRsInWordsLine2Y.LostFocus, nudRsInWordsLine2X.LostFocus, nudAmountY.LostFocus, nudAmountX.LostFocus, nudSignatureY.LostFocus, nudSignatureX.LostFocus, nudPayeeY.LostFocus, nudPayeeX.LostFocus, nudGapBwDateDigit.LostFocus, nudPrinterAdjustmentY.LostFocus, nudPrinterAdjustmentX.LostFocus, nudDPI.LostFocus
        Dim n As NumericUpDown = CType(sender, Windows.Forms.NumericUpDown)
        n.BackColor = Color.White

    End Sub

    Private Sub chk_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDisplayCompanySignature.LostFocus, chkDisplayAcPayee.LostFocus, chkCustomDPI.LostFocus
        Dim n As CheckBox = CType(sender, Windows.Forms.CheckBox)
        chkLostFocus(n, False)
    End Sub

    ''' <summary>
    ''' Resolves dpi first so the fixed millimetre defaults convert at the current resolution. Each
    ''' assignment refreshes its label through nud_ValueChanged. Nothing is persisted until Save is
    ''' pressed.
    ''' </summary>
    Private Sub cmdRestoreDefaultSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRestoreDefaultSettings.Click
        getDpi()
        ' At 600 dpi, 158 mm gives 158 * 600 / 25.4 = 3732.28, which becomes 3732 pixels.
        nudDateX.Value = mmToPixcel(158)
        nudDateY.Value = mmToPixcel(10)
        nudAmountX.Value = mmToPixcel(160)
        nudAmountY.Value = mmToPixcel(37)
        nudPayNameX.Value = mmToPixcel(17)
        nudPayNameY.Value = mmToPixcel(22)
        nudRsInWordsLine1X.Value = mmToPixcel(30)
        nudRsInWordsLine1Y.Value = mmToPixcel(30)
        nudRsInWordsLine2X.Value = mmToPixcel(10)
        nudRsInWordsLine2Y.Value = mmToPixcel(38)
        nudSignatureX.Value = mmToPixcel(120)
        nudSignatureY.Value = mmToPixcel(65)
        nudPayeeX.Value = mmToPixcel(92)
        nudPayeeY.Value = mmToPixcel(10)
        ' At 600 dpi, 5.2 mm gives 122.83, which becomes 122 pixels.
        nudGapBwDateDigit.Value = mmToPixcel(5.2D)
        ' The printer offsets default to zero in pixels, whatever the dpi.
        nudPrinterAdjustmentX.Value = 0
        nudPrinterAdjustmentY.Value = 0
    End Sub
    ''' <summary>
    ''' Converts millimetres to pixels at the current dpi, using 25.4 mm per inch. Int floors the
    ''' result, so 10 mm at 600 dpi (236.22) becomes 236.
    ''' </summary>
    Private Function mmToPixcel(ByVal mm As Decimal) As Integer
        Dim pixcel As Integer = 0
        pixcel = Int(mm * dpi / 25.4)
        Return pixcel
    End Function
    ''' <summary>
    ''' Inverse of mmToPixcel, rounded to one decimal for display. For example, 236 pixels at 600
    ''' dpi gives 9.9907, which shows as 10.0, so the floor in mmToPixcel is hidden after a round
    ''' trip.
    ''' </summary>
    Private Function pixcelToMm(ByVal pixcel As Integer) As Decimal
        Dim value As Decimal = 0
        value = pixcel * 25.4 / dpi
        Return System.Math.Round(value, 1)
    End Function
    ''' <summary>
    ''' Uses the typed DPI when custom is checked. Otherwise it uses the default printer's
    ''' horizontal resolution, or the saved DPI when no printer is installed or the printer reports
    ''' no explicit dpi. One value serves both
    ''' axes.
    ''' </summary>
    Private Function getDpi() As Decimal
        ' The saved value is the fallback whenever neither branch below replaces it.
        dpi = My.Settings.cheque_DPI
        If chkCustomDPI.Checked Then
            dpi = nudDPI.Value
        Else
            ' Checks that a printer exists before reading the default printer's page settings.
            If System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count > 0 Then
                Dim sPrinters As New System.Drawing.Printing.PrinterSettings
                Dim customPaperSize As System.Drawing.Printing.PrinterResolution
                customPaperSize = sPrinters.DefaultPageSettings.PrinterResolution
                If customPaperSize.X > 0 Then
                    dpi = customPaperSize.X
                End If
            End If
        End If
        Return dpi
    End Function

    ''' <summary>
    ''' With custom DPI on, every change, including edits to nudDPI itself, updates dpi first. A new
    ''' DPI therefore relabels all fields without changing their pixel values. With it off, dpi
    ''' stays as getDpi last set it.
    ''' </summary>
    Private Sub nud_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudDateY.ValueChanged, nudDateX.ValueChanged, nudPayNameY.ValueChanged, nudPayNameX.ValueChanged, nudRsInWordsLine1Y.ValueChanged, nudRsInWordsLine1X.ValueChanged, nudRsInWordsLine2Y.ValueChanged, nudRsInWordsLine2X.ValueChanged, nudAmountY.ValueChanged, nudAmountX.ValueChanged, nudSignatureY.ValueChanged, nudSignatureX.ValueChanged, nudPayeeY.ValueChanged, nudPayeeX.ValueChanged, nudGapBwDateDigit.ValueChanged, nudPrinterAdjustmentY.ValueChanged, nudPrinterAdjustmentX.ValueChanged, nudDPI.ValueChanged
        If chkCustomDPI.Checked Then
            dpi = nudDPI.Value
        End If
        ' Each X value feeds a "Left" label and each Y value a "Top" label.
        mmPayeeLeft.Text = pixcelToMm(nudPayeeX.Value).ToString + "mm"
        mmDateLeft.Text = pixcelToMm(nudDateX.Value).ToString + "mm"
        mmPayNameLeft.Text = pixcelToMm(nudPayNameX.Value).ToString + "mm"
        mmAmtInWordL1Left.Text = pixcelToMm(nudRsInWordsLine1X.Value).ToString + "mm"
        mmAmtInWordL2Left.Text = pixcelToMm(nudRsInWordsLine2X.Value).ToString + "mm"
        mmAmtLeft.Text = pixcelToMm(nudAmountX.Value).ToString + "mm"
        mmSignLeft.Text = pixcelToMm(nudSignatureX.Value).ToString + "mm"
        mmPayeeTop.Text = pixcelToMm(nudPayeeY.Value).ToString + "mm"
        mmDateTop.Text = pixcelToMm(nudDateY.Value).ToString + "mm"
        mmPayNameTop.Text = pixcelToMm(nudPayNameY.Value).ToString + "mm"
        mmAmtInWordL1Top.Text = pixcelToMm(nudRsInWordsLine1Y.Value).ToString + "mm"
        mmAmtInWordL2Top.Text = pixcelToMm(nudRsInWordsLine2Y.Value).ToString + "mm"
        mmAmtTop.Text = pixcelToMm(nudAmountY.Value).ToString + "mm"
        mmSignTop.Text = pixcelToMm(nudSignatureY.Value).ToString + "mm"
        mmGapBwDigit.Text = pixcelToMm(nudGapBwDateDigit.Value).ToString + "mm"
        mmTopAdjustment.Text = pixcelToMm(nudPrinterAdjustmentY.Value).ToString + "mm"
        mmLeftAdjustment.Text = pixcelToMm(nudPrinterAdjustmentX.Value).ToString + "mm"
    End Sub

    ''' <summary>
    ''' Enables manual DPI entry only while custom is checked. When checking, getDpi reads nudDPI
    ''' back unchanged. When unchecking, the printer or saved DPI is written into nudDPI, whose
    ''' ValueChanged then refreshes all labels.
    ''' </summary>
    Private Sub chkCustomDPI_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCustomDPI.CheckedChanged
        If chkCustomDPI.Checked Then
            nudDPI.Enabled = True
        Else
            nudDPI.Enabled = False
        End If
        getDpi()
        nudDPI.Value = dpi
    End Sub

End Class
