''' <summary>Payroll from the Tools menu: an employee with a salary structure, then their salary credited.</summary>
<Collection("Program")>
Public Class PayrollJobTests
    ''' <summary>
    ''' The shared Program fixture, as in the other job test classes.
    ''' </summary>
    Private ReadOnly p As Program

    Public Sub New(program As Program)
        p = program
    End Sub

    <Fact>
    Public Sub EmployeeAndSalaryVoucher()
        p.NewCompany("Payroll Co")
        ' Every step runs in one handler, because the employee screen stays open through the save
        ' and the Credit Salary action.
        p.InDialog(Of frmCreateEmployee)(Sub(f)
                                             f.ToolStripButton3.PerformClick() ' New
                                             f.txtEmpCode.Text = "E1"
                                             f.txtEmpName.Text = "Asha Rao"
                                             f.cmbCountry.Text = "India"
                                             f.txtPhoneNumber.Text = "5550122"
                                             f.txtBasicSalary.Text = "20000"
                                             ' With the fixed option chosen, the HRA head is a
                                             ' fixed amount of 5000.
                                             f.rdoFixed.Checked = True
                                             f.cmbSalaryHead.Text = "House Rent Allowance - HRA"
                                             f.txtNetHeadAmt.Text = "5000"
                                             ' The head is added before saving, so the saved
                                             ' salary structure includes HRA.
                                             f.cmdAddHead.PerformClick()
                                             f.cmdSave.PerformClick()
                                             ' The saved employee is selected so that Credit
                                             ' Salary acts on it. The frmCreditSalary handler
                                             ' below is queued for the dialog that opens.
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
        ' The message text is matched exactly, including the number after the prefix.
        Assert.Contains("operation success: 1094", shown) ' employee saved
        Assert.Contains("operation success: 1021", shown) ' salary voucher saved
        ' The newest voucher is taken by v_id. Its amount is 25000, which is the 20000 basic
        ' salary plus the 5000 HRA.
        Dim voucher = Program.Table("SELECT v_id, debit, credit, amount, v_type FROM vouchers ORDER BY v_id DESC LIMIT 1").Rows(0)
        Assert.Equal({"Salary", "Bank", "25000", "Journal"}, {voucher("debit"), voucher("credit"), CStr(CDbl(voucher("amount"))), voucher("v_type")})
        ' The check runs through p.Run on the program's side. The database is opened with an empty
        ' argument and closed in Finally, so the connection is released even if the check throws.
        Assert.True(p.Run(Function()
                              Dim db As New AppDataHelper
                              db.openDatabase("")
                              Try
                                  Return db.isVoucherPayRoll(CStr(voucher("v_id")))
                              Finally
                                  db.closeDatabase()
                              End Try
                          End Function))
        ' The Basic Salary line of this voucher's salary transaction holds 20000 of the 25000
        ' total.
        Assert.Equal(20000.0, CDbl(Program.Query("SELECT amount FROM salaryTransaction WHERE s_v_id = @p0 AND salaryHead = 'Basic Salary'", voucher("v_id"))))
    End Sub

    <Fact>
    Public Sub EmployeeListShowsEachAndOpensThePickedOne()
        p.NewCompany("Staff Co")
        Dim seen As New List(Of String)
        p.InDialog(Of frmCreateEmployee)(Sub(f)
                                             ' Each entry is split at fixed positions: characters
                                             ' 0 and 1 are the code, and the name starts at index
                                             ' 3.
                                             For Each emp In {"E1 Asha Rao", "E2 Ravi Menon"}
                                                 f.ToolStripButton3.PerformClick() ' New
                                                 f.txtEmpCode.Text = emp.Substring(0, 2)
                                                 f.txtEmpName.Text = emp.Substring(3)
                                                 f.cmbCountry.Text = "India"
                                                 f.txtPhoneNumber.Text = "5550122"
                                                 f.cmdSave.PerformClick()
                                             Next
                                             ' What the list shows on screen: each row's code and name, drawn in their cells.
                                             f.dgEmployee.Refresh()
                                             For Each row As DataGridViewRow In f.dgEmployee.Rows
                                                 For Each column In {"empCode", "empName"}
                                                     Dim cell = f.dgEmployee.GetCellDisplayRectangle(f.dgEmployee.Columns(column).Index, row.Index, False)
                                                     ' A cell with nothing drawn in it gets " (blank)"
                                                     ' after its value, so any blank cell makes the final
                                                     ' comparison fail.
                                                     seen.Add(CStr(row.Cells(column).Value) & If(drawn(f.dgEmployee, cell), "", " (blank)"))
                                                 Next
                                             Next
                                             ' Picking the second: a click on its row, then Edit in the menu that opens.
                                             f.dgEmployee.CurrentCell = f.dgEmployee.Rows(1).Cells("empCode")
                                             ' Editing loads the selected employee into the
                                             ' fields, and the fields are recorded to show the
                                             ' second employee was the one opened.
                                             f.empToolStripMenuEdit.PerformClick()
                                             seen.Add(f.txtEmpCode.Text & " " & f.txtEmpName.Text)
                                             f.quitToolbarButton.PerformClick() ' back to the list
                                             f.quitToolbarButton.PerformClick()
                                         End Sub)
        p.Run(Sub() Program.Forms.frmNewMainMenu.PayrollToolStripMenuItem.PerformClick())
        p.WaitForDialogs()
        ' The list should give four cell values, all drawn on screen, followed by the employee
        ' that was opened.
        Assert.Equal({"E1", "Asha Rao", "E2", "Ravi Menon", "E2 Ravi Menon"}, seen)
    End Sub

    ''' <summary>Whether the screen shows something drawn inside that part of the control: more than one colour within its border.</summary>
    Private Shared Function drawn(c As Control, part As Rectangle) As Boolean
        ' The rectangle shrinks by 3 pixels on each side to leave out grid lines and the border.
        ' For example, 100 by 22 becomes 94 by 16.
        part.Inflate(-3, -3)
        ' A cell too small to leave any pixels after shrinking counts as not drawn.
        If part.Width < 1 OrElse part.Height < 1 Then Return False
        Using shot As New Bitmap(part.Width, part.Height)
            Using g = Graphics.FromImage(shot)
                ' CopyFromScreen reads real screen pixels, so the control must be visible and not
                ' covered by another window.
                g.CopyFromScreen(c.PointToScreen(part.Location), Point.Empty, part.Size)
            End Using
            ' Pixels are read row by row: i Mod width gives x and i \ width gives y. A plain
            ' background gives one colour and returns False, while any text or drawing adds a
            ' second colour.
            Return Enumerable.Range(0, part.Width * part.Height).Select(Function(i) shot.GetPixel(i Mod part.Width, i \ part.Width)).Distinct().Count() > 1
        End Using
    End Function
End Class
