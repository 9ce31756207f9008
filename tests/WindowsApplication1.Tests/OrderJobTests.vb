''' <summary>A purchase order made in the order screen, then turned into a purchase from the order list.</summary>
<Collection("Program")>
Public Class OrderJobTests
    ''' <summary>
    ''' The shared Program fixture, as in the other job test classes.
    ''' </summary>
    Private ReadOnly p As Program

    Public Sub New(program As Program)
        p = program
    End Sub

    ''' <summary>A purchase order of a Pen for Supplier A, made from the main menu's Purchase Order.</summary>
    Private Sub orderPen()
        ' The order form's handler is queued before the menu click that opens it.
        p.InDialog(Of frmPurchaseSaleOrder)(Sub(f)
                                                f.cmbSearchByDebit1.Text = "Supplier A"
                                                f.cmbInventoryItem1.Text = "Pen"
                                                Program.Press(f.cmbInventoryItem1, Keys.Enter) ' puts the item on a line of its own
                                                f.txtNarration.Text = "restock"
                                                f.cmdSaveCreateVoucher.PerformClick()
                                            End Sub)
        p.Run(Sub() Program.Forms.frmNewMainMenu.PurchaseOrderToolStripMenuItem.PerformClick())
        p.WaitForDialogs()
    End Sub

    <Fact>
    Public Sub PurchaseOrderMadeAndConvertedToPurchase()
        p.NewCompany("Orders Co")
        Dim main = Function() Program.Forms.frmNewMainMenu
        ' This reuses itemAndTax from VoucherJobTests on the same Program. The Pen rate of 60
        ' expected below comes from that setup, since no rate is entered here.
        Dim vouchers As New VoucherJobTests(p)
        vouchers.itemAndTax()
        orderPen()
        p.NoFailures()
        ' Single throws unless the order table holds exactly one row.
        Dim order = Program.Table("SELECT v_id, aname, amount, v_type, narration FROM po_so_vouchers").Rows.Cast(Of DataRow).Single()
        ' The amount goes through CDbl and then CStr, so a stored 60 or 60.0 both read as "60".
        Assert.Equal({"Supplier A", "60", "PO", "restock"}, {order("aname"), CStr(CDbl(order("amount"))), order("v_type"), order("narration")})
        Dim line = Program.Table("SELECT item, units, rate_per_unit FROM po_so_item WHERE v_id = @p0", order("v_id")).Rows(0)
        Assert.Equal({"Pen", "1", "60"}, {line("item"), CStr(CDbl(line("units"))), CStr(CDbl(line("rate_per_unit")))})

        ' The order list's Make Purchase opens voucher entry filled from the order; the user saves it.
        p.InDialog(Of frmPOSOList)(Sub(f)
                                       f.dgTransactions.Rows(0).Selected = True
                                       f.ConvertToSaleToolStripMenuItem.PerformClick()
                                       f.quitToolbarButton.PerformClick()
                                   End Sub)
        ' Voucher entry opens already filled from the order. Only the debit is set here, to
        ' Purchase, before saving.
        p.InDialog(Of frmCreateVoucher)(Sub(f)
                                            f.cmbSearchByDebit1.Text = "Purchase"
                                            f.cmdSaveCreateVoucher.PerformClick()
                                        End Sub)
        p.Run(Sub() main().ViewPurchaseOrderToolStripMenuItem.PerformClick())
        p.WaitForDialogs()
        p.NoFailures()
        ' Single checks that converting the order made exactly one voucher.
        Dim voucher = Program.Table("SELECT v_id, debit, credit, amount, v_type FROM vouchers").Rows.Cast(Of DataRow).Single()
        ' The supplier is credited and Purchase is debited, for the order's amount of 60.
        Assert.Equal({"Purchase", "Supplier A", "60", "Purchase"}, {voucher("debit"), voucher("credit"), CStr(CDbl(voucher("amount"))), voucher("v_type")})
        Assert.Equal(1.0, CDbl(Program.Query("SELECT units FROM purchases WHERE item = 'Pen' AND v_id = @p0", voucher("v_id"))))
        ' After the conversion, the order's status changes to 1.
        Assert.Equal("1", Program.Query("SELECT status FROM po_so_vouchers WHERE v_id = @p0", order("v_id")).ToString()) ' closed
    End Sub

    <Fact>
    Public Sub NewEstimateAfterAPurchaseOrderStartsEmpty()
        p.NewCompany("Quotes Co")
        Dim main = Function() Program.Forms.frmNewMainMenu
        Dim vouchers As New VoucherJobTests(p)
        vouchers.itemAndTax()
        orderPen()
        Dim shown As String() = Nothing
        p.InDialog(Of frmPurchaseSaleOrder)(Sub(f)
                                                ' The row count is stored as a string, so the party,
                                                ' narration and row count can be compared together
                                                ' as one array.
                                                shown = {f.cmbSearchByDebit1.Text, f.txtNarration.Text, CStr(f.DataGridView1.Rows.Count)}
                                                f.cmdCancel.PerformClick()
                                            End Sub)
        p.Run(Sub() main().SalesOrderToolStripMenuItem.PerformClick())
        p.WaitForDialogs()
        p.NoFailures()
        ' The sales order form opened after a purchase order shows no leftover party, narration or
        ' lines.
        Assert.Equal({"", "", "0"}, shown)
    End Sub
End Class
