''' <summary>Screens that refuse the user, and a calculator that is not there: the main window goes on working.</summary>
<Collection("Program")>
Public Class RefusalTests
    Private ReadOnly p As Program

    Public Sub New(program As Program)
        p = program
    End Sub

    <Fact>
    Public Sub RefusedScreensAndAMissingCalculatorLeaveTheProgramWorking()
        p.NewCompany("Refusal Co")
        ' A clerk who may make sales but see no reports, as the login sets one.
        p.Run(Sub() AppUserPermissions.setPermissions("clerk", "-3------0-----ALL-", ""))
        Try
            p.Run(Sub()
                      Dim main = Program.Forms.frmNewMainMenu
                      main.BalanceSheetToolStripMenuItem.PerformClick()
                      main.cmdDisplayReport.PerformClick()
                      main.SalesRegisterToolStripMenuItem.PerformClick() ' refused in the shared report opening
                      main.cmdDisplayReport.PerformClick()
                      main.UserManagementToolStripMenuItem.PerformClick()
                      main.CalcToolStripMenuItem.PerformClick()
                  End Sub)
        Finally
            p.Run(Sub() AppUserPermissions.setPermissions("admin", "admin", ""))
        End Try
        Assert.Equal(3, p.TakeMessages().Count(Function(m) m.Contains(": 1523")))
        ' Another report opens, and the company closes.
        p.InDialog(Of frmTrialBalance)(Sub(f) f.Close())
        p.Run(Sub()
                  Program.Forms.frmNewMainMenu.TrialBalanceToolStripMenuItem.PerformClick()
                  Program.Forms.frmNewMainMenu.cmdDisplayReport.PerformClick()
              End Sub)
        p.WaitForDialogs()
        p.CloseCompany()
        p.NoFailures()
        Assert.Equal("", frmNewMainMenu.fname)
    End Sub
End Class
