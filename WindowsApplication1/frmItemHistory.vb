' Shows a read-only history window for one item, with its default purchase and sale prices and its
' most recent purchase and sale lines from the SQLite database. The caller sets the public fields
' before showing the form. The Load handler reads those fields, builds the two grids with the same
' column layout, and runs one query for purchases and one for sales. Each query is filtered by
' item, and optionally by party and by batch/brand text. Every close path sets DialogResult first
' so the caller can tell Continue (OK) from Cancel.
Imports System.Data.SQLite

Public Class frmItemHistory

    ''' <summary>
    ''' Inputs set by the caller before Load runs; an empty partyName or batchBrand turns that
    ''' filter off, and a non-empty batchBrand also raises the row limit and widens the voucher
    ''' types.
    ''' </summary>
    Public itemName, partyName As String
    Public batchBrand As String
    ''' <summary>
    ''' Sets DialogResult before closing so a caller using ShowDialog gets Cancel, then disposes the
    ''' form at once.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Same close sequence as Exit but reports OK, matching cmdContinue.
    ''' </summary>
    Private Sub ContinueToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ContinueToolStripMenuItem.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Resets the grid and rebuilds seven text columns in a fixed order (party, date, voucher
    ''' number, quantity, rate, rate incl. tax, discount); the Load handler fills cells by position
    ''' 0 to 6, so changing the order here breaks that mapping.
    ''' </summary>
    Private Sub adjustDGGrid(ByRef dg As DataGridView, ByVal colName As String)
        Dim index As Integer
        dg.DataSource = Nothing
        dg.Rows.Clear()
        dg.Columns.Clear()
        ' Wrapping lets long party names grow the row height instead of being cut off.
        dg.DefaultCellStyle.WrapMode = DataGridViewTriState.[True]

        'create datagrid columns
        index = 0
        Dim itemName As New DataGridViewTextBoxColumn
        itemName.Name = (colName + "partyName")
        itemName.HeaderText = GlobalDefines.convertToSecondryLanguage("customer_supplier") '"Party"
        itemName.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        itemName.ReadOnly = True
        itemName.MinimumWidth = 200
        dg.Columns.Add(itemName)
        ' index always points at the column just added, so each alignment applies to that new
        ' column.
        dg.Columns(index).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        index = index + 1

        Dim date1 As New DataGridViewTextBoxColumn
        date1.Name = (colName + "date")
        date1.HeaderText = GlobalDefines.convertToSecondryLanguage("date") '"Date"
        date1.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        date1.MinimumWidth = 50
        dg.Columns.Add(date1)
        dg.Columns(index).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        index = index + 1

        Dim vchNoCol As New DataGridViewTextBoxColumn
        vchNoCol.Name = (colName + "vchNo")
        vchNoCol.HeaderText = GlobalDefines.convertToSecondryLanguage("voucher_number") '"Vch No"
        vchNoCol.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        vchNoCol.MinimumWidth = 50
        dg.Columns.Add(vchNoCol)
        dg.Columns(index).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        index = index + 1

        Dim quantity As New DataGridViewTextBoxColumn
        quantity.Name = (colName + "qty")
        quantity.HeaderText = GlobalDefines.convertToSecondryLanguage("quantity") '"Quantity"
        quantity.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        quantity.MinimumWidth = 50
        dg.Columns.Add(quantity)
        ' Numeric columns from quantity onward are right-aligned, while the text columns before
        ' them are left-aligned.
        dg.Columns(index).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        index = index + 1

        Dim rate As New DataGridViewTextBoxColumn
        rate.Name = (colName + "rate")
        rate.HeaderText = GlobalDefines.convertToSecondryLanguage("rate_unit") '"Rate/Unit"
        rate.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        rate.MinimumWidth = 50
        dg.Columns.Add(rate)
        dg.Columns(index).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        index = index + 1

        Dim rateIncTax As New DataGridViewTextBoxColumn
        rateIncTax.Name = (colName + "rateInc")
        rateIncTax.HeaderText = GlobalDefines.convertToSecondryLanguage("rate(inc_tax)") '"Rate(Inc.Tax)"
        rateIncTax.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        rateIncTax.MinimumWidth = 50
        dg.Columns.Add(rateIncTax)
        dg.Columns(index).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        index = index + 1

        Dim discountPer As New DataGridViewTextBoxColumn
        discountPer.Name = (colName + "discountPer")
        discountPer.HeaderText = GlobalDefines.convertToSecondryLanguage("discount_%") '"Discount(%)"
        discountPer.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        discountPer.MinimumWidth = 50
        dg.Columns.Add(discountPer)
        dg.Columns(index).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        index = index + 1
    End Sub

    ''' <summary>
    ''' Checks permission, builds the grids, shows default prices, then fills both grids inside one
    ''' database session that the Finally block always closes.
    ''' </summary>
    Private Sub frmItemHistory_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        If checkPermisions(Me.Name, "", "", "", True) = False Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Hide()
            Me.Close()
            ' Dispose is queued with BeginInvoke so it runs after this Load handler has returned
            ' rather than in the middle of it.
            Me.BeginInvoke(New MethodInvoker(AddressOf Dispose))
            Exit Sub
        End If

        Dim limit As Integer
        ' Five rows are shown normally and ten when a batch/brand filter is given; the same limit
        ' goes into both LIMIT clauses and the batch/brand labels.
        limit = IIf(batchBrand = "", 5, 10)

        'formatting datagrid purchases
        adjustDGGrid(dgLast5Purchases, "pur")
        ' The column name prefix keeps the purchase and sale grids' column names distinct.
        adjustDGGrid(dgLast5Sales, "sale")

        'set item name
        lblItemName.Text = itemName

        Dim obj As New AppDataHelper
        Try
            obj.openDatabase("")

            Dim taxAc As String

            ' An empty result means the item has no default tax account, so the inc-tax prices
            ' stay equal to the ex-tax ones.
            taxAc = obj.getDefaultTaxAccountGivenItemName(itemName, True)
            Dim defaultPurchasePrice, defaultSalePrice As Decimal
            Dim defaultPurchasePriceIncTax, defaultSalePriceIncTax As Decimal

            defaultPurchasePrice = obj.getDefaultPurchaseSalePriceGivenItemName(itemName, True)
            defaultSalePrice = obj.getDefaultPurchaseSalePriceGivenItemName(itemName, False)


            ' Seeded with the ex-tax prices so the labels below still have a value when no tax
            ' account applies.
            defaultPurchasePriceIncTax = defaultPurchasePrice
            defaultSalePriceIncTax = defaultSalePrice

            If taxAc <> "" Then
                lblDefaultTaxAccount.Text = String.Format(GlobalDefines.convertToSecondryLanguage("default_tax_account_{0}"), taxAc) '"Default Tax Account - " & taxAc

                Dim taxPer As Decimal
                taxPer = obj.getTaxPercentage(taxAc)

                ' Adds tax as a percentage of the base, e.g. a price of 200 with taxPer 5 gives
                ' 200 + (200*5)/100 = 210.
                defaultPurchasePriceIncTax = defaultPurchasePrice + (defaultPurchasePrice * taxPer) / 100
                defaultSalePriceIncTax = defaultSalePrice + (defaultSalePrice * taxPer) / 100
            End If

            ' Each label shows two lines, ex-tax and inc-tax, formatted as currency with the
            ' shared culture in GlobalDefines.cur.
            lblDefaultPurchasePrice.Text = String.Format(GlobalDefines.convertToSecondryLanguage("default_purchase_price(ex-tax)__{0}"), defaultPurchasePrice.ToString("c", GlobalDefines.cur)) _
                                            & vbCrLf & String.Format(GlobalDefines.convertToSecondryLanguage("default_purchase_price(inc-tax)_{0}"), defaultPurchasePriceIncTax.ToString("c", GlobalDefines.cur))
            lblDefaultSalePrice.Text = String.Format(GlobalDefines.convertToSecondryLanguage("default_sale_price(ex-tax)_{0}"), defaultSalePrice.ToString("c", GlobalDefines.cur)) _
                                        & vbCrLf & String.Format(GlobalDefines.convertToSecondryLanguage("default_sale_price(inc-tax)_{0}"), defaultSalePriceIncTax.ToString("c", GlobalDefines.cur))

            Dim db1 As SQLiteDataReader = Nothing
            'purchase
            Dim query1 As String = ""
            Dim queryPartyStr, queryBatchBrand As String
            queryPartyStr = ""
            ' The purchase party filter applies only when the voucher being created is a Purchase
            ' and a party was passed; the supplier is matched on the voucher's credit side.
            If GlobalDefines.voucherTypeForCreateVoucher = "Purchase" Then
                If partyName <> "" Then
                    queryPartyStr = " AND v.credit=@partyName "
                    lblLast5PurchaseInformation.Text = String.Format(GlobalDefines.convertToSecondryLanguage("last_5_purchase_information_for_{0}"), partyName) '"Last 5 Purchase Information for " & partyName
                End If
            End If

            queryBatchBrand = ""
            If batchBrand <> "" Then
                ' Matches the text anywhere inside either the batch or the brand field, using
                ' SQLite's || concatenation around the bound parameter.
                queryBatchBrand = " AND (p.batch like '%' || @batch || '%' OR p.brand like '%' || @batch || '%') "
                ' Inside this branch batchBrand is non-empty, so the IIf always picks the inward
                ' text; the label replaces any party-specific title set above.
                lblLast5PurchaseInformation.Text = String.Format(GlobalDefines.convertToSecondryLanguage("last_{0}_{1}_information_for_{2}_{3}__{4}"), _
                                                                 limit, IIf(batchBrand <> "", GlobalDefines.convertToSecondryLanguage("inward"), GlobalDefines.convertToSecondryLanguage("purchase")), _
                                                                 My.Settings.ItemTable_BatchLabel, My.Settings.ItemTable_BrandLabel, batchBrand)
            End If

            ' With a batch/brand filter the v_type condition is left out, so all voucher types are
            ' listed; otherwise only Purchase vouchers are. The helper's returned condition text
            ' is appended, and rows are ordered newest first with v_id as a tie-breaker within the
            ' same date.
            query1 = "SELECT p.v_id AS v_id, p.date AS date, item, p.units, " & _
                        "cost_per_unit, v.vch_no AS vch_no, v.debit, v.credit AS partyName, ifnull(p.scheme_name,'') as scheme_name, v.item_mode as item_mode, ifnull(p.discount,0) as discount " & _
                        "FROM purchases p JOIN vouchers v on p.v_id=v.v_id " & _
                        "WHERE item=@itemName " & IIf(batchBrand <> "", "", "AND v_type='Purchase' ") & _
                        queryPartyStr & _
                        queryBatchBrand & _
                        obj.returnVIDNotInEstimatePO(False, True, True) & " ORDER BY p.date DESC, p.v_id DESC LIMIT " & limit & ";"
            Dim cmd1 = New SQLiteCommand
            With cmd1
                .CommandText = query1
                ' All three parameters are bound every time, even when the matching clause was
                ' left out of the query text.
                .Parameters.AddWithValue("@itemName", Me.itemName)
                .Parameters.AddWithValue("@partyName", partyName)
                .Parameters.AddWithValue("@batch", batchBrand)
            End With
            obj.selectFromDatabase("", db1, cmd1)

            dgLast5Purchases.Rows.Clear()
            ' db1 is filled by selectFromDatabase through its ByRef argument; each row read adds
            ' one grid row.
            While db1.Read
                Dim vID As String
                vID = db1("v_id")
                Dim units As Decimal = 0
                ' A value that fails to parse leaves the number at 0 instead of throwing.
                Decimal.TryParse(db1("units"), units)
                Dim cpu As Decimal
                cpu = 0
                Decimal.TryParse(db1("cost_per_unit"), cpu)

                ' This partyName is local to the loop body and hides the form field only here;
                ' after the loop, the sales filter again reads the field set by the caller.
                Dim date1, partyName, vchNo As String
                date1 = obj.convertDateFromSqliteToDisplayFormat(db1("date")).ToString(frmNewMainMenu.cmbDateFormat.Text)
                partyName = db1("partyName")
                vchNo = db1("vch_no")

                Dim newRowIndex As Integer = dgLast5Purchases.Rows.Add()

                ' Cell positions follow the column order built in adjustDGGrid.
                dgLast5Purchases.Rows(newRowIndex).Cells(0).Value = partyName
                dgLast5Purchases.Rows(newRowIndex).Cells(1).Value = date1
                dgLast5Purchases.Rows(newRowIndex).Cells(2).Value = vchNo
                ' Quantity is shown in the helper's unit display form for this item rather than as
                ' the raw decimal.
                dgLast5Purchases.Rows(newRowIndex).Cells(3).Value = obj.convertDecimalUnitsToHyphen(itemName, units, True, "", "", False, False)
                dgLast5Purchases.Rows(newRowIndex).Cells(4).Value = cpu.ToString("c", GlobalDefines.cur)

                ' The inc-tax and discount cells start blank and are filled only for item_mode 0.
                dgLast5Purchases.Rows(newRowIndex).Cells(5).Value = ""
                dgLast5Purchases.Rows(newRowIndex).Cells(6).Value = ""
                Dim iMode As Integer = 0
                Integer.TryParse(db1("item_mode"), iMode)
                If iMode = 0 Then
                    Dim schemeName = db1("scheme_name").ToString
                    'taxIncValue
                    If schemeName <> "" Then
                        Dim tempVal As Decimal
                        ' The inc-tax rate is derived from the unit cost and the line's scheme
                        ' name; lines with no scheme keep the inc-tax cell blank.
                        tempVal = obj.returnTaxIncValueGivenTaxNameAndSubTotal("", cpu, schemeName)
                        dgLast5Purchases.Rows(newRowIndex).Cells(5).Value = tempVal.ToString("c", GlobalDefines.cur)
                    End If

                    'discount 
                    Dim discount As Decimal = 0
                    Decimal.TryParse(db1("discount"), discount)
                    ' The discount is shown as a percentage using the shared decimal format; the
                    ' query's ifnull turns a missing discount into 0%.
                    dgLast5Purchases.Rows(newRowIndex).Cells(6).Value = Format(discount, GlobalDefines.decimalFormat) & "%"
                End If

            End While
            ' The reader and command are released before db1 and cmd1 are reused for the sales
            ' query.
            db1.Close()
            cmd1.Dispose()
            db1 = Nothing

            'sales
            query1 = ""
            queryPartyStr = ""
            ' The sales party filter applies when the voucher being created is Sales or when this
            ' form is owned by the purchase/sale order form; the customer is matched on the
            ' voucher's debit side.
            If GlobalDefines.voucherTypeForCreateVoucher = "Sales" OrElse Me.Owner.Name = frmPurchaseSaleOrder.Name Then
                If partyName <> "" Then
                    queryPartyStr = " AND v.debit=@partyName "
                    lblLast5SaleInformation.Text = String.Format(GlobalDefines.convertToSecondryLanguage("last_5_sales_information_for_{0}"), partyName)
                End If
            End If
            queryBatchBrand = ""
            If batchBrand <> "" Then
                ' Same batch/brand matching as for purchases, applied to the sales lines.
                queryBatchBrand = " AND (p.batch like '%' || @batch || '%' OR p.brand like '%' || @batch || '%') "
                lblLast5SaleInformation.Text = String.Format(GlobalDefines.convertToSecondryLanguage("Last {0} {1} Information For {2}/{3} : {4}"), limit, _
                                                             IIf(batchBrand <> "", GlobalDefines.convertToSecondryLanguage("outward"), GlobalDefines.convertToSecondryLanguage("sales")), _
                                                             My.Settings.ItemTable_BatchLabel, My.Settings.ItemTable_BrandLabel, batchBrand)
            End If
            ' Mirrors the purchase query against the sales table, reading sp_per_unit and taking
            ' the party from v.debit; without batch/brand only Sales vouchers are listed.
            query1 = "SELECT p.v_id AS v_id, p.date AS date, item, p.units, " & _
                        "sp_per_unit, v.vch_no AS vch_no, v.debit AS partyName, v.credit, ifnull(p.scheme_name,'') as scheme_name, v.item_mode as item_mode, ifnull(p.discount,0) as discount " & _
                        "FROM sales p JOIN vouchers v on p.v_id=v.v_id " & _
                        "WHERE item=@itemName " & IIf(batchBrand <> "", "", "AND v_type='Sales' ") & _
                        queryPartyStr & _
                        queryBatchBrand & _
                        obj.returnVIDNotInEstimatePO(False, True, True) & " ORDER BY p.date DESC, p.v_id DESC LIMIT " & limit & ";"
            cmd1 = New SQLiteCommand
            With cmd1
                .CommandText = query1
                .Parameters.AddWithValue("@itemName", Me.itemName)
                .Parameters.AddWithValue("@partyName", partyName)
                .Parameters.AddWithValue("@batch", batchBrand)
            End With
            obj.selectFromDatabase("", db1, cmd1)

            ' Filled the same way as the purchase grid, with the selling price in place of the
            ' cost.
            dgLast5Sales.Rows.Clear()
            While db1.Read
                Dim vID As String
                vID = db1("v_id")
                Dim units As Decimal = 0
                Decimal.TryParse(db1("units"), units)
                Dim sp As Decimal
                sp = 0
                Decimal.TryParse(db1("sp_per_unit"), sp)

                Dim date1, partyName, vchNo As String
                date1 = obj.convertDateFromSqliteToDisplayFormat(db1("date")).ToString(frmNewMainMenu.cmbDateFormat.Text)
                partyName = db1("partyName")
                vchNo = db1("vch_no")

                Dim newRowIndex As Integer = Me.dgLast5Sales.Rows.Add()

                Me.dgLast5Sales.Rows(newRowIndex).Cells(0).Value = partyName
                Me.dgLast5Sales.Rows(newRowIndex).Cells(1).Value = date1
                Me.dgLast5Sales.Rows(newRowIndex).Cells(2).Value = vchNo
                Me.dgLast5Sales.Rows(newRowIndex).Cells(3).Value = obj.convertDecimalUnitsToHyphen(itemName, units, True, "", "", False, False)
                Me.dgLast5Sales.Rows(newRowIndex).Cells(4).Value = sp.ToString("c", GlobalDefines.cur)

                Me.dgLast5Sales.Rows(newRowIndex).Cells(5).Value = ""
                Me.dgLast5Sales.Rows(newRowIndex).Cells(6).Value = ""
                Dim iMode As Integer = 0
                Integer.TryParse(db1("item_mode"), iMode)

                ' Read before the mode check here, but used only when item_mode is 0, which gives
                ' the same result as the purchase loop.
                Dim schemeName = db1("scheme_name").ToString
                If iMode = 0 Then
                    'taxIncValue
                    If schemeName <> "" Then
                        Dim tempVal As Decimal
                        tempVal = obj.returnTaxIncValueGivenTaxNameAndSubTotal("", sp, schemeName)
                        dgLast5Sales.Rows(newRowIndex).Cells(5).Value = tempVal.ToString("c", GlobalDefines.cur)
                    End If
                    Dim discount As Decimal = 0
                    Decimal.TryParse(db1("discount"), discount)
                    dgLast5Sales.Rows(newRowIndex).Cells(6).Value = Format(discount, GlobalDefines.decimalFormat) & "%"
                End If
            End While
            ' The Finally block closes the database after this, whether or not the queries
            ' succeeded.
            db1.Close()
            cmd1.Dispose()
        Catch ex As Exception
            ' Any failure while loading is written to the log with localized message text, and the
            ' form stays open with whatever was filled before the error.
            Dim obj1 As New LogFile
            obj1.writeExceptionToLogFile(ex, convertToSecondryLanguage("1143") & vbCrLf & ex.Message & vbCrLf & convertToSecondryLanguage("1144"), "Operation Failed")
        Finally
            ' Runs on both the success and error paths, so the connection opened at the start of
            ' the Try is always closed.
            obj.closeDatabase()
        End Try

        ' Applied after all labels are set, so it runs over the final text of the controls.
        loadControlsLanguage(Me)
    End Sub

    ''' <summary>
    ''' Both grids share this handler; the shared focus styling lives in GlobalDefines.
    ''' </summary>
    Private Sub dg_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgLast5Purchases.GotFocus, dgLast5Sales.GotFocus
        Dim dg As DataGridView = CType(sender, DataGridView)
        GlobalDefines.dgGotFocus(dg)
    End Sub

    Private Sub dg_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgLast5Purchases.LostFocus, dgLast5Sales.LostFocus
        Dim dg As DataGridView = CType(sender, DataGridView)
        GlobalDefines.dgLostFocus(dg)
    End Sub
    ''' <summary>
    ''' The button version of the Exit menu item: returns Cancel.
    ''' </summary>
    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' The button version of the Continue menu item: returns OK.
    ''' </summary>
    Private Sub cmdContinue_Click(sender As System.Object, e As System.EventArgs) Handles cmdContinue.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Layout adjustment on resize is delegated to the shared form helper.
    ''' </summary>
    Private Sub frmItemHistory_Resize(sender As System.Object, e As System.EventArgs) Handles MyBase.Resize
        GlobalDefines.adjustForm(Me, False, True)
    End Sub
End Class
