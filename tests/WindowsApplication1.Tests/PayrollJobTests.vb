''' <summary>Payroll from the Tools menu: an employee with a salary structure, then their salary credited.</summary>
<Collection("Program")>
Public Class PayrollJobTests
    Private ReadOnly p As Program

    Public Sub New(program As Program)
        p = program
    End Sub

    <Fact>
    Public Sub EmployeeAndSalaryVoucher()
        p.NewCompany("Payroll Co")
        p.InDialog(Of frmCreateEmployee)(Sub(f)
                                             f.ToolStripButton3.PerformClick() ' New
                                             f.txtEmpCode.Text = "E1"
                                             f.txtEmpName.Text = "Asha Rao"
                                             f.cmbCountry.Text = "India"
                                             f.txtPhoneNumber.Text = "5550122"
                                             f.txtBasicSalary.Text = "20000"
                                             f.rdoFixed.Checked = True
                                             f.cmbSalaryHead.Text = "House Rent Allowance - HRA"
                                             f.txtNetHeadAmt.Text = "5000"
                                             f.cmdAddHead.PerformClick()
                                             f.cmdSave.PerformClick()
                                             f.dgEmployee.Rows(0).Selected = True
                                             f.CreditSalaryToolStripMenuItem.PerformClick()
                                             f.quitToolbarButton.PerformClick()
                                         End Sub)
        p.InDialog(Of frmCreditSalary)(Sub(f)
                                           f.cmbCashBank.Text = "Bank"
                                           f.cmdSaveSalary.PerformClick()
                                       End Sub)
        p.Run(Sub() Program.Forms.frmNewMainMenu.PayrollToolStripMenuItem.PerformClick())
        p.WaitForDialogs()
        Dim shown = p.TakeMessages()
        Assert.Contains("operation success: 1094", shown) ' employee saved
        Assert.Contains("operation success: 1021", shown) ' salary voucher saved
        Dim voucher = Program.Table("SELECT v_id, debit, credit, amount, v_type FROM vouchers ORDER BY v_id DESC LIMIT 1").Rows(0)
        Assert.Equal({"Salary", "Bank", "25000", "Journal"}, {voucher("debit"), voucher("credit"), CStr(CDbl(voucher("amount"))), voucher("v_type")})
        Assert.True(p.Run(Function()
                              Dim db As New AppDataHelper
                              db.openDatabase("")
                              Try
                                  Return db.isVoucherPayRoll(CStr(voucher("v_id")))
                              Finally
                                  db.closeDatabase()
                              End Try
                          End Function))
        Assert.Equal(20000.0, CDbl(Program.Query("SELECT amount FROM salaryTransaction WHERE s_v_id = @p0 AND salaryHead = 'Basic Salary'", voucher("v_id"))))
    End Sub
End Class
