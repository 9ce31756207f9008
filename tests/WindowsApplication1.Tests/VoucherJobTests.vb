''' <summary>Vouchers, each entered in the voucher form that the transaction menu opens.</summary>
<Collection("Program")>
Public Class VoucherJobTests
    Private ReadOnly p As Program

    Public Sub New(program As Program)
        p = program
    End Sub

    ''' <summary>Enters one voucher of the kind the menu entry opens and returns its row.</summary>
    Private Function enter(menu As Action(Of frmTransactionTypeMenu), debit As String, credit As String, amount As String) As DataRow
        Dim before = CInt(Program.Query("SELECT COUNT(*) FROM vouchers"))
        p.InDialog(Of frmCreateVoucher)(Sub(f)
                                            f.cmbSearchByDebit1.Text = debit
                                            f.cmbSearchToCredit1.Text = credit
                                            f.txtAmount.Text = amount
                                            f.txtNarration.Text = "test " & debit
                                            f.cmdSaveCreateVoucher.PerformClick()
                                        End Sub)
        ' After a save the program opens the next voucher of the same kind; the user closes it.
        p.InDialog(Of frmCreateVoucher)(Sub(f) f.cmdCancel.PerformClick())
        p.Run(Sub() menu(Program.Forms.frmTransactionTypeMenu))
        p.WaitForDialogs()
        p.NoFailures()
        Assert.Equal(before + 1, CInt(Program.Query("SELECT COUNT(*) FROM vouchers")))
        Return Program.Table("SELECT debit, credit, amount, v_type, narration FROM vouchers ORDER BY v_id DESC LIMIT 1").Rows(0)
    End Function

    <Fact>
    Public Sub ExpenseIncomeReceiptAndPayment()
        p.NewCompany("Vouchers Co")
        Dim row = enter(Sub(m) m.createExpense(Nothing, Nothing), "Rent paid", "Cash", "1000")
        Assert.Equal({"Rent paid", "Cash", "1000"}, {row("debit"), row("credit"), CStr(CDbl(row("amount")))})
        row = enter(Sub(m) m.createIncome(Nothing, Nothing), "Bank", "Interest received", "75.5")
        Assert.Equal({"Bank", "Interest received", "75.5"}, {row("debit"), row("credit"), CStr(CDbl(row("amount")))})
        row = enter(Sub(m) m.createReceiptFromCustomer(Nothing, Nothing), "Cash", "Customer A", "300")
        Assert.Equal("Customer A", row("credit"))
        row = enter(Sub(m) m.createPaymentToSupplier(Nothing, Nothing), "Supplier A", "Bank", "200")
        Assert.Equal("Supplier A", row("debit"))
    End Sub
End Class
