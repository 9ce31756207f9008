''' <summary>The masters, each made in its own form as the main window or the accounts list opens it.</summary>
<Collection("Program")>
Public Class MasterJobTests
    ''' <summary>
    ''' Handed in by xUnit to each test class of the "Program" collection.
    ''' </summary>
    Private ReadOnly p As Program

    Public Sub New(program As Program)
        p = program
    End Sub

    <Fact>
    Public Sub UnitItemServiceAndWarehouse()
        p.NewCompany("Masters Co")
        ' A function, so each call reads the main window current at that time.
        Dim main = Function() Program.Forms.frmNewMainMenu
        p.InDialog(Of frmCreateUnitsOfMeasure)(Sub(f)
                                                   f.txtUnitsName.Text = "Box"
                                                   f.txtSymbol.Text = "bx"
                                                   f.cmdSaveUnitsOfMeasure.PerformClick()
                                               End Sub)
        ' ToolStripButton2 opens the unit form set out above; the symbol is then checked straight
        ' from the table.
        p.Run(Sub() main().ToolStripButton2.PerformClick())
        Assert.Equal("bx", Program.Query("SELECT symbol FROM units_measure WHERE units_name = 'Box'"))

        p.InDialog(Of frmCreateInventoryItem)(Sub(f)
                                                  f.txtItemName.Text = "Pen"
                                                  f.cmbUOM.Text = "Box"
                                                  f.cmbItemCategory.Text = "Stationery"
                                                  f.cmbItemSubCategory.Text = "Pens"
                                                  f.txtDefaultSalePriceIncTax.Text = "12.5"
                                                  f.cmdSaveCreateInventoryItem.PerformClick()
                                                  ' The save offers another new item form; this nested
                                                  ' handler cancels it, so only Pen is made.
                                                  p.InDialog(Of frmCreateInventoryItem)(Sub(n) n.cmdCancel.PerformClick()) ' the next item it offers
                                              End Sub)
        ' Answers are used in the order given: the first for the new category, the second for the
        ' new sub-category.
        p.Answer("Yes") ' to make the new category
        p.Answer("Yes") ' and sub-category
        p.Run(Sub() main().ToolStripButton3.PerformClick())
        p.WaitForDialogs()
        ' A new category has no sub-categories yet (1100) until the save makes both.
        Assert.Contains(p.TakeMessages(), Function(m) m.StartsWith("operation success: 1115"))
        ' Pen takes the unit Box made above, so the unit must exist before the item is saved.
        Assert.Equal("Box", Program.Query("SELECT units_name FROM item_measure WHERE item = 'Pen'"))

        p.InDialog(Of frmCreateService)(Sub(f)
                                            f.txtServiceName.Text = "Repair"
                                            f.txtServiceDescription.Text = "On site"
                                            f.cmbUnitsOfMeasure.Text = "Box"
                                            f.cmdSaveService.PerformClick()
                                        End Sub)
        ' ToolStripButton8 opens the service form; its unit is the Box made first.
        p.Run(Sub() main().ToolStripButton8.PerformClick())
        Assert.Equal("On site", Program.Query("SELECT service_desc FROM service WHERE service_name = 'Repair'"))

        p.InDialog(Of frmCreateWarehouse)(Sub(f)
                                              f.txtWarehouseName.Text = "Depot"
                                              f.txtWarehouseAddress.Text = "Dock 4"
                                              f.cmdSaveWarehouse.PerformClick()
                                          End Sub)
        p.Run(Sub() main().cmdAddWarehouse.PerformClick())
        Assert.Equal("Dock 4", Program.Query("SELECT w_address FROM warehouse WHERE w_name = 'Depot'"))
        ' One check after all four masters covers any failure raised on the way.
        p.NoFailures()
    End Sub

    <Fact>
    Public Sub CustomerAndTaxAccountFromTheAccountsList()
        p.NewCompany("Accounts Co")
        ' A function, so each call reads the accounts list current at that time.
        Dim list = Function() Program.Forms.frmDGAllAccountsNew
        p.InDialog(Of frmCreateAccount)(Sub(f)
                                            f.txtAccountName.Text = "Ravi Stores"
                                            f.txtOpeningBalance.Text = "250"
                                            f.txtPhone.Text = "5550111"
                                            f.cmdSaveAccount.PerformClick()
                                        End Sub)
        p.Run(Sub() list().CreateCustomerToolStripMenuItem.PerformClick())
        Dim account = Program.Table("SELECT a_type, op_bal, phone FROM account_detail WHERE aname = 'Ravi Stores'").Rows(0)
        ' An account made through Create Customer gets the type Sundry Debtors.
        Assert.Equal("Sundry Debtors", account("a_type"))
        ' CDbl lets the check hold whatever numeric type the column returns.
        Assert.Equal(250.0, CDbl(account("op_bal")))
        Assert.Equal("5550111", account("phone"))

        p.InDialog(Of frmCreateTaxAccount)(Sub(f)
                                               f.txtSchemeName.Text = "GST 18%"
                                               f.txtPercentage.Text = "18"
                                               f.cmdSaveTaxAccount.PerformClick()
                                           End Sub)
        p.Run(Sub() list().CreateNewTaxAccountToolStripMenuItem.PerformClick())
        ' CDbl compares the stored percentage as a number, however the column is typed.
        Assert.Equal(18.0, CDbl(Program.Query("SELECT percentage FROM tax WHERE scheme_name = 'GST 18%'")))
        p.NoFailures()
    End Sub

    <Fact>
    Public Sub ItemKeepsItsPricesAndTaxWithoutMultiplePricing()
        p.NewCompany("Prices Co")
        Dim vouchers As New VoucherJobTests(p)
        vouchers.itemAndTax()
        ' The visibility is taken inside the handler, while the form is open, and checked after
        ' the run.
        Dim shown As Boolean() = Nothing
        p.InDialog(Of frmCreateInventoryItem)(Sub(f)
                                                  ' Read before any typing, so it shows the form as it
                                                  ' first opens: default prices and tax shown, first
                                                  ' multiple rate hidden.
                                                  shown = {f.txtDefaultSalePrice.Visible, f.txtDefaultPurchasePrice.Visible, f.cmbDefaultTaxAccount.Visible, f.txtRate1.Visible}
                                                  f.txtItemName.Text = "Ink"
                                                  f.cmbUOM.Text = "Nos"
                                                  f.cmbItemCategory.Text = "Stationery"
                                                  f.cmbItemSubCategory.Text = "Pens"
                                                  f.txtDefaultSalePrice.Text = "40"
                                                  f.txtDefaultPurchasePrice.Text = "25"
                                                  f.cmbDefaultTaxAccount.Text = "VAT 10%"
                                                  f.cmdSaveCreateInventoryItem.PerformClick()
                                                  ' Cancels the next new item form that the save
                                                  ' offers, so only Ink is saved.
                                                  p.InDialog(Of frmCreateInventoryItem)(Sub(n) n.cmdCancel.PerformClick())
                                              End Sub)
        p.Run(Sub() Program.Forms.frmNewMainMenu.ToolStripButton3.PerformClick())
        p.WaitForDialogs()
        p.NoFailures()
        Assert.Equal({True, True, True, False}, shown) ' the multiple rates only follow the setting
        Dim item = Program.Table("SELECT defaultsellingprice, defaultpurchaseprice, scheme_name FROM item_measure WHERE item = 'Ink'").Rows(0)
        ' CDbl then CStr turns stored prices such as 40.00 into "40"; the tax account is compared
        ' as stored.
        Assert.Equal({"40", "25", "VAT 10%"}, {CStr(CDbl(item(0))), CStr(CDbl(item(1))), item(2)})
    End Sub
End Class
