' Lets the user lay out envelope printing (paper size, sender, receiver and logo positions, and a
' printer offset) in printer dots, with a millimetre label beside each value. All conversions go
' through the shared dpi field, so getDPI must run before mmToPixcel or pixcelTomm give current
' results. LoadSettings fills the controls from My.Settings, resolves dpi and refreshes the
' labels. After that, any change to a numeric box refreshes every label, and picking a preset
' paper size turns fixed millimetre values into dots. SaveSettings writes everything back,
' including the resolved dpi, and closes with OK.
Imports System.Drawing.Printing
Public Class frmCustomizeEnvelopePrinting
    Private o As New LogFile
    ''' <summary>
    ''' Dots per inch used by both conversion functions; 600 applies only until the first getDPI
    ''' call replaces it.
    ''' </summary>
    Private dpi As Integer = 600

    Private Sub ChkSenderDetails_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkSenderDetails.CheckedChanged
        pnlSender.Visible = chkSenderDetails.Checked
    End Sub

    Private Sub ChkReceiverDetails_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkReceiverDetails.CheckedChanged
        pnlReceiver.Visible = chkReceiverDetails.Checked
    End Sub

    Private Sub ChkCompanyLogo_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkCompanyLogo.CheckedChanged
        pnlCompanyLogo.Visible = chkCompanyLogo.Checked
    End Sub

    Private Sub ChkCustomDPI_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkCustomDPI.CheckedChanged
        ' The DPI box is editable only in custom mode, and toggling the mode re-resolves dpi, so
        ' all ten millimetre labels are recomputed at the new resolution.
        nudDPI.Enabled = chkCustomDPI.Checked
        getDPI()
        setPixcelTommForControls()
    End Sub

    Private Sub QuitToolbarButton_Click(sender As System.Object, e As System.EventArgs) Handles quitToolbarButton.Click, ExitToolStripMenuItem.Click
        ' Cancel tells the caller that nothing was saved; only SaveSettings sets OK.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub nud_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudDPI.ValueChanged, nudPaperWidth.ValueChanged, nudPaperHeight.ValueChanged, nudPrinterAdjustmentY.ValueChanged, nudPrinterAdjustmentX.ValueChanged, nudSenderY.ValueChanged, nudSenderX.ValueChanged, nudReceiverY.ValueChanged, nudReceiverX.ValueChanged, nudCompanyY.ValueChanged, nudCompanyX.ValueChanged
        ' dpi is re-read only when the DPI box itself changes in custom mode; otherwise that box
        ' does not affect dpi. Every other value change only redraws the labels.
        If sender.Name = "nudDPI" AndAlso chkCustomDPI.Checked Then getDPI()
        setPixcelTommForControls()
    End Sub

    Private Sub SaveToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles SaveToolStripButton.Click, SaveToolStripMenuItem.Click
        SaveSettings()
    End Sub

    Private Sub frmCustomizeEnvelopePrinting_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        LoadSettings()
        GlobalDefines.loadControlsLanguage(Me)
    End Sub

    Private Sub frmCustomizeEnvelopePrinting_Resize(sender As System.Object, e As System.EventArgs) Handles MyBase.Resize
        GlobalDefines.adjustForm(Me, False, True)
    End Sub

    Private Sub nud_GotFocus(sender As System.Object, e As System.EventArgs) Handles nudPaperWidth.GotFocus, nudSenderY.GotFocus, nudSenderX.GotFocus, _
            nudReceiverY.GotFocus, nudReceiverX.GotFocus, nudPrinterAdjustmentY.GotFocus, nudPrinterAdjustmentX.GotFocus, _
            nudPaperHeight.GotFocus, nudDPI.GotFocus, nudCompanyY.GotFocus, nudCompanyX.GotFocus
        Dim nud As NumericUpDown
        nud = sender
        ' Highlights the focused box; nud_LostFocus restores white.
        nud.BackColor = Color.Yellow
    End Sub

    Private Sub chk_GotFocus(sender As System.Object, e As System.EventArgs) Handles chkSenderDetails.GotFocus, chkReceiverDetails.GotFocus, chkCustomDPI.GotFocus, chkCompanyLogo.GotFocus
        GlobalDefines.chkGotFocus(sender, False)
    End Sub

    Private Sub nud_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles nudPaperWidth.KeyDown, nudSenderY.KeyDown, nudSenderX.KeyDown, _
        nudReceiverY.KeyDown, nudReceiverX.KeyDown, nudPrinterAdjustmentY.KeyDown, nudPrinterAdjustmentX.KeyDown, _
        nudPaperHeight.KeyDown, nudDPI.KeyDown, chkSenderDetails.KeyDown, chkReceiverDetails.KeyDown, _
        chkCustomDPI.KeyDown, cmbPaperSize.KeyDown, nudCompanyY.KeyDown, nudCompanyX.KeyDown, chkCompanyLogo.KeyDown
        ' Enter moves focus forward through tab stops and Shift+Enter moves it back, wrapping at
        ' either end. Handled keeps the key from being processed any further.
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, False, True, True, True)
            e.Handled = True
        ElseIf e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, True, True, True, True)
            e.Handled = True
        End If
    End Sub

    Private Sub nud_LostFocus(sender As System.Object, e As System.EventArgs) Handles nudPaperWidth.LostFocus, nudSenderY.LostFocus, nudSenderX.LostFocus, _
    nudReceiverY.LostFocus, nudReceiverX.LostFocus, nudPrinterAdjustmentY.LostFocus, nudPrinterAdjustmentX.LostFocus, _
    nudPaperHeight.LostFocus, nudDPI.LostFocus, nudCompanyY.LostFocus, nudCompanyX.LostFocus
        Dim nud As NumericUpDown
        nud = sender
        nud.BackColor = Color.White
    End Sub

    Private Sub chk_LostFocus(sender As System.Object, e As System.EventArgs) Handles chkSenderDetails.LostFocus, chkReceiverDetails.LostFocus, chkCustomDPI.LostFocus, chkCompanyLogo.LostFocus
        GlobalDefines.chkLostFocus(sender, False)
    End Sub

    Private Sub cmb_GotFocus(sender As System.Object, e As System.EventArgs) Handles cmbPaperSize.GotFocus
        GlobalDefines.controlGotFocus(cmbPaperSize)
    End Sub

    Private Sub cmb_LostFocus(sender As System.Object, e As System.EventArgs) Handles cmbPaperSize.LostFocus
        GlobalDefines.controlLostFocus(cmbPaperSize)
    End Sub

    Private Sub CmbPaperSize_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbPaperSize.SelectedIndexChanged
        ' "Custom" leaves the current values alone; any other entry is matched against the preset
        ' texts in SetPaperValues.
        If cmbPaperSize.Text <> "Custom" Then SetPaperValues()
    End Sub

    ''' <summary>
    ''' Starts from the saved DPI. With custom DPI off, the default printer's horizontal resolution
    ''' replaces it and is used for both axes. If no printer is installed, or its resolution is not
    ''' a dot count, the saved value stays.
    ''' </summary>
    Private Sub getDPI()
        dpi = My.Settings.EnvelopePrintingDPI
        If chkCustomDPI.Checked Then
            dpi = nudDPI.Value
        Else
            If PrinterSettings.InstalledPrinters.Count > 0 Then
                Dim pr As New PrinterSettings
                Dim reso As Printing.PrinterResolution
                reso = pr.DefaultPageSettings.PrinterResolution
                If reso.Kind = PrinterResolutionKind.Custom Then dpi = reso.X
            End If
        End If
    End Sub

    Private Function mmToPixcel(ByVal mm As Decimal) As Integer
        Dim pix As Integer = 0

        ' Int floors the scaled value, so positions round down to whole dots; at 600 dpi, 88.9 mm
        ' is 3.5 in, or exactly 2100 dots, and 5 mm is 118.11, giving 118.
        pix = Int(mm * dpi / 25.4)
        Return pix
    End Function

    Private Function pixcelTomm(ByVal pixcel As Integer) As Decimal
        Dim mm As New Decimal

        ' Rounds to one decimal place for display; at 600 dpi, 100 dots is 4.233 mm and shows as
        ' 4.2.
        mm = Math.Round(pixcel * 25.4 / dpi, 1)
        Return mm
    End Function

    Private Sub setPixcelTommForControls()
        ' Each label shows its box's dot count converted at the current dpi, so these labels are
        ' only correct after getDPI has run.
        mmPaperWidth.Text = pixcelTomm(nudPaperWidth.Value).ToString & "mm"
        mmPaperHeight.Text = pixcelTomm(nudPaperHeight.Value).ToString & "mm"
        mmSenderLeft.Text = pixcelTomm(nudSenderX.Value).ToString & "mm"
        mmSenderTop.Text = pixcelTomm(nudSenderY.Value).ToString & "mm"
        mmReceiverLeft.Text = pixcelTomm(nudReceiverX.Value).ToString & "mm"
        mmReceiverTop.Text = pixcelTomm(nudReceiverY.Value).ToString & "mm"
        mmCompanyLeft.Text = pixcelTomm(nudCompanyX.Value).ToString & "mm"
        mmCompanyTop.Text = pixcelTomm(nudCompanyY.Value).ToString & "mm"
        mmTopAdjustment.Text = pixcelTomm(nudPrinterAdjustmentY.Value).ToString & "mm"
        mmLeftAdjustment.Text = pixcelTomm(nudPrinterAdjustmentX.Value).ToString & "mm"
    End Sub

    Private Sub setCoOrdinates(ByVal senderXinMM As Decimal, ByVal senderYinMM As Decimal, _
                               ByVal receiverXinMM As Decimal, ByVal receiverYinMM As Decimal, _
                               ByVal companyXinMM As Decimal, ByVal companyYinMM As Decimal, _
                               ByVal printerAdjustmentXinMM As Decimal, ByVal printerAdjustmentYinMM As Decimal)
        ' Arguments come in pairs (sender, receiver, logo, printer offset), each X before Y, in
        ' millimetres. Each pair is stored as dots at the current dpi.
        nudSenderX.Value = mmToPixcel(senderXinMM)
        nudSenderY.Value = mmToPixcel(senderYinMM)
        nudReceiverX.Value = mmToPixcel(receiverXinMM)
        nudReceiverY.Value = mmToPixcel(receiverYinMM)
        nudCompanyX.Value = mmToPixcel(companyXinMM)
        nudCompanyY.Value = mmToPixcel(companyYinMM)
        nudPrinterAdjustmentX.Value = mmToPixcel(printerAdjustmentXinMM)
        nudPrinterAdjustmentY.Value = mmToPixcel(printerAdjustmentYinMM)
    End Sub

    Private Sub LoadSettings()
        'Previous settings given by the user are loaded
        cmbPaperSize.Text = "Custom"
        ' Each stored value must lie within its box's Minimum to Maximum, or assigning Value
        ' throws ArgumentOutOfRangeException. Each assignment also fires nud_ValueChanged, which
        ' redraws the labels with whatever dpi is current at that moment.
        nudPaperWidth.Value = My.Settings.EnvelopePrintingPaperWidth
        nudPaperHeight.Value = My.Settings.EnvelopePrintingPaperHeight
        chkSenderDetails.Checked = My.Settings.EnvelopePrintingPrintFromBlock
        nudSenderX.Value = My.Settings.EnvelopePrintingFromBlockCoordinates.X
        nudSenderY.Value = My.Settings.EnvelopePrintingFromBlockCoordinates.Y
        chkReceiverDetails.Checked = My.Settings.EnvelopPrintingToPrint
        nudReceiverX.Value = My.Settings.EnvelopPrintingToLocation.X
        nudReceiverY.Value = My.Settings.EnvelopPrintingToLocation.Y
        chkCompanyLogo.Checked = My.Settings.EnvelopePrintingPrintCompanyLogo
        nudCompanyX.Value = My.Settings.EnvelopePrintingCompanyLogoBlockCoordinates.X
        nudCompanyY.Value = My.Settings.EnvelopePrintingCompanyLogoBlockCoordinates.Y
        chkCustomDPI.Checked = My.Settings.EnvelopePrintingCustomDPI
        nudDPI.Value = My.Settings.EnvelopePrintingDPI
        nudPrinterAdjustmentX.Value = My.Settings.EnvelopePrintingPrinterAdjustment.X
        nudPrinterAdjustmentY.Value = My.Settings.EnvelopePrintingPrinterAdjustment.Y
        ' Resolves dpi only after the checkbox and DPI box are both loaded, then redraws every
        ' label so none keeps a value computed mid-load.
        getDPI()
        setPixcelTommForControls()
    End Sub

    Private Sub SaveSettings()
        Try
            My.Settings.EnvelopePrintingPaperWidth = nudPaperWidth.Value
            My.Settings.EnvelopePrintingPaperHeight = nudPaperHeight.Value
            My.Settings.EnvelopePrintingPrintFromBlock = chkSenderDetails.Checked
            My.Settings.EnvelopePrintingFromBlockCoordinates = New Drawing.Point(nudSenderX.Value, nudSenderY.Value)
            My.Settings.EnvelopPrintingToPrint = chkReceiverDetails.Checked
            My.Settings.EnvelopPrintingToLocation = New Drawing.Point(nudReceiverX.Value, nudReceiverY.Value)
            My.Settings.EnvelopePrintingPrintCompanyLogo = chkCompanyLogo.Checked
            My.Settings.EnvelopePrintingCompanyLogoBlockCoordinates = New Drawing.Point(nudCompanyX.Value, nudCompanyY.Value)
            My.Settings.EnvelopePrintingCustomDPI = chkCustomDPI.Checked
            ' Stores the resolved dpi, not the DPI box. With custom mode off, this is the
            ' printer's resolution, and the next getDPI starts from it.
            My.Settings.EnvelopePrintingDPI = dpi
            My.Settings.EnvelopePrintingPrinterAdjustment = New Drawing.Point(nudPrinterAdjustmentX.Value, nudPrinterAdjustmentY.Value)
            My.Settings.Save()
            ' OK with Close reports a successful save to the caller.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            Dim o As New LogFile
            o.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            ' Runs on both paths, so the form is disposed even after a failed save has been
            ' logged.
            Me.Dispose()
        End Try
    End Sub

    Private Sub SetPaperValues()
        ' Each preset matches the combo box text exactly; any other text changes nothing.
        If cmbPaperSize.Text = "inches: 3.5 x 6 (mm: 88.9 x 152.4)" Then
            ' Labels are set directly here, but when a box value changes below, nud_ValueChanged
            ' rewrites them from the rounded-down dot count.
            mmPaperWidth.Text = "88.9mm"
            mmPaperHeight.Text = "152.4mm"
            ' Sizes are converted at the current dpi, so the same preset gives different dot
            ' counts under different resolutions.
            nudPaperWidth.Value = mmToPixcel(88.9)
            nudPaperHeight.Value = mmToPixcel(152.4)
            ' At 600 dpi, sender (5, 60) mm becomes (118, 1417) dots and logo X 2.7 mm becomes 63.
            ' The printer offset resets to zero.
            setCoOrdinates(5, 60, 74, 27, 2.7, 5.3, 0, 0)
        ElseIf cmbPaperSize.Text = "inches: 3.75 x 6.75 (mm: 95.25 x 171.45)" Then
            mmPaperWidth.Text = "95.25mm"
            mmPaperHeight.Text = "171.45mm"
            nudPaperWidth.Value = mmToPixcel(95.25)
            nudPaperHeight.Value = mmToPixcel(171.45)
            setCoOrdinates(5, 70, 77, 34, 2.7, 5.3, 0, 0)
        ElseIf cmbPaperSize.Text = "inches: 4 x 9 (mm: 101.6 x 228.6)" Then
            mmPaperWidth.Text = "101.6mm"
            mmPaperHeight.Text = "228.6mm"
            nudPaperWidth.Value = mmToPixcel(101.6)
            nudPaperHeight.Value = mmToPixcel(228.6)
            setCoOrdinates(5, 75, 82, 40, 2.7, 5.3, 0, 0)
        ElseIf cmbPaperSize.Text = "inches: 4.37 x 9.92 (mm: 111 x 252)" Then
            mmPaperWidth.Text = "111mm"
            mmPaperHeight.Text = "252mm"
            nudPaperWidth.Value = mmToPixcel(111)
            nudPaperHeight.Value = mmToPixcel(252)
            setCoOrdinates(5, 79, 92, 42, 2.7, 5.3, 0, 0)
        End If
    End Sub
End Class
