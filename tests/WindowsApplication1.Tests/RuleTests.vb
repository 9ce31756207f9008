''' <summary>The rules the jobs rest on: number to words, Nepali dates, GSTIN, state codes, dates, permissions.</summary>
<Collection("Program")>
Public Class RuleTests
    Private ReadOnly p As Program

    Public Sub New(program As Program)
        p = program
    End Sub

    <Fact>
    Public Sub AmountsInWordsUseTheIndianGrouping()
        Dim words As New NumToWords
        ' The Indian grouping splits 1234567 as 12,34,567, which gives Twelve Lakh, Thirty Four
        ' Thousand and Five Hundred Sixty Seven; the .50 part is read as Fifty Paise.
        Assert.Equal("Twelve Lakh Thirty Four Thousand Five Hundred Sixty Seven and Fifty Paise", words.ConvertNumberToIND("1234567.50"))
        ' 100000001 groups as 10,00,00,001, so it reads as ten crore and one; the empty lakh and
        ' thousand groups are left out of the words.
        Assert.Equal("Ten Crore One", words.ConvertNumberToIND("100000001"))
        Assert.Equal("Zero", words.ConvertNumberToIND("0"))
    End Sub

    <Fact>
    Public Sub NepaliDatesConvertBothWays()
        Dim bs As New AppNepaliDateConvertor
        ' 13 April 2024 is the first day of BS year 2081, and the result uses slashes with
        ' two-digit month and day.
        Assert.Equal("2081/01/01", bs.ToBS(New Date(2024, 4, 13)))
        Dim invalid As Boolean
        ' ToAD also accepts hyphens, and it reports bad input through the ByRef flag instead of
        ' throwing.
        Assert.Equal(New Date(2023, 4, 14), bs.ToAD("2080-01-01", invalid))
        Assert.False(invalid)
        ' Month 13 is out of range, so only the flag is checked here and the returned date is
        ' ignored.
        bs.ToAD("2080/13/01", invalid)
        Assert.True(invalid)
    End Sub

    <Fact>
    Public Sub GstinAndStateCodes()
        Assert.True(isValidGSTIN("27AAPFU0939F1ZV"))
        ' The same GSTIN in lower case is rejected, so the check is case-sensitive; the next one
        ' fails because it is one character short.
        Assert.False(isValidGSTIN("27aapfu0939f1zv"))
        Assert.False(isValidGSTIN("27AAPFU0939F1Z"))
        Assert.Equal("Maharashtra", returnOnlyStateGivenStateCode("27"))
        ' A one-digit code is not padded to two digits, and a code that matches no state gives an
        ' empty string rather than an error.
        Assert.Equal("", returnOnlyStateGivenStateCode("7"))
    End Sub

    <Fact>
    Public Sub UserRightsFollowTheRoleString()
        p.NewCompany("Rights Co")
        ' Each call sets the signed-in user's role and checks the action inside p.Run. Going by
        ' the asserts, the first dash-separated field governs reports: 2 allows them and 0 does
        ' not, and "admin" allows even deleteItem.
        Dim allowed = Function(role As String, action As String) p.Run(Function()
                                                                            AppUserPermissions.setPermissions("user1", role, "")
                                                                            Return AppUserPermissions.checkPermisions(action, "", "", "", False)
                                                                        End Function)
        Try
            Assert.True(allowed("2-0-0-0-0-0-0-0-1-1-0-0-0-0", "report"))
            Assert.False(allowed("2-0-0-0-0-0-0-0-1-1-0-0-0-0", "deleteItem"))
            Assert.False(allowed("0-0-0-0-0-0-0-0-1-1-0-0-0-0", "report"))
            Assert.True(allowed("admin", "deleteItem"))
        Finally
            ' The admin role is restored in Finally, so a failed assert cannot leave the later
            ' tests in this collection with reduced rights.
            p.Run(Sub() AppUserPermissions.setPermissions("admin", "admin", ""))
        End Try
    End Sub

    <Fact>
    Public Sub StockBalanceTaxAndDatesFollowTheVouchers()
        p.NewCompany("Rules Co")
        Dim vouchers As New VoucherJobTests(p)
        vouchers.itemAndTax()
        vouchers.enterPen(Sub(m) m.recordGoodsInvoice_Invoice(Nothing, Nothing), "Customer A", "Sales", True)
        ' This is the stored date of the newest voucher, the invoice just entered, in the
        ' database's own format.
        Dim day = CStr(Program.Query("SELECT date FROM vouchers ORDER BY v_id DESC LIMIT 1"))
        Dim db As New AppDataHelper
        Dim results = p.Run(Function()
                                db.openDatabase("")
                                Try
                                    ' The array order matches the expected values below. Passing
                                    ' True to getItemUnitsLeft gives 10, the stock before today's
                                    ' sale, while the plain call gives 9.
                                    Return New Decimal() {db.getItemUnitsLeft("Pen", day), db.getItemUnitsLeft("Pen", day, True),
                                        db.getOpeningOrClosingBalanceGivenDate("Customer A", "", day, False, True), db.getOpeningOrClosingBalanceGivenDate("Customer A", day, "", True, True),
                                        db.getOpeningOrClosingBalanceGivenDate("Sales", "", day, False, True),
                                        db.returnTaxIncValueGivenTaxNameAndSubTotal("ex", 200, "VAT 10%"), db.returnTaxIncValueGivenTaxNameAndSubTotal("inc", 200, "VAT 10%")}
                                Finally
                                    db.closeDatabase()
                                End Try
                            End Function)
        ' 10 opening, 1 sold today; the customer owes the invoice total; Sales, a credit account, holds it less the tax.
        Assert.Equal(New Decimal() {9, 10, 110, 0, 100, 220, 200}, results)
        ' The date is converted both ways, and each direction must match Today exactly.
        Assert.Equal(Today, db.convertDateFromSqliteToDisplayFormat(day))
        Assert.Equal(day, db.convertDateFromDisplayToSqliteFormat(Today))
    End Sub
End Class
