''' <summary>
''' Edits up to three stacked discounts, each given as a percent or as a value, for a caller that
''' sets encodedDiscountString and isService before the form loads. On load,
''' GlobalDefines.decodeMultiDiscount splits the encoded string into amounts and percent flags,
''' which fill the text boxes and option buttons. On Continue, the boxes are parsed and re-encoded
''' with GlobalDefines.codeMultiDiscount (or, for a service, as a single percent), written to
''' frmCreateVoucher.tempMultiDiscountString, and the form closes with DialogResult OK. The
''' CheckedChanged handlers enforce one rule: once a level is a value discount, every later level is
''' forced to value, locked and zeroed.
''' </summary>
Public Class frmMultiDiscount
    ''' <summary>
    ''' Input only. Load reads it and nothing here writes it back; the edited result goes to
    ''' frmCreateVoucher instead.
    ''' </summary>
    Public encodedDiscountString As String = ""
    ''' <summary>
    ''' Must be set before the form loads, because Load reads it to choose between single-percent
    ''' mode and three-level mode.
    ''' </summary>
    Public isService As Boolean = False
    Private Sub frmMultiDiscount_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        GlobalDefines.adjustForm(Me, False, True)
    End Sub

    ''' <summary>
    ''' If level 1 is a value discount, levels 2 and 3 are forced to value, locked and set to 0.
    ''' Setting optDiscountInValue2 here also raises its own handler, which repeats the rule for
    ''' level 3.
    ''' </summary>
    Private Sub optDiscountInValue1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDiscountInValue1.CheckedChanged
        If optDiscountInValue1.Checked = True Then
            optDiscountInValue2.Checked = True
            optDiscountInValue3.Checked = True
            optDiscountInPercent2.Enabled = False
            optDiscountInValue2.Enabled = False
            optDiscountInPercent3.Enabled = False
            optDiscountInValue3.Enabled = False
            txtDiscount2.Text = "0"
            txtDiscount3.Text = "0"
        Else
            optDiscountInPercent2.Checked = True
            optDiscountInPercent3.Checked = True
            optDiscountInPercent2.Enabled = True
            optDiscountInValue2.Enabled = True
            optDiscountInPercent3.Enabled = True
            optDiscountInValue3.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' This applies the same rule one level lower: a value discount at level 2 forces level 3 to
    ''' value with an amount of 0.
    ''' </summary>
    Private Sub optDiscountInValue2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDiscountInValue2.CheckedChanged
        If optDiscountInValue2.Checked = True Then
            optDiscountInValue3.Checked = True
            optDiscountInPercent3.Enabled = False
            optDiscountInValue3.Enabled = False
            txtDiscount3.Text = "0"
        Else
            optDiscountInPercent3.Checked = True
            optDiscountInPercent3.Enabled = True
            optDiscountInValue3.Enabled = True
        End If
    End Sub

    Private Sub frmMultiDiscount_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Level 1 is fixed to percent and levels 2 and 3 are hidden. Their decoded amounts are
        ' still loaded below, but Continue ignores them in this mode.
        If isService = True Then
            optDiscountInPercent1.Checked = True
            optDiscountInPercent1.Enabled = False
            optDiscountInValue1.Enabled = False
            pnlDiscount2.Visible = False
            pnlDiscount3.Visible = False
        End If

        Dim d1 As Decimal = 0.0
        Dim d2 As Decimal = 0.0
        Dim d3 As Decimal = 0.0
        pnlDiscount1.Text = My.MySettings.Default.ItemTable_discount1
        pnlDiscount2.Text = My.MySettings.Default.ItemTable_discount2
        pnlDiscount3.Text = My.MySettings.Default.ItemTable_discount3
        'decode multi-discount
        Dim discountIsInPercent1 As Boolean = True
        Dim discountIsInPercent2 As Boolean = True
        Dim discountIsInPercent3 As Boolean = True

        ' The decoder writes the amounts and percent flags back into these locals. The initial
        ' values of 0 and True are kept for anything it leaves unset.
        Call GlobalDefines.decodeMultiDiscount(Me.encodedDiscountString, Nothing, Nothing, d1, discountIsInPercent1, d2, discountIsInPercent2, d3, discountIsInPercent3, "")

        ' Checking these buttons raises the CheckedChanged handlers, which may write "0" into
        ' txtDiscount2 and txtDiscount3. The amounts are therefore assigned only after all flags
        ' are set, so the decoded values are not overwritten.
        If discountIsInPercent1 = True Then
            optDiscountInPercent1.Checked = True
            optDiscountInValue1.Checked = False
        Else
            optDiscountInPercent1.Checked = False
            optDiscountInValue1.Checked = True
        End If
        If discountIsInPercent2 = True Then
            optDiscountInPercent2.Checked = True
            optDiscountInValue2.Checked = False
        Else
            optDiscountInPercent2.Checked = False
            optDiscountInValue2.Checked = True
        End If
        If discountIsInPercent3 = True Then
            optDiscountInPercent3.Checked = True
            optDiscountInValue3.Checked = False
        Else
            optDiscountInPercent3.Checked = False
            optDiscountInValue3.Checked = True
        End If
        ' The Decimal is converted implicitly to text using the current culture.
        txtDiscount1.Text = d1
        txtDiscount2.Text = d2
        txtDiscount3.Text = d3


        'change language
        Call GlobalDefines.loadControlsLanguage(Me)
    End Sub

    ''' <summary>
    ''' Cancel leaves frmCreateVoucher.tempMultiDiscountString unchanged, so the caller keeps its
    ''' previous discount.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click, ExitToolStripMenuItem.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub


    Private Sub cmdContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdContinue.Click, ContinueToolStripMenuItem.Click
        Dim d1 As Decimal = 0.0
        Dim d2 As Decimal = 0.0
        Dim d3 As Decimal = 0.0
        ' When parsing fails, TryParse sets the value to 0, so unreadable text counts as no
        ' discount.
        Decimal.TryParse(txtDiscount1.Text, d1)
        Decimal.TryParse(txtDiscount2.Text, d2)
        Decimal.TryParse(txtDiscount3.Text, d3)

        If isService = True Then
            ' For example, d1 = 5 gives "5%". Any percent or value choice for levels 2 and 3 is
            ' ignored in this mode.
            frmCreateVoucher.tempMultiDiscountString = d1.ToString + "%"
        Else
            frmCreateVoucher.tempMultiDiscountString = GlobalDefines.codeMultiDiscount(d1, optDiscountInPercent1.Checked, d2, optDiscountInPercent2.Checked, d3, optDiscountInPercent3.Checked)
        End If

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub control_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscount1.LostFocus, txtDiscount2.LostFocus, txtDiscount3.LostFocus, optDiscountInPercent1.LostFocus, optDiscountInValue1.LostFocus, optDiscountInPercent2.LostFocus, optDiscountInValue2.LostFocus, optDiscountInPercent3.LostFocus, optDiscountInValue3.LostFocus
        GlobalDefines.controlLostFocus(sender)
    End Sub

    Private Sub control_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscount1.GotFocus, txtDiscount2.GotFocus, txtDiscount3.GotFocus, optDiscountInPercent1.GotFocus, optDiscountInValue1.GotFocus, optDiscountInPercent2.GotFocus, optDiscountInValue2.GotFocus, optDiscountInPercent3.GotFocus, optDiscountInValue3.GotFocus
        GlobalDefines.controlGotFocus(sender)
    End Sub

    Private Sub control_keyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDiscount1.KeyDown, txtDiscount2.KeyDown, txtDiscount3.KeyDown, optDiscountInPercent1.KeyDown, optDiscountInValue1.KeyDown, optDiscountInPercent2.KeyDown, optDiscountInValue2.KeyDown, optDiscountInPercent3.KeyDown, optDiscountInValue3.KeyDown
        ' Enter moves focus to the next tab-stop control and Shift+Enter moves to the previous
        ' one, wrapping around at either end.
        If e.Modifiers = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, False, True, True, True)
        ElseIf e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, True, True, True, True)
        End If

    End Sub

    ''' <summary>
    ''' Rewrites the box with its parsed value. For example, " 7.50 " becomes "7.50", while empty or
    ''' non-numeric text becomes "0", so Continue always sees a parseable number.
    ''' </summary>
    Private Sub txtDiscount1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDiscount1.Leave
        Dim d As Decimal = 0
        Decimal.TryParse(txtDiscount1.Text.Trim, d)
        txtDiscount1.Text = d
    End Sub

    Private Sub txtDiscount2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDiscount2.Leave
        Dim d As Decimal = 0
        Decimal.TryParse(txtDiscount2.Text.Trim, d)
        txtDiscount2.Text = d
    End Sub

    Private Sub txtDiscount3_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDiscount3.Leave
        Dim d As Decimal = 0
        Decimal.TryParse(txtDiscount3.Text.Trim, d)
        txtDiscount3.Text = d
    End Sub

End Class
