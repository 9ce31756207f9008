Imports System.Data.SQLite
Imports QRCoder

''' <summary>
''' Report generators: each reads the company database on con (opened by the caller) and returns
''' the report as an HTML page for AppReports.displayReport. Balances are signed credit-positive:
''' credits less debits plus op_bal (kept in the direction of the account's type), so a credit
''' balance is positive and a debit balance negative.
''' Links use bk:// addresses that navigateBKURL turns into the form to open.
''' </summary>
Partial Public Class AppDataHelper

#Region "Shared report parts"

    ''' <summary>
    ''' Page start of every report: company name, title and subtitle, under the watermark.
    ''' </summary>
    Private Function reportPageHeader(ByVal title As String, ByVal subTitle As String) As String
        ' Both strings are placed into the page without encoding, so callers may pass markup, as
        ' the payroll report does with "<br>" in its subtitle. Only the company name is
        ' HTML-encoded. The page is left open after the subtitle. Every caller appends its own
        ' table and the closing "</table></body></html>" or "</body></html>".
        Return "<html><head><meta http-equiv='content-type' content='text/html; charset=UTF-8'><style>body{font-size:15px;}table,p{font-size:15px;}a:link { color: black; }a:visited { color: black; }</style>" &
            GlobalDefines.returnAlternateRowColorInTable(True) & "</head><title>" & title & "</title><body style=""font-family:calibri;"">" & createWaterMark() &
            "<font style='color:004071;font-weight:bold;text-transform:uppercase;font-size:15px'>" & Net.WebUtility.HtmlEncode(getCompanyName(False)) & "</font><br><b>" & title & "</b><br>" & subTitle & "<br><br>"
    End Function

    Private Function periodText(ByVal fromDate As Date, ByVal toDate As Date) As String
        ' Both dates use the format typed in the main menu's date-format box, so every report
        ' heading follows the same display format as the report rows that call
        ' convertDateFromSqliteToDisplayFormat.
        Return fromDate.ToString(frmNewMainMenu.cmbDateFormat.Text) & " " & _to & " " & toDate.ToString(frmNewMainMenu.cmbDateFormat.Text)
    End Function

    ''' <summary>
    ''' The rows of a query whose values are given as name, value pairs.
    ''' </summary>
    Private Function reportTable(ByVal sql As String, ParamArray nameValues() As Object) As DataTable
        ' The table starts empty, with no columns. If vchReader returns Nothing, it stays that
        ' way. Callers that read Rows(0) (voucherRow, documentPage, averageCost) need the query to
        ' return at least one row.
        Dim table As New DataTable
        Using rs As SQLiteDataReader = vchReader(sql, nameValues)
            ' DataTable.Load reads the whole result set, so the reader can be closed by the Using
            ' block straight after. The rows stay usable once the reader is disposed, even if
            ' loading throws.
            If rs IsNot Nothing Then table.Load(rs)
        End Using
        Return table
    End Function

    ''' <summary>
    ''' Balance of every account over the vouchers dated fromDate..toDate (sqlite format) plus its
    ''' opening balance (kept in the direction of the account's type, 'd' or 'c'; none for the
    ''' trading and profit and loss groups, which start every year at nil), with its group,
    ''' the group's posting (t_d/t_c trading, pl_d/pl_c profit and loss, anything else balance
    ''' sheet), its account group, phone and type.
    ''' </summary>
    Private Function accountBalances(ByVal fromDate As String, ByVal toDate As String) As DataTable
        ' Worked case for a 'd' account outside the trading and P&L groups: op_bal 500, credits
        ' 200 and debits 900 in the range give -1*500 + 200 - 900 = -1200, a debit balance of
        ' 1200. The IFNULLs make accounts with no vouchers or no op_bal come out as 0 rather than
        ' NULL. The LEFT JOIN keeps accounts whose a_type has no group row; their g_post is '' and
        ' every caller then treats them as balance sheet accounts. The ORDER BY lets later GroupBy
        ' calls list groups alphabetically.
        Return reportTable("SELECT a.aname, a.a_type, IFNULL(g.g_post,'') AS g_post, IFNULL(a.account_group,'') AS account_group, a.phone, IFNULL(a.type,'d') AS type," &
            " (CASE WHEN g.g_post IN ('t_d','t_c','pl_d','pl_c') THEN 0 WHEN IFNULL(a.type,'d')='d' THEN -1 ELSE 1 END) * IFNULL(a.op_bal,0)" &
            " + IFNULL((SELECT SUM(v.amount) FROM vouchers_all v WHERE v.credit=a.aname AND v.date BETWEEN @from AND @to),0)" &
            " - IFNULL((SELECT SUM(v.amount) FROM vouchers_all v WHERE v.debit=a.aname AND v.date BETWEEN @from AND @to),0) AS balance" &
            " FROM account_detail a LEFT JOIN groups g ON g.g_name=a.a_type ORDER BY a.a_type, a.aname;", "@from", fromDate, "@to", toDate)
    End Function

    ''' <summary>
    ''' One row per group with its total times sign, and in detail one linked row per account with
    ''' a balance. The totals are added to total.
    ''' </summary>
    Private Function groupRows(ByVal rows As IEnumerable(Of DataRow), ByVal sign As Integer, ByVal detailed As Boolean, ByRef total As Decimal) As String
        Dim html As String = ""
        ' GroupBy keeps groups in the order they first appear, so the groups come out in the
        ' a_type order set by accountBalances.
        For Each grp In rows.GroupBy(Function(r) r("a_type").ToString())
            ' Multiplying by sign turns each side's natural balance positive. Expense groups are
            ' passed -1, so a debit total of -300 shows as 300. Income groups are passed 1, so a
            ' credit total of 800 stays 800.
            Dim grpTotal As Decimal = grp.Sum(Function(r) CDec(r("balance"))) * sign
            ' A group that nets to zero is dropped with all of its accounts, even when single
            ' accounts inside it are not zero (for example +100 and -100). Such a group adds
            ' nothing to total.
            If grpTotal = 0 Then Continue For
            html &= "<tr><td><b>" & grp.Key & "</b></td><td align=right><b>" & grpTotal.ToString("c", cur) & "</b></td></tr>"
            If detailed Then
                ' In detail mode only accounts with a non-zero balance get a line, each shown with
                ' the same sign flip as its group.
                For Each r As DataRow In grp.Where(Function(x) CDec(x("balance")) <> 0)
                    ' The link carries the account name as stored. navigateBKURL unescapes
                    ' whatever the browser escaped, such as spaces, and opens that account's
                    ' ledger.
                    html &= "<tr><td style='padding-left:30px'><a href='bk://ledger?" & r("aname").ToString() & "'>" & r("aname").ToString() & "</a></td><td align=right>" & (CDec(r("balance")) * sign).ToString("c", cur) & "</td></tr>"
                Next
            End If
            ' total is ByRef and is added to, not set. Callers seed it first, with the opening
            ' stock, closing stock or gross profit, and read the sum back after each side.
            total += grpTotal
        Next
        Return html
    End Function

    ''' <summary>
    ''' Address of an image file for an img tag; paths kept with backslashes get the platform's
    ''' separator.
    ''' </summary>
    Private Function imageUri(ByVal imagePath As String) As String
        Return New Uri(imagePath.Replace("\"c, IO.Path.DirectorySeparatorChar)).AbsoluteUri
    End Function

    Private Function amountRow(ByVal label As String, ByVal amount As Decimal, Optional ByVal link As String = "") As String
        If link <> "" Then label = "<a href='" & link & "'>" & label & "</a>"
        ' The label cell is the only bare "<td>" in this row, because the amount cell has
        ' attributes. Callers widen it with Replace("<td>", "<td colspan=n>") so the amount lands
        ' under the last column of their table.
        Return "<tr><td><b>" & label & "</b></td><td align=right style='border-top:1px solid #000'><b>" & amount.ToString("c", cur) & "</b></td></tr>"
    End Function

    ''' <summary>
    ''' Stock at the start of the period: the stock before fromDate plus the opening stock rows
    ''' (purchases with v_id -1) dated in the period, which no voucher brings in.
    ''' </summary>
    Private Function openingStockValue(ByVal fromDate As String, ByVal toDate As String) As Decimal
        ' The second part adds the value of opening-stock purchase rows (v_id -1) dated inside the
        ' range. In SQLite, SUM over no rows gives NULL; that result goes through vchDecimal
        ' before being added.
        Return getInvValue(fromDate, True) + vchDecimal(vchValue("SELECT SUM(units * cost_per_unit) FROM purchases WHERE v_id=-1 AND date BETWEEN @from AND @to;", "@from", fromDate, "@to", toDate))
    End Function

#End Region

#Region "Trading, profit and loss, balance sheet"

    ''' <summary>
    ''' Net result of the trading and profit and loss accounts from startDate (sqlite format) to
    ''' endDate: positive is a profit (a credit balance), negative a loss. With includeStock the
    ''' closing stock is added and the opening stock taken off.
    ''' </summary>
    Public Function computeNetProfitOrLoss(ByVal startDate As String, ByVal endDate As Date, ByVal includeStock As Boolean, ByVal openingStock As Decimal, ByVal closingStock As Decimal) As Decimal
        ' The DataTable.Select filter keeps only the four trading and P&L postings. Because
        ' balances are credit-positive, the plain sum is the result. Example: sales credit 10,000,
        ' purchases debit 6,000 and expenses debit 1,500 give 10,000 - 6,000 - 1,500 = 2,500. With
        ' includeStock, opening 1,000 and closing 2,000, that becomes 2,500 + 2,000 - 1,000 =
        ' 3,500.
        Dim result As Decimal = accountBalances(startDate, convertDateFromDisplayToSqliteFormat(endDate)).Select("g_post IN ('t_d','t_c','pl_d','pl_c')").Sum(Function(r) CDec(r("balance")))
        ' The stock values are passed in rather than looked up here. The balance sheet can
        ' therefore use the same opening and closing figures it prints.
        If includeStock Then result += closingStock - openingStock
        Return result
    End Function

    Public Function generateTradingPLReport(ByVal detailed As Boolean, ByVal fromDate As Date, ByVal toDate As Date) As String
        Dim fromStr As String = convertDateFromDisplayToSqliteFormat(fromDate)
        Dim toStr As String = convertDateFromDisplayToSqliteFormat(toDate)
        Dim balances As DataTable = accountBalances(fromStr, toStr)
        Dim openingStock As Decimal = openingStockValue(fromStr, toStr)
        ' Closing stock is valued as on toDate with the False flag, the same call the balance
        ' sheet and the report rows use for closing stock.
        Dim closingStock As Decimal = getInvValue(toStr, False)
        ' Opening stock seeds the expense side and closing stock seeds the income side, so
        ' groupRows only has to add the group totals to them.
        Dim expenses As Decimal = openingStock
        Dim incomes As Decimal = closingStock

        Dim html As String = reportPageHeader(frmNewMainMenu.cmbReports.Text, periodText(fromDate, toDate)) & "<table width='100%' cellpadding=3>"
        html &= amountRow("Opening Stock", openingStock, "bk://stock?Opening")
        ' Trading debit groups use sign -1 so purchases and direct expenses show as positive
        ' amounts. Trading credit groups use sign 1.
        html &= groupRows(balances.Select("g_post='t_d'"), -1, detailed, expenses)
        html &= groupRows(balances.Select("g_post='t_c'"), 1, detailed, incomes)
        html &= amountRow("Closing Stock", closingStock, "bk://stock?Closing")
        ' Example: opening stock 1,000, purchases 6,000, sales 10,000 and closing stock 2,000 give
        ' incomes 12,000 and expenses 7,000, so gross profit is 5,000. A negative value is a gross
        ' loss.
        Dim grossProfit As Decimal = incomes - expenses
        html &= amountRow("Gross Profit/Loss", grossProfit)

        ' Second half: the gross result becomes the opening income of the profit and loss account.
        ' A gross loss therefore enters as a negative income rather than as an expense line.
        expenses = 0
        incomes = grossProfit
        html &= groupRows(balances.Select("g_post='pl_d'"), -1, detailed, expenses)
        html &= groupRows(balances.Select("g_post='pl_c'"), 1, detailed, incomes)
        ' Continuing the example, indirect incomes of 200 and indirect expenses of 1,500 give
        ' 5,000 + 200 - 1,500 = 3,700. This is the same figure computeNetProfitOrLoss returns with
        ' includeStock for the same dates and stock values.
        html &= amountRow("Net Profit/Loss", incomes - expenses)
        Return html & "</table></body></html>"
    End Function

    ''' <summary>
    ''' As on toDate: the liability groups (g_post bs_l) with the opening stock's counterpart, the
    ''' asset groups (every other balance sheet group) with the closing stock, and the profit or
    ''' loss of the books up to toDate.
    ''' </summary>
    Public Function generateBalanceSheetReport(ByVal detailed As Boolean, ByVal fromDate As Date, ByVal toDate As Date) As String
        Dim toStr As String = convertDateFromDisplayToSqliteFormat(toDate)
        ' "0000-01-01" sorts before any stored sqlite date, so balances run from the first voucher
        ' up to toDate.
        Dim balances As DataTable = accountBalances("0000-01-01", toStr)
        Dim closingStock As Decimal = getInvValue(toStr, False)
        Dim openingStock As Decimal = openingStockValue("0000-01-01", toStr)
        ' The net result is computed over the same whole span, with the same stock figures printed
        ' on both sides. The profit or loss line then balances the two totals.
        Dim netProfit As Decimal = computeNetProfitOrLoss("0000-01-01", toDate, True, openingStock, closingStock)

        ' Liabilities start at the opening stock value. That stock enters without a voucher, so no
        ' account holds its counterpart. The row for it is printed only when it is non-zero.
        Dim liabilities As Decimal = openingStock
        Dim assets As Decimal = 0
        Dim html As String = reportPageHeader(frmNewMainMenu.cmbReports.Text, _as_on & " " & toDate.ToString(frmNewMainMenu.cmbDateFormat.Text)) & "<table width='100%' cellpadding=3>"
        ' bs_l groups keep sign 1, so credit balances such as capital and creditors show as
        ' positive.
        html &= "<tr><th align=left>Liabilities</th><th></th></tr>" & If(openingStock <> 0, amountRow(_diff_in_opening_balance, openingStock), "") & groupRows(balances.Select("g_post='bs_l'"), 1, detailed, liabilities)
        If netProfit > 0 Then html &= amountRow("Net Profit", netProfit)
        ' Only one side receives the result. Math.Max adds a profit here and adds nothing on a
        ' loss. Example: liabilities 13,000 and profit 3,700 give a total of 16,700.
        html &= amountRow(_total, liabilities + Math.Max(netProfit, 0))
        ' Every group whose posting is not bs_l and not a trading or P&L posting is an asset,
        ' including accounts whose group is missing (g_post ''). Sign -1 shows their debit
        ' balances as positive.
        html &= "<tr><th align=left>Assets</th><th></th></tr>" & groupRows(balances.Select("g_post NOT IN ('bs_l','t_d','t_c','pl_d','pl_c')"), -1, detailed, assets)
        html &= amountRow("Closing Stock", closingStock, "bk://stock?Closing")
        If netProfit < 0 Then html &= amountRow("Net Loss", -netProfit)
        ' On a loss, say -800, Math.Max(-netProfit, 0) adds 800 to the asset total, matching the
        ' "Net Loss" row printed just above.
        html &= amountRow(_total, assets + closingStock + Math.Max(-netProfit, 0))
        Return html & "</table></body></html>"
    End Function

#End Region

#Region "Day book"

    ''' <summary>
    ''' Vouchers dated startDate..endDate, or with defaultDate those of the last day up to endDate
    ''' that has vouchers, filtered by voucher type (and JE code when voucherTypeID is not 0), by
    ''' the user who created them and by account. The Boolean options add the item lines, every
    ''' account of the voucher, narration, map location, creating user and time stamp, or keep only
    ''' vouchers whose number repeats within their type.
    ''' </summary>
    Public Function generateDayBookReport(ByVal defaultDate As Boolean, ByVal displayItemDetails As Boolean, ByVal startDate As Date, ByVal endDate As Date,
                                          ByVal voucherName As String, ByVal voucherTypeID As Integer, ByVal userName As String, ByVal reportName As String,
                                          ByVal accName As String, ByVal displayAllAccounts As Boolean, ByVal displayNarration As Boolean, ByVal displayLocation As Boolean,
                                          ByVal displayDuplicateVoucher As Boolean, ByVal displayUsername As Boolean, ByVal userNameList As Hashtable, ByVal displayTimeStamp As Boolean) As String
        ' Dates are turned into the sqlite text form so that BETWEEN compares them as stored
        ' strings.
        Dim startStr As String = convertDateFromDisplayToSqliteFormat(startDate)
        Dim endStr As String = convertDateFromDisplayToSqliteFormat(endDate)
        If defaultDate Then
            ' The last day with vouchers on or before endDate becomes both ends of the range. If
            ' the lookup returns Nothing, the requested dates are kept.
            Dim lastDay As Object = vchValue("SELECT MAX(date) FROM vouchers WHERE date <= @end;", "@end", endStr)
            If lastDay IsNot Nothing Then
                startStr = lastDay.ToString()
                endStr = startStr
                ' The display dates are reset too, so the page heading shows the day that was
                ' actually reported.
                startDate = convertDateFromSqliteToDisplayFormat(startStr)
                endDate = startDate
            End If
        End If

        ' Estimates and purchase orders are kept in the order tables, with their account as debit.
        Dim isOrder As Boolean = voucherName = _purchase_order OrElse voucherName = _estimate
        ' Both sources expose the same column names, so the filters and row code below work on
        ' either. Orders fill the voucher-only columns with 0, '' or NULL. Their zero latitude and
        ' time stamp make those detail lines skip, and their NULL creator never matches a user
        ' filter. For vouchers, creator is the username of the first audit_log 'created' entry
        ' found.
        Dim source As String = If(isOrder, "(SELECT v_id, date, vch_no, v_type, aname AS debit, '' AS credit, amount, narration, 0 AS invoice_type, 0 AS latitude, 0 AS longitude, 0 AS v_time_stamp, NULL AS creator FROM " & PO_SO_VOUCHERS_TABLE & ")",
                                  "(SELECT *, (SELECT username FROM audit_log WHERE v_id=vouchers.v_id AND task='" & AUDIT_LOG_TASK_CREATED & "' LIMIT 1) AS creator FROM vouchers)")
        Dim sql As String = "SELECT v.* FROM " & source & " v WHERE v.date BETWEEN @start AND @end"
        ' "ALL" is the only value that turns the voucher-type filter off.
        If voucherName <> "ALL" Then sql &= " AND v.v_type=@vtype"
        ' Orders carry invoice_type 0, so any non-zero voucherTypeID leaves an order day book
        ' empty.
        If voucherTypeID <> 0 Then sql &= " AND v.invoice_type=@vtypeid"
        ' Both "ALL" and "" turn the account filter off. For vouchers, the extra IN clause also
        ' catches vouchers where the account appears only on a secondary line in vouchers_all, not
        ' as the main debit or credit.
        If accName <> "ALL" AndAlso accName <> "" Then sql &= " AND (v.debit=@acc OR v.credit=@acc" & If(isOrder, ")", " OR v.v_id IN (SELECT v_id FROM vouchers_all WHERE debit=@acc OR credit=@acc))")
        ' Both "ALL" and "" turn the user filter off.
        If userName <> "ALL" AndAlso userName <> "" Then sql &= " AND v.creator=@user"
        ' The correlated count runs over the same source, so a voucher is kept only when another
        ' voucher of its type has the same number. Every copy of a repeated number is listed.
        If displayDuplicateVoucher Then sql &= " AND (SELECT COUNT(*) FROM " & source & " d WHERE d.v_type=v.v_type AND d.vch_no=v.vch_no) > 1"
        ' Every parameter is passed even when its clause was not added. Rows come in date order,
        ' with v_id breaking ties within a day.
        Dim vouchers As DataTable = reportTable(sql & " ORDER BY v.date, v.v_id;", "@start", startStr, "@end", endStr, "@vtype", voucherName, "@vtypeid", voucherTypeID, "@acc", accName, "@user", userName)

        Dim html As String = reportPageHeader(reportName, periodText(startDate, endDate)) & "<table width='100%' cellpadding=3><tr><th align=left>" & _date & "</th><th align=left>" & _v_no &
            "</th><th align=left>" & _v_type & "</th><th align=left>" & _debit & "</th><th align=left>" & _credit & "</th><th align=right>" & _amount & "</th></tr>"
        Dim total As Decimal = 0
        For Each v As DataRow In vouchers.Rows
            html &= "<tr><td>" & convertDateFromSqliteToDisplayFormat(v("date").ToString()).ToString(frmNewMainMenu.cmbDateFormat.Text) & "</td><td><a href='bk://" & If(isOrder, "poso?", "v_id?") & v("v_id").ToString() & "'>" & v("vch_no").ToString() &
                "</a></td><td>" & v("v_type").ToString() & "</td><td>" & v("debit").ToString() & "</td><td>" & v("credit").ToString() & "</td><td align=right>" & CDec(v("amount")).ToString("c", cur) & "</td></tr>"
            ' The total adds each listed voucher's main amount once. Secondary lines shown under
            ' displayAllAccounts are not added.
            total += CDec(v("amount"))
            Dim details As String = ""
            ' Orders have no vouchers_all lines, so the account breakdown is skipped for them.
            If displayAllAccounts AndAlso Not isOrder Then
                For Each leg As DataRow In reportTable("SELECT debit, credit, amount FROM vouchers_all WHERE v_id=@vid;", "@vid", v("v_id")).Rows
                    details &= leg("debit").ToString() & " / " & leg("credit").ToString() & ": " & CDec(leg("amount")).ToString("c", cur) & "<br>"
                Next
            End If
            If displayItemDetails Then
                ' A voucher's items can sit in sales, purchases or service_sales. UNION ALL with
                ' the rate renamed gives one shape for all three.
                For Each item As DataRow In reportTable(If(isOrder, "SELECT item, units, rate_per_unit AS rate FROM " & PO_SO_ITEM_TABLE & " WHERE v_id=@vid;",
                                                           "SELECT item, units, sp_per_unit AS rate FROM sales WHERE v_id=@vid UNION ALL SELECT item, units, cost_per_unit FROM purchases WHERE v_id=@vid UNION ALL SELECT service, units, rate_per_unit FROM service_sales WHERE v_id=@vid;"), "@vid", v("v_id")).Rows
                    details &= item("item").ToString() & ": " & CDec(item("units")).ToString("n", cur) & " x " & CDec(item("rate")).ToString("c", cur) & "<br>"
                Next
            End If
            If displayNarration AndAlso v("narration").ToString() <> "" Then details &= v("narration").ToString() & "<br>"
            ' A latitude of 0 means no location. Otherwise the row gets a maps link built from the
            ' stored latitude and longitude.
            If displayLocation AndAlso Val(v("latitude").ToString()) <> 0 Then details &= "<a href='https://maps.google.com/?q=" & v("latitude").ToString() & "," & v("longitude").ToString() & "'>" & v("latitude").ToString() & ", " & v("longitude").ToString() & "</a><br>"
            ' userNameList maps a creator's username to a further value shown after it. A missing
            ' list or key prints the username alone.
            If displayUsername AndAlso v("creator").ToString() <> "" Then details &= v("creator").ToString() & " " & If(userNameList IsNot Nothing AndAlso userNameList.ContainsKey(v("creator").ToString()), userNameList(v("creator").ToString()).ToString(), "") & "<br>"
            ' v_time_stamp holds Unix seconds. It is converted to a DateTime and shown in local
            ' time, and 0 means none was recorded.
            If displayTimeStamp AndAlso Val(v("v_time_stamp").ToString()) <> 0 Then details &= New AppAPIs.UnixTimeStamp().convertUnixTimestampToDateTime(CLng(v("v_time_stamp"))).ToLocalTime().ToString() & "<br>"
            ' All optional details for a voucher share one italic row under it, starting from the
            ' voucher-number column.
            If details <> "" Then html &= "<tr><td></td><td colspan=5><i>" & details & "</i></td></tr>"
        Next
        ' colspan=5 stretches the label over date to credit, so the total sits under the amount
        ' column.
        Return html & amountRow(_total, total).Replace("<td>", "<td colspan=5>") & "</table></body></html>"
    End Function

#End Region

#Region "Customers and suppliers"

    ''' <summary>
    ''' Page around the table rows the group report builds from its tree.
    ''' </summary>
    Public Function generateHTMLString(ByVal fromDate As Date, ByVal toDate As Date, ByVal groupName As String, ByVal tableRows As String) As String
        ' tableRows must begin with its own table tag, because only the closing tags are added
        ' here.
        Return reportPageHeader(groupName, periodText(fromDate, toDate)) & tableRows & "</table></body></html>"
    End Function

    ''' <summary>
    ''' Fills the tree as ALL, then the group, then its accounts created up to toDate.
    ''' </summary>
    Public Sub generateTree(ByVal fromDate As Date, ByVal toDate As Date, ByVal groupName As String, ByVal tree As TreeView)
        ' Clearing first lets the tree be rebuilt for new dates or a new group without keeping
        ' earlier nodes.
        tree.Nodes.Clear()
        Dim groupNode As TreeNode = tree.Nodes.Add("ALL").Nodes.Add(groupName)
        ' IFNULL makes a missing creation date '', which sorts before every date, so such accounts
        ' are always listed. Accounts created after toDate are left out.
        For Each r As DataRow In reportTable("SELECT aname FROM account_detail WHERE a_type=@group AND IFNULL(date_created,'') <= @to ORDER BY aname;", "@group", groupName, "@to", convertDateFromDisplayToSqliteFormat(toDate)).Rows
            groupNode.Nodes.Add(r("aname").ToString())
        Next
        tree.ExpandAll()
    End Sub

    ''' <summary>
    ''' An account's balance on its own side (debit for 'd' accounts), as the ledger shows it.
    ''' </summary>
    Private Function naturalBalance(ByVal r As DataRow) As Decimal
        ' This undoes the credit-positive sign for debit-type accounts. Example: a 'd' customer at
        ' -1,200 shows 1,200. A 'd' account in credit, +300, shows -300.
        Return CDec(r("balance")) * If(r("type").ToString() = "d", -1, 1)
    End Function

    ''' <summary>
    ''' Accounts of the group (or every group for ALL) in the customer/supplier account group (or
    ''' every one for ALL), each account group with its accounts' balances and total.
    ''' </summary>
    Public Function generateAccountGroupDetail(ByVal groupName As String, ByVal accountGroup As String) As String
        ' The range "0000-01-01" to "9999-12-31" takes every voucher, so these are all-time
        ' balances. Both filters run in memory, and "ALL" turns each one off.
        Dim accounts = accountBalances("0000-01-01", "9999-12-31").Rows.Cast(Of DataRow)().Where(Function(r) (groupName = "ALL" OrElse r("a_type").ToString() = groupName) AndAlso (accountGroup = "ALL" OrElse r("account_group").ToString() = accountGroup))
        Dim html As String = reportPageHeader(groupName, accountGroup) & "<table width='100%' cellpadding=3>"
        ' OrderBy before GroupBy lists account groups alphabetically. Within a group, accounts
        ' keep accountBalances' order: group, then name.
        For Each grp In accounts.OrderBy(Function(r) r("account_group").ToString()).GroupBy(Function(r) r("account_group").ToString())
            html &= "<tr><th align=left colspan=3>" & grp.Key & "</th></tr>"
            For Each r As DataRow In grp
                html &= "<tr><td><a href='bk://ledger?" & r("aname").ToString() & "'>" & r("aname").ToString() & "</a></td><td>" & r("phone").ToString() & "</td><td align=right>" & naturalBalance(r).ToString("c", cur) & "</td></tr>"
            Next
            ' colspan=2 covers the name and phone columns, so the group total lines up with the
            ' balances.
            html &= amountRow(_total, grp.Sum(Function(r) naturalBalance(r))).Replace("<td>", "<td colspan=2>")
        Next
        Return html & "</table></body></html>"
    End Function

    ''' <summary>
    ''' Customers (Sundry Debtors) or suppliers (Sundry Creditors), or those of one account group,
    ''' with the columns the options ask for; the outstanding balance is as on endDate, shown as
    ''' receivable for customers and payable for suppliers. Inactive accounts (status 0) and
    ''' accounts with nothing outstanding are left out unless asked for. The address goes in one
    ''' column or in a column per line.
    ''' </summary>
    Public Function generateCustomerSupplierList(ByVal endDate As Date, ByVal isCustomer As Boolean, ByVal showEmail As Boolean, ByVal showPhone As Boolean, ByVal showAddress As Boolean,
                                                 ByVal showOutstanding As Boolean, ByVal showZeroBalance As Boolean, ByVal showBuyerDetails As Boolean, ByVal showTaxRegn1 As Boolean,
                                                 ByVal showTaxRegn2 As Boolean, ByVal showTaxRegn3 As Boolean, ByVal showMonthlySalePurchase As Boolean, ByVal showCreditPeriod As Boolean,
                                                 ByVal showRemarks As Boolean, ByVal showDisplayName As Boolean, ByVal showInactive As Boolean, ByVal addressInMultiColumn As Boolean,
                                                 ByVal groupwise As Boolean, ByVal accountGroup As String) As String
        Dim endStr As String = convertDateFromDisplayToSqliteFormat(endDate)
        ' Customers carry debit balances, which are negative here. The sign -1 shows what they owe
        ' as positive, while supplier credits stay positive. Example: a customer at -750 shows 750
        ' receivable.
        Dim sign As Integer = If(isCustomer, -1, 1)
        ' All-time balances up to endDate, keyed by account name. ToDictionary needs each aname to
        ' occur only once.
        Dim balances As Dictionary(Of String, Decimal) = accountBalances("0000-01-01", endStr).Rows.Cast(Of DataRow)().ToDictionary(Function(r) r("aname").ToString(), Function(r) CDec(r("balance")) * sign)
        ' @all is 1 when not groupwise, which turns the account-group test off. Status is compared
        ' as text: NULL counts as active, and only '0' is inactive unless showInactive.
        Dim accounts As DataTable = reportTable("SELECT * FROM account_detail WHERE a_type=@group AND (@all=1 OR account_group=@accGroup) AND (@inactive=1 OR IFNULL(status,'1')<>'0') ORDER BY aname;",
            "@group", If(isCustomer, _group_debtors, _group_creaditors), "@all", If(groupwise, 0, 1), "@accGroup", accountGroup, "@inactive", If(showInactive, 1, 0))

        ' Each shown column: heading and the account_detail fields it prints.
        Dim columns As New List(Of KeyValuePair(Of String, String()))
        ' Columns are added in a fixed order. The header and every row are built from this one
        ' list, so their cells always line up.
        If showDisplayName Then columns.Add(New KeyValuePair(Of String, String())("Display Name", {"display_name"}))
        ' With multi-column addresses each address line gets its own column. Otherwise both lines
        ' share one cell, joined by a space.
        If showAddress AndAlso addressInMultiColumn Then
            columns.Add(New KeyValuePair(Of String, String())("Address", {"address"}))
            columns.Add(New KeyValuePair(Of String, String())("Address 2", {"address2"}))
        ElseIf showAddress Then
            columns.Add(New KeyValuePair(Of String, String())("Address", {"address", "address2"}))
        End If
        If showBuyerDetails Then columns.Add(New KeyValuePair(Of String, String())("Shipping Address", {"ship_addr_1", "ship_addr_2", "state", "country", "pincode"}))
        If showPhone Then columns.Add(New KeyValuePair(Of String, String())("Phone", {"phone"}))
        If showEmail Then columns.Add(New KeyValuePair(Of String, String())("Email", {"email_id"}))
        ' The three tax-number columns share the same _tax_no heading and differ only in the field
        ' they print.
        If showTaxRegn1 Then columns.Add(New KeyValuePair(Of String, String())(_tax_no, {"tax_regn"}))
        If showTaxRegn2 Then columns.Add(New KeyValuePair(Of String, String())(_tax_no, {"tax_regn2"}))
        If showTaxRegn3 Then columns.Add(New KeyValuePair(Of String, String())(_tax_no, {"tax_regn3"}))
        If showCreditPeriod Then columns.Add(New KeyValuePair(Of String, String())("Credit Period", {"credit_period"}))
        If showRemarks Then columns.Add(New KeyValuePair(Of String, String())(_remarks, {"remarks"}))

        ' Column order is: name, the chosen fields, then the monthly sales or purchases, then the
        ' amount.
        Dim html As String = reportPageHeader(If(isCustomer, _customer, _supplier), _as_on & " " & endDate.ToString(frmNewMainMenu.cmbDateFormat.Text)) & "<table width='100%' cellpadding=3><tr><th align=left>" & _name & "</th>" &
            String.Concat(columns.Select(Function(c) "<th align=left>" & c.Key & "</th>")) & If(showMonthlySalePurchase, "<th align=left>" & If(isCustomer, _v_type_sales, _v_type_purchase) & "</th>", "") &
            If(showOutstanding, "<th align=right>" & _amount & "</th>", "") & "</tr>"
        Dim total As Decimal = 0
        For Each a As DataRow In accounts.Rows
            ' Accounts with no row in the balances dictionary count as 0.
            Dim balance As Decimal = If(balances.ContainsKey(a("aname").ToString()), balances(a("aname").ToString()), 0)
            ' Accounts with nothing outstanding are skipped before any HTML is written and add
            ' nothing to the total.
            If balance = 0 AndAlso Not showZeroBalance Then Continue For
            html &= "<tr><td><a href='bk://ledger?" & a("aname").ToString() & "'>" & a("aname").ToString() & "</a></td>" &
                String.Concat(columns.Select(Function(c) "<td>" & String.Join(" ", c.Value.Select(Function(f) a(f).ToString())) & "</td>"))
            If showMonthlySalePurchase Then
                html &= "<td>"
                ' Monthly totals come from vouchers of the sales type debiting a customer, or of
                ' the purchase type crediting a supplier. There is no lower date bound, so every
                ' month up to endDate is listed, oldest first.
                For Each m As DataRow In reportTable("SELECT strftime('%Y-%m', date) AS month, SUM(amount) AS amount FROM vouchers WHERE v_type=@vtype AND " & If(isCustomer, "debit", "credit") & "=@aname AND date <= @end GROUP BY month ORDER BY month;",
                                                     "@vtype", If(isCustomer, _v_type_sales, _v_type_purchase), "@aname", a("aname"), "@end", endStr).Rows
                    html &= m("month").ToString() & ": " & CDec(m("amount")).ToString("c", cur) & "<br>"
                Next
                html &= "</td>"
            End If
            If showOutstanding Then html &= "<td align=right>" & balance.ToString("c", cur) & "</td>"
            html &= "</tr>"
            total += balance
        Next
        ' The label spans the name column, each chosen column and the monthly column if shown.
        ' Example: three fields plus monthly gives 3 + 2 = 5, so the total falls under the amount
        ' heading.
        If showOutstanding Then html &= amountRow(_total, total).Replace("<td>", "<td colspan=" & (columns.Count + If(showMonthlySalePurchase, 2, 1)) & ">")
        Return html & "</table></body></html>"
    End Function

#End Region

#Region "Inventory"

    ' Items of a category and subcategory ("" or ALL for any).
    Private Const ITEMS_IN_CATEGORY_SQL As String = "SELECT m.item FROM item_measure m LEFT JOIN item_subcategory s ON s.subcategory_id=m.item_subcategory_id LEFT JOIN item_category c ON c.category_id=s.category_id" &
        " WHERE (@cat IN ('','ALL') OR c.category_name=@cat) AND (@sub IN ('','ALL') OR s.subcategory_name=@sub)"

    ''' <summary>
    ''' Stock movements of one item (or of every item for "") dated fromDate..toDate: stock in from
    ''' purchases (v_id -1 is the opening stock), stock out from sales, with the voucher, party
    ''' and salesperson; voucher type, account, warehouse and salesperson filter unless ALL or "".
    ''' </summary>
    Private Function itemMovements(ByVal itemName As String, ByVal fromDate As String, ByVal toDate As String, ByVal voucherType As String, ByVal accountName As String,
                                   ByVal warehouseName As String, ByVal salesPerson As String) As DataTable
        ' Purchases are LEFT JOINed so opening-stock rows (v_id -1, no voucher) keep '' for type,
        ' number and party. Sales need a voucher. "ALL" is the only any-type value for
        ' voucherType, so any other type drops opening rows. The sort by item, date and v_id lets
        ' callers add a running balance in order.
        Return reportTable("SELECT * FROM (SELECT p.v_id, p.date, p.item, p.units AS inward, 0 AS outward, p.cost_per_unit AS rate, IFNULL(p.w_name,'') AS w_name, IFNULL(v.v_type,'') AS v_type, IFNULL(v.vch_no,'') AS vch_no," &
            " IFNULL(v.credit,'') AS party, IFNULL(v.detail4,'') AS salesperson FROM purchases p LEFT JOIN vouchers v ON v.v_id=p.v_id UNION ALL SELECT s.v_id, s.date, s.item, 0, s.units, s.sp_per_unit, IFNULL(s.w_name,''), v.v_type, v.vch_no," &
            " v.debit, IFNULL(v.detail4,'') FROM sales s JOIN vouchers v ON v.v_id=s.v_id) WHERE (@item='' OR item=@item) AND date BETWEEN @from AND @to AND (@vtype='ALL' OR v_type=@vtype) AND (@acc IN ('','ALL') OR party=@acc)" &
            " AND (@wh IN ('','ALL') OR w_name=@wh) AND (@sp='' OR salesperson=@sp) ORDER BY item, date, v_id;",
            "@item", itemName, "@from", fromDate, "@to", toDate, "@vtype", voucherType, "@acc", accountName, "@wh", warehouseName, "@sp", salesPerson)
    End Function

    ''' <summary>
    ''' Average cost of the stock taken in up to asOn, against which sale rates give the profit.
    ''' </summary>
    Private Function averageCost(ByVal itemName As String, ByVal asOn As String) As Decimal
        ' The aggregate always returns exactly one row, so Rows(0) exists even for an item never
        ' bought. Opening-stock rows (v_id -1) count like any other purchase.
        Dim r As DataRow = reportTable("SELECT IFNULL(SUM(units),0), IFNULL(SUM(units * cost_per_unit),0) FROM purchases WHERE item=@item AND date <= @date;", "@item", itemName, "@date", asOn).Rows(0)
        ' Weighted average: 10 units at 5 and 30 at 7 give (50 + 210) / 40 = 6.5. With no units
        ' bought the cost is 0, which spares the division and makes callers leave the profit cells
        ' blank.
        Return If(CDec(r(0)) = 0, 0, CDec(r(1)) / CDec(r(0)))
    End Function

    Private Function itemImageHtml(ByVal itemName As String) As String
        ' The image is shown only when the stored path is non-empty and the file exists at report
        ' time.
        Dim imagePath As String = fetchReferenceDoc(itemName).ToString()
        Return If(imagePath <> "" AndAlso IO.File.Exists(imagePath), "<img src='" & imageUri(imagePath) & "' style='max-height:120px'><br>", "")
    End Function

    ''' <summary>
    ''' Opening and closing stock of the item per warehouse, warehouses without stock only when
    ''' showZeroStock.
    ''' </summary>
    Private Function warehouseStockHtml(ByVal itemName As String, ByVal fromDate As String, ByVal toDate As String, ByVal showZeroStock As Boolean) As String
        ' A nested table whose heading row uses the warehouse label from settings, with the
        ' period's two dates as column heads.
        Dim html As String = "<table cellpadding=3><tr><th align=left>" & My.Settings.ItemTable_Warehouse & "</th><th align=right>" & _as_on & " " & convertDateFromSqliteToDisplayFormat(fromDate).ToString(frmNewMainMenu.cmbDateFormat.Text) &
            "</th><th align=right>" & _as_on & " " & convertDateFromSqliteToDisplayFormat(toDate).ToString(frmNewMainMenu.cmbDateFormat.Text) & "</th></tr>"
        For Each w As DataRow In reportTable("SELECT w_name FROM " & WAREHOUSE_TABLE & " ORDER BY w_name;").Rows
            ' Opening units as on fromDate use the True flag and closing units as on toDate use
            ' False, the same pairing the item reports use.
            Dim opening As Decimal = getItemUnitsLeft(itemName, fromDate, True, w("w_name").ToString())
            Dim closing As Decimal = getItemUnitsLeft(itemName, toDate, False, w("w_name").ToString())
            ' A warehouse is listed when either figure is non-zero, or always when showZeroStock.
            If showZeroStock OrElse opening <> 0 OrElse closing <> 0 Then html &= "<tr><td>" & w("w_name").ToString() & "</td><td align=right>" & opening.ToString("n", cur) & "</td><td align=right>" & closing.ToString("n", cur) & "</td></tr>"
        Next
        Return html & "</table><br>"
    End Function

    ''' <summary>
    ''' One item's stock register for the period: opening units, each movement (filtered by
    ''' voucher type, account, warehouse and salesperson) with its running balance, and closing
    ''' units and value; options add the profit percentage on sales, the item image and the stock
    ''' per warehouse. For a service (the service details report) its sales are listed instead.
    ''' </summary>
    Public Function generateInvItemDetailsReport(ByVal fromDate As Date, ByVal toDate As Date, ByVal itemName As String, ByVal showProfitPercent As Boolean, ByVal accountName As String,
                                                 ByVal showItemImage As Boolean, ByVal voucherType As String, ByVal warehouseName As String, ByVal showZeroStock As Boolean,
                                                 ByVal warehouseWise As Boolean, ByVal salesPerson As String, ByVal filterSalesPerson As Boolean) As String
        Dim fromStr As String = convertDateFromDisplayToSqliteFormat(fromDate)
        Dim toStr As String = convertDateFromDisplayToSqliteFormat(toDate)
        ' The name is looked up among services first. A match switches to the service listing and
        ' returns before any stock figures are read.
        If vchValue("SELECT 1 FROM service WHERE service_name=@item;", "@item", itemName) IsNot Nothing Then
            ' A service keeps no stock: its sales of the period, filtered as the services summary is.
            Dim lines As DataTable = reportTable("SELECT v.v_id, v.date, v.vch_no, v.v_type, v.debit, s.units, s.rate_per_unit" & SERVICE_SALES_IN_PERIOD_SQL & " AND s.service=@item ORDER BY v.date, v.v_id;",
                "@item", itemName, "@from", fromStr, "@to", toStr, "@vtype", voucherType, "@acc", accountName, "@sp", If(filterSalesPerson, salesPerson, ""))
            Dim rows As String = reportPageHeader(itemName, periodText(fromDate, toDate)) & "<table width='100%' cellpadding=3><tr><th align=left>" & _date & "</th><th align=left>" & _v_no & "</th><th align=left>" & _v_type & "</th><th align=left>" & _particulars &
                "</th><th align=right>" & convertToSecondryLanguage("quantity") & "</th><th align=right>" & convertToSecondryLanguage("rate_unit") & "</th><th align=right>" & _amount & "</th></tr>"
            For Each l As DataRow In lines.Rows
                rows &= "<tr><td>" & convertDateFromSqliteToDisplayFormat(l("date").ToString()).ToString(frmNewMainMenu.cmbDateFormat.Text) & "</td><td><a href='bk://v_id?" & l("v_id").ToString() & "'>" & l("vch_no").ToString() & "</a></td><td>" & l("v_type").ToString() &
                    "</td><td>" & l("debit").ToString() & "</td><td align=right>" & CDec(l("units")).ToString("n", cur) & "</td><td align=right>" & CDec(l("rate_per_unit")).ToString("c", cur) & "</td><td align=right>" & (CDec(l("units")) * CDec(l("rate_per_unit"))).ToString("c", cur) & "</td></tr>"
            Next
            ' colspan=6 spans date to rate, so the sum of units times rate sits under the amount
            ' column.
            Return rows & amountRow(_total, lines.Rows.Cast(Of DataRow)().Sum(Function(l) CDec(l("units")) * CDec(l("rate_per_unit")))).Replace("<td>", "<td colspan=6>") & "</table></body></html>"
        End If
        ' getItemUnitsLeft gets "" for every warehouse. itemMovements gets the value as chosen,
        ' since it treats both "ALL" and "" as any warehouse.
        Dim wh As String = If(warehouseName = "ALL", "", warehouseName)
        ' balance starts at the opening units as on fromDate and becomes the running "units left"
        ' figure.
        Dim balance As Decimal = getItemUnitsLeft(itemName, fromStr, True, wh)
        ' One average cost, taken up to toDate, is used for every sale line's profit percentage.
        Dim cost As Decimal = averageCost(itemName, toStr)
        Dim html As String = reportPageHeader(itemName, periodText(fromDate, toDate)) & If(showItemImage, itemImageHtml(itemName), "") & If(warehouseWise, warehouseStockHtml(itemName, fromStr, toStr, showZeroStock), "") &
            "<table width='100%' cellpadding=3><tr><th align=left>" & _date & "</th><th align=left>" & _v_no & "</th><th align=left>" & _v_type & "</th><th align=left>" & _particulars & "</th><th align=right>" & convertToSecondryLanguage("inward") &
            "</th><th align=right>" & convertToSecondryLanguage("outward") & "</th><th align=right>" & convertToSecondryLanguage("rate_unit") & "</th><th align=right>" & convertToSecondryLanguage("units_left") & "</th>" & If(showProfitPercent, "<th align=right>%</th>", "") & "</tr>"
        ' colspan=7 puts the opening units under the units-left column.
        html &= "<tr><td colspan=7><b>" & _as_on & " " & fromDate.ToString(frmNewMainMenu.cmbDateFormat.Text) & "</b></td><td align=right><b>" & balance.ToString("n", cur) & "</b></td></tr>"
        For Each m As DataRow In itemMovements(itemName, fromStr, toStr, voucherType, accountName, warehouseName, If(filterSalesPerson, salesPerson, "")).Rows
            ' Each movement changes the running units: inward adds and outward subtracts. Example:
            ' opening 20, a purchase of 5 and a sale of 8 give 25, then 17.
            balance += CDec(m("inward")) - CDec(m("outward"))
            html &= "<tr><td>" & convertDateFromSqliteToDisplayFormat(m("date").ToString()).ToString(frmNewMainMenu.cmbDateFormat.Text) & "</td><td><a href='bk://v_id?" & m("v_id").ToString() & "'>" & m("vch_no").ToString() & "</a></td><td>" & m("v_type").ToString() &
                "</td><td>" & m("party").ToString() & "</td><td align=right>" & CDec(m("inward")).ToString("n", cur) & "</td><td align=right>" & CDec(m("outward")).ToString("n", cur) & "</td><td align=right>" & CDec(m("rate")).ToString("c", cur) &
                "</td><td align=right>" & balance.ToString("n", cur) & "</td>" & If(showProfitPercent, "<td align=right>" & If(CDec(m("outward")) > 0 AndAlso cost <> 0, ((CDec(m("rate")) - cost) / cost * 100).ToString("n", cur), "") & "</td>", "") & "</tr>"
        Next
        ' The closing row shows the item's inventory value from getItemInvValue as on toDate. Its
        ' label spans the first seven columns, so the value sits under units left.
        Return html & amountRow(_as_on & " " & toDate.ToString(frmNewMainMenu.cmbDateFormat.Text), getItemInvValue(itemName, toStr, False)).Replace("<td>", "<td colspan=7>") & "</table></body></html>"
    End Function

    ''' <summary>
    ''' One item on estimates and purchase orders of the period (voucherType picks Estimate, PO or
    ''' both) and account, with the quantities ordered (orders keep no salesperson); options add the profit
    ''' percentage of estimate rates over the average cost, the item image and the stock per
    ''' warehouse.
    ''' </summary>
    Public Function generatePoSoInvItemDetailsReport(ByVal fromDate As Date, ByVal toDate As Date, ByVal itemName As String, ByVal showProfitPercent As Boolean, ByVal accountName As String,
                                                     ByVal showItemImage As Boolean, ByVal voucherType As String, ByVal warehouseName As String, ByVal showZeroStock As Boolean,
                                                     ByVal warehouseWise As Boolean, ByVal salesPerson As String, ByVal filterSalesPerson As Boolean) As String
        Dim fromStr As String = convertDateFromDisplayToSqliteFormat(fromDate)
        Dim toStr As String = convertDateFromDisplayToSqliteFormat(toDate)
        Dim cost As Decimal = averageCost(itemName, toStr)
        Dim orders As DataTable = reportTable("SELECT o.v_id, o.date, o.vch_no, o.v_type, o.aname, i.units, i.rate_per_unit AS rate FROM " & PO_SO_ITEM_TABLE & " i JOIN " & PO_SO_VOUCHERS_TABLE & " o ON o.v_id=i.v_id" &
            " WHERE i.item=@item AND o.date BETWEEN @from AND @to AND o.v_type IN (@type1, @type2) AND (@acc IN ('','ALL') OR o.aname=@acc) ORDER BY o.date, o.v_id;",
            "@item", itemName, "@from", fromStr, "@to", toStr, "@type1", If(voucherType = "Purchase Order", _purchase_order, _estimate), "@type2", If(voucherType = "Estimate", _estimate, _purchase_order),
            "@acc", accountName)
        ' The optional image and per-warehouse stock tables come before the orders table, as in
        ' the item register.
        Dim html As String = reportPageHeader(itemName, periodText(fromDate, toDate)) & If(showItemImage, itemImageHtml(itemName), "") & If(warehouseWise, warehouseStockHtml(itemName, fromStr, toStr, showZeroStock), "") &
            "<table width='100%' cellpadding=3><tr><th align=left>" & _date & "</th><th align=left>" & _v_no & "</th><th align=left>" & _v_type & "</th><th align=left>" & _particulars & "</th><th align=right>" & convertToSecondryLanguage("quantity") &
            "</th><th align=right>" & convertToSecondryLanguage("rate_unit") & "</th><th align=right>" & _amount & "</th>" & If(showProfitPercent, "<th align=right>%</th>", "") & "</tr>"
        For Each o As DataRow In orders.Rows
            html &= "<tr><td>" & convertDateFromSqliteToDisplayFormat(o("date").ToString()).ToString(frmNewMainMenu.cmbDateFormat.Text) & "</td><td><a href='bk://poso?" & o("v_id").ToString() & "'>" & o("vch_no").ToString() & "</a></td><td>" & o("v_type").ToString() &
                "</td><td>" & o("aname").ToString() & "</td><td align=right>" & CDec(o("units")).ToString("n", cur) & "</td><td align=right>" & CDec(o("rate")).ToString("c", cur) & "</td><td align=right>" & (CDec(o("units")) * CDec(o("rate"))).ToString("c", cur) & "</td>" &
                If(showProfitPercent, "<td align=right>" & If(cost <> 0 AndAlso o("v_type").ToString() = _estimate, ((CDec(o("rate")) - cost) / cost * 100).ToString("n", cur), "") & "</td>", "") & "</tr>"
        Next
        ' colspan=6 places the total order value under the amount column.
        Return html & amountRow(_total, orders.Rows.Cast(Of DataRow)().Sum(Function(o) CDec(o("units")) * CDec(o("rate")))).Replace("<td>", "<td colspan=6>") & "</table></body></html>"
    End Function

    ''' <summary>
    ''' Every item (of a category and subcategory unless ALL) with its opening units, units in and
    ''' out in the period (filtered like the item register) and closing units and value; items
    ''' with no stock only when showZeroStock. A service report lists the services sold instead.
    ''' Options add the profit percentage on sales, item images and the stock per warehouse.
    ''' </summary>
    Public Function generateAllItemDetailsReport(ByVal fromDate As Date, ByVal toDate As Date, ByVal showProfitPercent As Boolean, ByVal accountName As String, ByVal isServiceReport As Boolean,
                                                 ByVal showItemImage As Boolean, ByVal voucherType As String, ByVal warehouseName As String, ByVal category As String, ByVal subcategory As String,
                                                 ByVal showZeroStock As Boolean, ByVal warehouseWise As Boolean, ByVal salesPerson As String, ByVal filterSalesPerson As Boolean) As String
        Dim fromStr As String = convertDateFromDisplayToSqliteFormat(fromDate)
        Dim toStr As String = convertDateFromDisplayToSqliteFormat(toDate)
        Dim html As String = reportPageHeader(frmNewMainMenu.cmbReports.Text, periodText(fromDate, toDate)) & "<table width='100%' cellpadding=3>"
        ' The service summary returns on its own. None of the stock lookups below run for it.
        If isServiceReport Then
            ' Units and value are summed per service over the filtered lines. A service with no
            ' sales in the period does not appear.
            Dim services As DataTable = reportTable("SELECT s.service, SUM(s.units) AS units, SUM(s.units * s.rate_per_unit) AS amount" & SERVICE_SALES_IN_PERIOD_SQL & " GROUP BY s.service ORDER BY s.service;",
                "@from", fromStr, "@to", toStr, "@vtype", voucherType, "@acc", accountName, "@sp", If(filterSalesPerson, salesPerson, ""))
            html &= "<tr><th align=left>" & convertToSecondryLanguage("product") & "</th><th align=right>" & convertToSecondryLanguage("quantity") & "</th><th align=right>" & _amount & "</th></tr>"
            For Each s As DataRow In services.Rows
                html &= "<tr><td>" & s("service").ToString() & "</td><td align=right>" & CDec(s("units")).ToString("n", cur) & "</td><td align=right>" & CDec(s("amount")).ToString("c", cur) & "</td></tr>"
            Next
            ' colspan=2 spans name and quantity, so the total sits under the amount column.
            Return html & amountRow(_total, services.Rows.Cast(Of DataRow)().Sum(Function(s) CDec(s("amount")))).Replace("<td>", "<td colspan=2>") & "</table></body></html>"
        End If

        Dim wh As String = If(warehouseName = "ALL", "", warehouseName)
        ' Movements for every item are fetched in one query, with item "" meaning any. Each item's
        ' rows are then picked out in memory.
        Dim movements As DataTable = itemMovements("", fromStr, toStr, voucherType, accountName, warehouseName, If(filterSalesPerson, salesPerson, ""))
        html &= "<tr><th align=left>" & convertToSecondryLanguage("item") & "</th><th align=right>" & _as_on & " " & fromDate.ToString(frmNewMainMenu.cmbDateFormat.Text) & "</th><th align=right>" & convertToSecondryLanguage("inward") &
            "</th><th align=right>" & convertToSecondryLanguage("outward") & "</th><th align=right>" & _as_on & " " & toDate.ToString(frmNewMainMenu.cmbDateFormat.Text) & "</th><th align=right>" & convertToSecondryLanguage("value") & "</th>" &
            If(showProfitPercent, "<th align=right>%</th>", "") & "</tr>"
        Dim total As Decimal = 0
        ' "" or "ALL" for category or subcategory means any. Items without a subcategory pass only
        ' when both filters are off.
        For Each item As DataRow In reportTable(ITEMS_IN_CATEGORY_SQL & " ORDER BY m.item;", "@cat", category, "@sub", subcategory).Rows
            Dim name As String = item("item").ToString()
            ' Closing units are read first so that items with no stock can be skipped before
            ' anything else is computed.
            Dim closing As Decimal = getItemUnitsLeft(name, toStr, False, wh)
            If closing = 0 AndAlso Not showZeroStock Then Continue For
            Dim rows = movements.Rows.Cast(Of DataRow)().Where(Function(m) m("item").ToString() = name)
            Dim sold As Decimal = rows.Sum(Function(m) CDec(m("outward")))
            ' Stock value is closing units times the average purchase cost: 12 units at 6.5 gives
            ' 78.
            Dim value As Decimal = closing * averageCost(name, toStr)
            html &= "<tr><td>" & If(showItemImage, itemImageHtml(name), "") & "<a href='bk://item?" & name & "'>" & name & "</a>" & If(warehouseWise, warehouseStockHtml(name, fromStr, toStr, showZeroStock), "") & "</td><td align=right>" & getItemUnitsLeft(name, fromStr, True, wh).ToString("n", cur) &
                "</td><td align=right>" & rows.Sum(Function(m) CDec(m("inward"))).ToString("n", cur) & "</td><td align=right>" & sold.ToString("n", cur) & "</td><td align=right>" & closing.ToString("n", cur) & "</td><td align=right>" & value.ToString("c", cur) & "</td>"
            If showProfitPercent Then
                Dim costOfSales As Decimal = sold * averageCost(name, toStr)
                ' Profit compares the sales value (units out times their rates) with units out
                ' times the average cost. Selling 10 at 8 against a cost of 6.5 gives (80 - 65) /
                ' 65 * 100 = 23.08. With no cost of sales the cell stays blank.
                html &= "<td align=right>" & If(costOfSales <> 0, ((rows.Sum(Function(m) CDec(m("outward")) * CDec(m("rate"))) - costOfSales) / costOfSales * 100).ToString("n", cur), "") & "</td>"
            End If
            html &= "</tr>"
            total += value
        Next
        ' The total is the sum of the listed stock values. colspan=5 places it under the value
        ' column.
        Return html & amountRow(_total, total).Replace("<td>", "<td colspan=5>") & "</table></body></html>"
    End Function

    ''' <summary>
    ''' Stock per item and batch as on toDate with the units taken in and out in the period, for
    ''' one item or the items of a category and subcategory, a batch and a brand (ALL or "" for any),
    ''' and with filterExpiry only the batches expiring by expDate.
    ''' </summary>
    Public Function generateInvTrackingReport(ByVal fromDate As Date, ByVal toDate As Date, ByVal itemName As String, ByVal category As String, ByVal subcategory As String,
                                              ByVal batch As String, ByVal brand As String, ByVal filterExpiry As Boolean, ByVal expDate As Date) As String
        Dim fromStr As String = convertDateFromDisplayToSqliteFormat(fromDate)
        Dim toStr As String = convertDateFromDisplayToSqliteFormat(toDate)
        ' The category and subcategory filter is applied in memory against this name list, because
        ' the batch-wise stock lookup is not filtered by category.
        Dim items As New List(Of String)(reportTable(ITEMS_IN_CATEGORY_SQL & ";", "@cat", category, "@sub", subcategory).Rows.Cast(Of DataRow)().Select(Function(r) r("item").ToString()))
        Dim stock As New DataTable
        ' "ALL" is passed on as "" for item, batch and brand. The lookup's rows are loaded into a
        ' table before the loop.
        stock.Load(getItemUnitsLeftBatchWise(toStr, False, If(itemName = "ALL", "", itemName), If(batch = "ALL", "", batch), If(brand = "ALL", "", brand), ""))
        Dim html As String = reportPageHeader(frmNewMainMenu.cmbReports.Text, periodText(fromDate, toDate)) & "<table width='100%' cellpadding=3><tr><th align=left>" & convertToSecondryLanguage("item") & "</th><th align=left>" & My.Settings.ItemTable_BatchLabel &
            "</th><th align=left>" & My.Settings.ItemTable_BrandLabel & "</th><th align=left>" & My.Settings.ItemTable_MfgDateLabel & "</th><th align=left>" & My.Settings.ItemTable_ExpDateLabel & "</th><th align=right>" & convertToSecondryLanguage("inward") &
            "</th><th align=right>" & convertToSecondryLanguage("outward") & "</th><th align=right>" & convertToSecondryLanguage("units_left") & "</th></tr>"
        For Each s As DataRow In stock.Rows
            If Not items.Contains(s("item").ToString()) Then Continue For
            ' Expiry dates are compared as text with the sqlite form of expDate, which orders
            ' correctly for dates stored in that form. Batches with no expiry date are left out
            ' when filtering.
            If filterExpiry AndAlso (s("exp_date").ToString() = "" OrElse s("exp_date").ToString() > convertDateFromDisplayToSqliteFormat(expDate)) Then Continue For
            ' Units in and out in the period for this item and batch. IFNULL(batch,'') lets an
            ' empty batch on the stock row match lines stored with NULL.
            Dim moved As DataRow = reportTable("SELECT IFNULL((SELECT SUM(units) FROM purchases WHERE item=@item AND IFNULL(batch,'')=@batch AND date BETWEEN @from AND @to),0), IFNULL((SELECT SUM(units) FROM sales WHERE item=@item AND IFNULL(batch,'')=@batch AND date BETWEEN @from AND @to),0);",
                "@item", s("item"), "@batch", s("batch").ToString(), "@from", fromStr, "@to", toStr).Rows(0)
            html &= "<tr><td><a href='bk://item?" & s("item").ToString() & "'>" & s("item").ToString() & "</a></td><td>" & s("batch").ToString() & "</td><td>" & s("brand").ToString() & "</td><td>" & s("mfg_date").ToString() & "</td><td>" & s("exp_date").ToString() &
                "</td><td align=right>" & CDec(moved(0)).ToString("n", cur) & "</td><td align=right>" & CDec(moved(1)).ToString("n", cur) & "</td><td align=right>" & CDec(s("stockAvl")).ToString("n", cur) & "</td></tr>"
        Next
        Return html & "</table></body></html>"
    End Function

#End Region

#Region "Payroll"

    ''' <summary>
    ''' Salary paid in the period to the employees of a department, designation or employee code
    ''' (reportType, with "All" for every one), per salary head. Options add the employees'
    ''' details and their pay sheet (salary structure); month-wise, reportValue is one employee
    ''' code and the salary is listed per month.
    ''' </summary>
    Public Function generatePayrollReport(ByVal reportType As String, ByVal reportValue As String, ByVal fromDate As Date, ByVal toDate As Date,
                                          ByVal displayEmployeeDetails As Boolean, ByVal displayPaySheet As Boolean, ByVal monthWise As Boolean) As String
        ' Month-wise always filters by employee code. Otherwise "Employee" uses empCode,
        ' "Department" uses department, and any other type uses designation.
        Dim filterColumn As String = If(monthWise OrElse reportType = "Employee", "empCode", If(reportType = "Department", "department", "designation"))
        ' Only the exact value "All" selects every employee.
        Dim employees As DataTable = reportTable("SELECT * FROM " & EMPLOYEE_TABLE & " WHERE (@value='All' OR " & filterColumn & "=@value) ORDER BY empName;", "@value", reportValue)
        ' Salary lines take the date of the voucher they belong to and are grouped per employee,
        ' head and month (yyyy-mm), in month order.
        Dim paid As DataTable = reportTable("SELECT t.empId, t.salaryHead, strftime('%Y-%m', v.date) AS month, SUM(t.amount) AS amount FROM " & SALARY_TRANSACTION_TABLE & " t JOIN vouchers v ON v.v_id=t.s_v_id" &
            " WHERE v.date BETWEEN @from AND @to GROUP BY t.empId, t.salaryHead, month ORDER BY month;", "@from", convertDateFromDisplayToSqliteFormat(fromDate), "@to", convertDateFromDisplayToSqliteFormat(toDate))
        ' The heads are collected across all payments of the period. Every employee shows the same
        ' columns, with zero for heads they were not paid.
        Dim heads As List(Of String) = paid.Rows.Cast(Of DataRow)().Select(Function(r) r("salaryHead").ToString()).Distinct().ToList()

        Dim html As String = reportPageHeader(frmNewMainMenu.cmbReports.Text, periodText(fromDate, toDate) & "<br>" & reportType & ": " & reportValue)
        If monthWise Then
            For Each emp As DataRow In employees.Rows
                Dim empPaid = paid.Rows.Cast(Of DataRow)().Where(Function(r) r("empId").ToString() = emp("empId").ToString())
                html &= "<b>" & emp("empName").ToString() & " (" & emp("empCode").ToString() & ")</b><table width='100%' cellpadding=3><tr><th align=left>" & _date & "</th>" & String.Concat(heads.Select(Function(h) "<th align=right>" & h & "</th>")) & "<th align=right>" & _total & "</th></tr>"
                ' Only months with payments get a row. Each head cell sums that month's lines for
                ' the head.
                For Each monthRows In empPaid.GroupBy(Function(r) r("month").ToString())
                    html &= "<tr><td>" & monthRows.Key & "</td>" & String.Concat(heads.Select(Function(h) "<td align=right>" & monthRows.Where(Function(r) r("salaryHead").ToString() = h).Sum(Function(r) CDec(r("amount"))).ToString("c", cur) & "</td>")) &
                        "<td align=right>" & monthRows.Sum(Function(r) CDec(r("amount"))).ToString("c", cur) & "</td></tr>"
                Next
                html &= "</table><br>"
            Next
            Return html & "</body></html>"
        End If

        html &= "<table width='100%' cellpadding=3><tr><th align=left>" & _name & "</th>" & If(displayEmployeeDetails, "<th align=left>" & _particulars & "</th>", "") & If(displayPaySheet, "<th align=left>" & _summary & "</th>", "") &
            String.Concat(heads.Select(Function(h) "<th align=right>" & h & "</th>")) & "<th align=right>" & _total & "</th></tr>"
        Dim total As Decimal = 0
        For Each emp As DataRow In employees.Rows
            Dim empPaid = paid.Rows.Cast(Of DataRow)().Where(Function(r) r("empId").ToString() = emp("empId").ToString())
            html &= "<tr><td>" & emp("empName").ToString() & " (" & emp("empCode").ToString() & ")</td>"
            ' Listed fields that are empty are skipped, so the cell holds only the details filled
            ' in.
            If displayEmployeeDetails Then html &= "<td>" & String.Join("<br>", {"department", "designation", "DOJ", "phone", "email", "PAN", "bankName", "accNumber", "ifscCode"}.Select(Function(f) emp(f).ToString()).Where(Function(x) x <> "")) & "</td>"
            If displayPaySheet Then
                html &= "<td>"
                For Each head As DataRow In reportTable("SELECT salaryHead, amount, percentage, isFixed FROM " & SALARY_TABLE & " WHERE empId=@emp;", "@emp", emp("empId")).Rows
                    ' Val reads the stored amount as a number, so a non-numeric amount shows as 0.
                    ' The percentage is added only when it is non-zero.
                    html &= head("salaryHead").ToString() & ": " & CDec(Val(head("amount").ToString())).ToString("c", cur) & If(Val(head("percentage").ToString()) <> 0, " (" & head("percentage").ToString() & "%)", "") & "<br>"
                Next
                html &= "</td>"
            End If
            html &= String.Concat(heads.Select(Function(h) "<td align=right>" & empPaid.Where(Function(r) r("salaryHead").ToString() = h).Sum(Function(r) CDec(r("amount"))).ToString("c", cur) & "</td>")) &
                "<td align=right>" & empPaid.Sum(Function(r) CDec(r("amount"))).ToString("c", cur) & "</td></tr>"
            ' The grand total adds each employee's total for the period across all heads.
            total += empPaid.Sum(Function(r) CDec(r("amount")))
        Next
        ' The label spans the name column, the optional details and pay-sheet columns and every
        ' head. Example: three heads with both options gives 3 + 1 + 1 + 1 = 6, so the total falls
        ' under the total column.
        Return html & amountRow(_total, total).Replace("<td>", "<td colspan=" & (heads.Count + 1 + If(displayEmployeeDetails, 1, 0) + If(displayPaySheet, 1, 0)) & ">") & "</table></body></html>"
    End Function

#End Region

#Region "Tax and audit"

    ''' <summary>
    ''' For each chosen tax account, every voucher posting to it between the dates, with the tax
    ''' collected (credit) and paid (debit), and the net payable.
    ''' </summary>
    Public Function generateTaxComputationReport(ByVal fromDate As Date, ByVal toDate As Date, ByVal taxAccounts As ArrayList) As String
        Dim html As String = reportPageHeader(frmNewMainMenu.cmbReports.Text, periodText(fromDate, toDate))
        For Each taxAccount As String In taxAccounts
            ' Each line touching the account is read from vouchers_all. The party is the other
            ' side of the line. A debit to the tax account counts as paid and a credit counts as
            ' collected.
            Dim legs As DataTable = reportTable("SELECT l.v_id, l.date, v.vch_no, v.v_type, CASE WHEN l.credit=@acc THEN l.debit ELSE l.credit END AS party, CASE WHEN l.debit=@acc THEN l.amount ELSE 0 END AS paid," &
                " CASE WHEN l.credit=@acc THEN l.amount ELSE 0 END AS collected FROM vouchers_all l JOIN vouchers v ON v.v_id=l.v_id WHERE (l.debit=@acc OR l.credit=@acc) AND l.date BETWEEN @from AND @to ORDER BY l.date, l.v_id;",
                "@acc", taxAccount, "@from", convertDateFromDisplayToSqliteFormat(fromDate), "@to", convertDateFromDisplayToSqliteFormat(toDate))
            html &= "<b>" & taxAccount & "</b><table width='100%' cellpadding=3><tr><th align=left>" & _date & "</th><th align=left>" & _v_no & "</th><th align=left>" & _v_type & "</th><th align=left>" & _particulars &
                "</th><th align=right>" & _debit & "</th><th align=right>" & _credit & "</th></tr>"
            For Each l As DataRow In legs.Rows
                html &= "<tr><td>" & convertDateFromSqliteToDisplayFormat(l("date").ToString()).ToString(frmNewMainMenu.cmbDateFormat.Text) & "</td><td><a href='bk://v_id?" & l("v_id").ToString() & "'>" & l("vch_no").ToString() & "</a></td><td>" &
                    l("v_type").ToString() & "</td><td>" & l("party").ToString() & "</td><td align=right>" & CDec(l("paid")).ToString("c", cur) & "</td><td align=right>" & CDec(l("collected")).ToString("c", cur) & "</td></tr>"
            Next
            Dim paid As Decimal = legs.Rows.Cast(Of DataRow)().Sum(Function(l) CDec(l("paid")))
            Dim collected As Decimal = legs.Rows.Cast(Of DataRow)().Sum(Function(l) CDec(l("collected")))
            ' Net payable is collected minus paid: 1,800 collected and 1,200 paid leave 600.
            ' colspan=5 puts it under the credit column.
            html &= "<tr><td colspan=4><b>" & _total & "</b></td><td align=right><b>" & paid.ToString("c", cur) & "</b></td><td align=right><b>" & collected.ToString("c", cur) & "</b></td></tr>" &
                amountRow(_tax_payable, collected - paid).Replace("<td>", "<td colspan=5>") & "</table><br>"
        Next
        Return html & "</body></html>"
    End Function

    ''' <summary>
    ''' Sales (taxCategory "sale"), purchase ("purchase") or all vouchers of the period, of one
    ''' party when given, with their taxable value and the amount of each chosen tax; a tax group's
    ''' amount counts under its accounts, each by its share of the group's rate, as the voucher
    ''' posts it. Vouchers with none of the chosen taxes are listed only with displayNonTax; with
    ''' applyAmountFilter only vouchers whose amount compares to amountValue by operation (=, &lt;&gt;, &gt;, &lt;, &gt;=, &lt;=).
    ''' </summary>
    Public Function generateTaxComputationDetailedReport(ByVal fromDate As Date, ByVal toDate As Date, ByVal taxCategory As String, ByVal displayNonTax As Boolean, ByVal taxAccounts As ArrayList,
                                                         ByVal applyAmountFilter As Boolean, ByVal operation As String, ByVal amountValue As Decimal, ByVal partyName As String) As String
        ' The party is the debit account for sales and purchase returns, and the credit account
        ' for the other types.
        Dim sql As String = "SELECT v.v_id, v.date, v.vch_no, v.v_type, CASE WHEN v.v_type IN ('Sales','Purchases Return') THEN v.debit ELSE v.credit END AS party, v.amount FROM vouchers v" &
            " WHERE v.date BETWEEN @from AND @to AND v.v_type IN (@type1, @type2, @type3, @type4) AND (@party='' OR v.debit=@party OR v.credit=@party)"
        ' The operator is added to the SQL only when it matches one of the six listed after
        ' trimming. Anything else applies no amount filter. The amount itself is always bound as
        ' @amount.
        If applyAmountFilter AndAlso {"=", "<>", ">", "<", ">=", "<="}.Contains(operation.Trim()) Then sql &= " AND v.amount " & operation.Trim() & " @amount"
        ' "sale" keeps only sales and sales returns, and "purchase" keeps only purchases and
        ' purchase returns. Any other value keeps all four. The slots of the side left out are
        ' bound to an empty type.
        Dim sales As Boolean = taxCategory <> "purchase"
        Dim purchases As Boolean = taxCategory <> "sale"
        Dim vouchers As DataTable = reportTable(sql & " ORDER BY v.date, v.v_id;", "@from", convertDateFromDisplayToSqliteFormat(fromDate), "@to", convertDateFromDisplayToSqliteFormat(toDate),
            "@type1", If(sales, _v_type_sales, ""), "@type2", If(sales, _v_type_sr, ""), "@type3", If(purchases, _v_type_purchase, ""), "@type4", If(purchases, _v_type_pr, ""), "@party", partyName, "@amount", amountValue)

        Dim html As String = reportPageHeader(frmNewMainMenu.cmbReports.Text, periodText(fromDate, toDate)) & "<table width='100%' cellpadding=3><tr><th align=left>" & _date & "</th><th align=left>" & _v_no & "</th><th align=left>" & _v_type &
            "</th><th align=left>" & _particulars & "</th><th align=right>" & _amount & "</th>" & String.Concat(taxAccounts.Cast(Of String)().Select(Function(t) "<th align=right>" & t & "</th>")) & "</tr>"
        ' VB sizes the array by its upper bound, so there are taxAccounts.Count + 1 slots. Slot 0
        ' holds the voucher amounts and slot i + 1 holds tax i.
        Dim totals(taxAccounts.Count) As Decimal
        For Each v As DataRow In vouchers.Rows
            ' When the voucher's scheme is a tax group, the join yields one row per member scheme,
            ' with the amount scaled by the member's rate over the group's rate. Two 9% members of
            ' an 18% group each get 90 of 180. "* 1.0" makes SQLite divide in real numbers. A
            ' scheme that is not a group keeps its full amount.
            Dim taxes As DataTable = reportTable("SELECT IFNULL(g.scheme_name, t.scheme_name) AS scheme_name, t.amount * IFNULL(x.percentage * 1.0 / p.percentage, 1.0) AS amount FROM voucher_tax t" &
                " LEFT JOIN tax_group g ON g.group_name=t.scheme_name LEFT JOIN tax x ON x.scheme_name=g.scheme_name LEFT JOIN tax p ON p.scheme_name=t.scheme_name WHERE t.voucher_id=@vid;", "@vid", v("v_id"))
            ' The amounts array follows the order of taxAccounts, the same order as the header
            ' columns.
            Dim amounts As Decimal() = taxAccounts.Cast(Of String)().Select(Function(t) taxes.Rows.Cast(Of DataRow)().Where(Function(x) x("scheme_name").ToString() = t).Sum(Function(x) CDec(x("amount")))).ToArray()
            ' A voucher counts as taxed if any chosen tax is non-zero. Otherwise it is shown only
            ' when displayNonTax.
            If amounts.All(Function(a) a = 0) AndAlso Not displayNonTax Then Continue For
            html &= "<tr><td>" & convertDateFromSqliteToDisplayFormat(v("date").ToString()).ToString(frmNewMainMenu.cmbDateFormat.Text) & "</td><td><a href='bk://v_id?" & v("v_id").ToString() & "'>" & v("vch_no").ToString() & "</a></td><td>" & v("v_type").ToString() &
                "</td><td>" & v("party").ToString() & "</td><td align=right>" & CDec(v("amount")).ToString("c", cur) & "</td>" & String.Concat(amounts.Select(Function(a) "<td align=right>" & a.ToString("c", cur) & "</td>")) & "</tr>"
            totals(0) += CDec(v("amount"))
            For i As Integer = 0 To amounts.Length - 1
                totals(i + 1) += amounts(i)
            Next
        Next
        ' The label spans four columns, so slot 0 falls under the amount column and each tax total
        ' under its own heading.
        Return html & "<tr><td colspan=4><b>" & _total & "</b></td>" & String.Concat(totals.Select(Function(a) "<td align=right><b>" & a.ToString("c", cur) & "</b></td>")) & "</tr></table></body></html>"
    End Function

    ''' <summary>
    ''' GSTR-2 of the books: purchase invoices of the period per supplier GSTIN and invoice number
    ''' (vch_no) and per tax rate, with taxable value and tax split as CGST/SGST when the supplier's
    ''' GSTIN is of the company's state and IGST otherwise. Suppliers without GSTIN count only with
    ''' includeUnregistered, purchase returns (negative) only with includeReturns, rate 0 lines only
    ''' with includeNilRated, and only supplierName's invoices when given. With fillTable each
    ''' invoice goes into purchases under "GSTIN;INVOICE NO" (upper case) as rate to gstr2Type, for
    ''' the reconciliation. Returns the rows as a page.
    ''' </summary>
    Public Function generateGSTR2Report(ByVal fromDate As Date, ByVal toDate As Date, ByVal includeUnregistered As Boolean, ByVal includeReturns As Boolean, ByVal includeNilRated As Boolean,
                                        ByVal supplierName As String, ByVal fillTable As Boolean, ByVal purchases As Hashtable) As String
        Dim companyState As String = findCompanyState()
        ' One row per voucher and tax rate. The taxable value is units times cost less the line's
        ' discount percent, so 10 at 100 with 5% discount gives 950. The supplier is the credit
        ' account. A missing rate becomes 0. When returns are not wanted, the return slot is bound
        ' to an empty type, and a Nothing supplierName becomes "", meaning any supplier.
        Dim lines As DataTable = reportTable("SELECT v.v_id, v.date, v.vch_no, v.v_type, v.amount, v.credit AS party, IFNULL(a.tax_regn,'') AS gstin, IFNULL(a.state,'') AS state, IFNULL(t.percentage,0) AS rate," &
            " SUM(p.units * p.cost_per_unit * (1 - IFNULL(p.discount,0) / 100)) AS taxable FROM vouchers v JOIN purchases p ON p.v_id=v.v_id LEFT JOIN account_detail a ON a.aname=v.credit LEFT JOIN tax t ON t.scheme_name=p.scheme_name" &
            " WHERE v.date BETWEEN @from AND @to AND v.v_type IN (@purchase, @return) AND (@supplier='' OR v.credit=@supplier) GROUP BY v.v_id, rate ORDER BY v.date, v.v_id;",
            "@from", convertDateFromDisplayToSqliteFormat(fromDate), "@to", convertDateFromDisplayToSqliteFormat(toDate), "@purchase", _v_type_purchase, "@return", If(includeReturns, _v_type_pr, ""), "@supplier", If(supplierName, ""))
        Dim html As String = reportPageHeader(frmNewMainMenu.cmbReports.Text, periodText(fromDate, toDate)) & "<table width='100%' cellpadding=3><tr><th align=left>" & _gstin & "</th><th align=left>" & _particulars & "</th><th align=left>" & _v_no &
            "</th><th align=left>" & _date & "</th><th align=right>%</th><th align=right>" & _amount & "</th><th align=right>IGST</th><th align=right>CGST</th><th align=right>SGST</th></tr>"
        For Each l As DataRow In lines.Rows
            ' Unregistered suppliers and rate-0 lines are dropped unless their option is set.
            If (l("gstin").ToString() = "" AndAlso Not includeUnregistered) OrElse (CDec(l("rate")) = 0 AndAlso Not includeNilRated) Then Continue For
            ' Purchase returns are negated so they reduce the amounts.
            Dim sign As Integer = If(l("v_type").ToString() = _v_type_pr, -1, 1)
            Dim row As New AppGSTPortal.gstr2Type
            row.gstin = l("gstin").ToString()
            row.particulars = l("party").ToString()
            row.stateCodeWithStateName = l("state").ToString()
            row.vchNo = l("vch_no").ToString()
            ' The voucher number serves as both the book number and the supplier invoice number
            ' used in the reconciliation key.
            row.supplierInvoiceNo = l("vch_no").ToString()
            row.voucher_date = l("date").ToString()
            row.v_id = l("v_id").ToString()
            ' invoice_amount is the whole voucher amount, repeated on each rate row of the same
            ' voucher.
            row.invoice_amount = sign * CDec(l("amount"))
            row.rate = CDec(l("rate"))
            row.taxableAmount = sign * CDec(l("taxable"))
            ' Tax is the taxable value times the rate: 1,000 at 18 gives 180. Within the company's
            ' state this splits into 90 CGST and 90 SGST. Otherwise all 180 is IGST.
            Dim tax As Decimal = row.taxableAmount * row.rate / 100
            ' A supplier without GSTIN is treated as within the state, so its tax is split into
            ' CGST and SGST.
            If returnStateCodeFromGSTIN(row.gstin) = companyState OrElse row.gstin = "" Then
                row.cgst = tax / 2
                row.sgst = tax / 2
            Else
                row.igst = tax
            End If
            If fillTable Then
                ' Upper-casing both parts makes the key match regardless of how the GSTIN or
                ' invoice number was typed.
                Dim key As String = row.gstin.ToUpper() & ";" & row.supplierInvoiceNo.ToUpper()
                If Not purchases.ContainsKey(key) Then purchases.Add(key, New Hashtable)
                ' Each key's inner table is keyed by rate, so a later row with the same invoice
                ' and rate replaces the earlier one.
                CType(purchases(key), Hashtable)(row.rate) = row
            End If
            html &= "<tr><td>" & row.gstin & "</td><td>" & row.particulars & "</td><td><a href='bk://v_id?" & row.v_id & "'>" & row.vchNo & "</a></td><td>" & convertDateFromSqliteToDisplayFormat(row.voucher_date).ToString(frmNewMainMenu.cmbDateFormat.Text) &
                "</td><td align=right>" & row.rate.ToString("n", cur) & "</td><td align=right>" & row.taxableAmount.ToString("c", cur) & "</td><td align=right>" & row.igst.ToString("c", cur) & "</td><td align=right>" & row.cgst.ToString("c", cur) &
                "</td><td align=right>" & row.sgst.ToString("c", cur) & "</td></tr>"
        Next
        Return html & "</table></body></html>"
    End Function

    ''' <summary>
    ''' Audit trail entries logged between the dates, of one voucher type unless ALL and of one
    ''' voucher number when given.
    ''' </summary>
    Public Function generateAuditReport(ByVal fromDate As Date, ByVal toDate As Date, ByVal voucherType As String, ByVal vchNo As String) As String
        ' Log times are Unix seconds. They are turned into local calendar dates so they compare
        ' with the sqlite date range. "ALL" turns the type filter off and "" turns the number
        ' filter off.
        Dim entries As DataTable = reportTable("SELECT * FROM " & AUDIT_LOG_TABLE & " WHERE date(unixtimestamp,'unixepoch','localtime') BETWEEN @from AND @to AND (@vtype='ALL' OR v_type=@vtype) AND (@vchNo='' OR vch_no=@vchNo) ORDER BY unixtimestamp;",
            "@from", convertDateFromDisplayToSqliteFormat(fromDate), "@to", convertDateFromDisplayToSqliteFormat(toDate), "@vtype", voucherType, "@vchNo", vchNo)
        Dim html As String = reportPageHeader(auditTrailReport, periodText(fromDate, toDate)) & "<table width='100%' cellpadding=3><tr><th align=left>" & _date & "</th><th align=left>" & _v_no & "</th><th align=left>" & _v_type &
            "</th><th align=left>" & _name & "</th><th align=left>" & _particulars & "</th><th align=left>" & _remarks & "</th></tr>"
        For Each e As DataRow In entries.Rows
            html &= "<tr><td>" & New AppAPIs.UnixTimeStamp().convertUnixTimestampToDateTime(CLng(e("unixtimestamp"))).ToLocalTime().ToString(frmNewMainMenu.cmbDateFormat.Text & " HH:mm") & "</td><td><a href='bk://v_id?" & e("v_id").ToString() & "'>" & e("vch_no").ToString() &
                "</a></td><td>" & e("v_type").ToString() & "</td><td>" & e("username").ToString() & "</td><td>" & e("task").ToString() & "</td><td>" & e("reason").ToString() & " " & e("remarks").ToString() & "</td></tr>"
        Next
        Return html & "</table></body></html>"
    End Function

#End Region

#Region "Vouchers as documents"

    ' Service lines sold in the period, filtered by voucher type, account and salesperson (@from, @to, @vtype, @acc, @sp).
    Private Const SERVICE_SALES_IN_PERIOD_SQL As String = " FROM service_sales s JOIN vouchers v ON v.v_id=s.v_id WHERE v.date BETWEEN @from AND @to" &
        " AND (@vtype='ALL' OR v.v_type=@vtype) AND (@acc IN ('','ALL') OR v.debit=@acc OR v.credit=@acc) AND (@sp='' OR IFNULL(v.detail4,'')=@sp)"

    ' Item lines of a voucher in one shape: item, descr, units, rate, discount (percent), scheme_name.
    Private Const SALES_ITEMS_SQL As String = "SELECT item, ""desc"" AS descr, units, sp_per_unit AS rate, IFNULL(discount,0) AS discount, IFNULL(scheme_name,'') AS scheme_name FROM sales WHERE v_id=@vid"
    ''' <summary>
    ''' desc is quoted because it is an SQL keyword. All three item queries return the same six
    ''' columns in the same order, which UNION ALL needs.
    ''' </summary>
    Private Const PURCHASE_ITEMS_SQL As String = "SELECT item, ""desc"" AS descr, units, cost_per_unit AS rate, IFNULL(discount,0) AS discount, IFNULL(scheme_name,'') AS scheme_name FROM purchases WHERE v_id=@vid"
    Private Const SERVICE_ITEMS_SQL As String = "SELECT service AS item, ""desc"" AS descr, units, rate_per_unit AS rate, IFNULL(discount,0) AS discount, IFNULL(scheme_name,'') AS scheme_name FROM service_sales WHERE v_id=@vid"

    ''' <summary>
    ''' A printable document in the invoice template settings: company header, heading, the party
    ''' with its address and tax numbers, number and date, the body, narration, footer and the
    ''' authorised signatory.
    ''' </summary>
    Private Function documentPage(ByVal heading As String, ByVal partyName As String, ByVal numberLabel As String, ByVal number As String, ByVal sqliteDate As String,
                                  ByVal body As String, ByVal narration As String, ByVal footer As String, Optional ByVal extraHeader As String = "") As String
        ' Both tables are expected to hold a row. Their first row provides the company details and
        ' the document labels.
        Dim company As DataRow = reportTable("SELECT * FROM company;").Rows(0)
        Dim settings As DataRow = reportTable("SELECT * FROM settings;").Rows(0)
        Dim lastRowTopBorder As String = ""
        Dim html As String = "<html><head><meta http-equiv='content-type' content='text/html; charset=UTF-8'>" & itemTemplateStyle(My.Settings.TemplateFormat, My.Settings.InvoiceFontSize, lastRowTopBorder) &
            My.Settings.TemplateSettings_CSSHeader & "</head><title>" & heading & "</title><body style=""font-family:" & My.Settings.InvoiceFontStyle & ";font-size:" & My.Settings.InvoiceFontSize & "px"">" & createWaterMark()
        ' The company block and logo appear only when the header setting is on. A missing logo
        ' file is skipped.
        If My.Settings.Header_DisplayCompanyHeader Then
            Dim logoPath As String = getCompanyLogo()
            If logoPath <> "" AndAlso IO.File.Exists(logoPath) Then html &= "<img src='" & imageUri(logoPath) & "' style='float:left;max-height:90px'>"
            html &= "<center><b style='font-size:larger'>" & company("c_name").ToString() & "</b><br>" & company("address1").ToString() & " " & company("address2").ToString() & "<br>" &
                company("phone").ToString() & " " & company("email_id").ToString() & "<br>" & settings("tax_label").ToString() & " " & company("tax_regn").ToString() & " " & settings("tax2_label").ToString() & " " & company("tax_regn2").ToString() & "</center>"
        End If
        html &= "<center><h3>" & heading & "</h3></center><table width='100%'><tr><td valign=top>"
        ' Documents with no party, such as receipts and journals, pass "" and get no bill-to
        ' block. A party name with no account row shows the name alone.
        If partyName <> "" Then
            Dim party As DataTable = reportTable("SELECT * FROM account_detail WHERE aname=@aname;", "@aname", partyName)
            html &= "<b>" & My.Settings.Header_BillTo & "</b><br><b>" & partyName & "</b>"
            If party.Rows.Count > 0 Then
                html &= "<br>" & party.Rows(0)("address").ToString() & "<br>" & party.Rows(0)("phone").ToString() & "<br>" & settings("tax_label").ToString() & " " & party.Rows(0)("tax_regn").ToString()
                If My.Settings.SecondaryAddressInInvoice Then html &= "<br>" & settings("addr2_label").ToString() & " " & party.Rows(0)("address2").ToString()
            End If
        End If
        ' extraHeader goes below the date in the right-hand cell, where invoices add the due date,
        ' dispatch details and the paid stamp.
        html &= "</td><td align=right valign=top>" & numberLabel & ": <b>" & number & "</b><br>" & My.Settings.Header_Date & ": " & convertDateFromSqliteToDisplayFormat(sqliteDate).ToString(frmNewMainMenu.cmbDateFormat.Text) & extraHeader & "</td></tr></table><br>" & body
        If narration <> "" Then html &= "<p>" & My.Settings.Footer_Remarks & ": " & narration & "</p>"
        ' The signatory line comes from the settings row, under the company name.
        Return html & "<p>" & footer & "</p><p align=right>" & company("c_name").ToString() & "<br><br><br>" & settings("auth_sign").ToString() & "</p></body></html>"
    End Function

    ''' <summary>
    ''' Item table in the template's columns; rates, discount, tax and amounts only with showRates.
    ''' The amounts are added to subTotal and the item names collected in itemNames.
    ''' </summary>
    Private Function itemTableHtml(ByVal items As DataTable, ByVal showRates As Boolean, ByRef subTotal As Decimal, ByRef itemNames As String) As String
        ' Rates are shown only when the caller asks for them and the template setting allows it.
        ' Delivery notes pass False and always hide them.
        showRates = showRates AndAlso My.Settings.ItemTable_DisplayRate
        ' Header and row cells use the same settings tests, so the columns stay aligned.
        Dim html As String = "<table id='itemTable' width='100%' cellpadding=4><tr><th>" & My.Settings.ItemTable_SrNo & "</th><th>" & My.Settings.ItemTable_Description & "</th>" &
            If(My.Settings.ItemTable_DisplayQty, "<th>" & My.Settings.ItemTable_QTY & "</th>", "") &
            If(showRates, "<th>" & My.Settings.ItemTable_Rate & "</th>" & If(My.Settings.ItemTable_DisplayDiscount, "<th>" & My.Settings.ItemTable_DiscountPercentage & "</th>", "") &
                If(My.Settings.ItemTable_DisplayTax, "<th>" & My.Settings.ItemTable_Tax & "</th>", "") & "<th>" & My.Settings.ItemTable_Amount & "</th>", "") & "</tr>"
        Dim names As New List(Of String)
        For i As Integer = 0 To items.Rows.Count - 1
            Dim r As DataRow = items.Rows(i)
            ' Line amount is units times rate less the discount percent: 4 units at 250 with 10%
            ' off give 900.
            Dim amount As Decimal = CDec(r("units")) * CDec(r("rate")) * (1 - CDec(r("discount")) / 100)
            names.Add(r("item").ToString())
            html &= "<tr><td>" & (i + 1) & "</td><td>" & If(My.Settings.DisplayItemNameInInvoice, "<b>" & r("item").ToString() & "</b><br>", "") & If(My.Settings.DisplayItemDescriptionInInvoice, r("descr").ToString(), "") & "</td>" &
                If(My.Settings.ItemTable_DisplayQty, "<td align=right>" & CDec(r("units")).ToString("n", cur) & "</td>", "") &
                If(showRates, "<td align=right>" & CDec(r("rate")).ToString("c", cur) & "</td>" & If(My.Settings.ItemTable_DisplayDiscount, "<td align=right>" & CDec(r("discount")).ToString("n", cur) & "</td>", "") &
                    If(My.Settings.ItemTable_DisplayTax, "<td>" & r("scheme_name").ToString() & "</td>", "") & "<td align=right>" & amount.ToString("c", cur) & "</td>", "") & "</tr>"
            ' subTotal is ByRef and is added to, so callers start it at 0.
            subTotal += amount
        Next
        itemNames = String.Join(", ", names)
        Return html & "</table>"
    End Function

    ''' <summary>
    ''' total is shown as given rather than as subtotal plus taxes. Callers pass the voucher's
    ''' stored amount.
    ''' </summary>
    Private Function totalsHtml(ByVal subTotal As Decimal, ByVal taxes As DataTable, ByVal total As Decimal) As String
        Dim html As String = "<table width='100%'><tr><td align=right>" & My.Settings.Footer_Subtotal & "</td><td align=right width='20%'>" & subTotal.ToString("c", cur) & "</td></tr>"
        For Each t As DataRow In taxes.Rows
            html &= "<tr><td align=right>" & t("scheme_name").ToString() & "</td><td align=right>" & CDec(t("amount")).ToString("c", cur) & "</td></tr>"
        Next
        Return html & "<tr><td align=right><b>" & My.Settings.Footer_Total & "</b></td><td align=right><b>" & total.ToString("c", cur) & "</b></td></tr></table>"
    End Function

    ''' <summary>
    ''' Sales or purchase invoice (invoiceType -1), debit note (0, purchases return) or credit note
    ''' (1, sales return) of voucher vId, headed as the settings say. The party is the debit
    ''' account of a sale or debit note and the credit account otherwise. itemNames receives the
    ''' invoice's item names for messages. The invoice settings add the due date, dispatch details,
    ''' a paid stamp once nothing is due and the party's balance.
    ''' </summary>
    Public Function generateSalesInvoice(ByVal vId As Integer, ByVal isSales As Boolean, ByVal invoiceType As Integer, ByRef itemNames As String) As String
        Dim v As DataRow = voucherRow(vId)
        Dim settings As DataRow = reportTable("SELECT * FROM settings;").Rows(0)
        ' Example: invoiceType 0 takes dr_note_heading and 1 takes cr_note_heading. -1 takes the
        ' invoice or purchase heading depending on isSales.
        Dim heading As String = settings(If(invoiceType = 0, "dr_note_heading", If(invoiceType = 1, "cr_note_heading", If(isSales, "inv_heading", "purchase_heading")))).ToString()
        ' A sale or debit note bills the debit account. A purchase or credit note uses the credit
        ' account.
        Dim party As String = v(If(isSales OrElse invoiceType = 0, "debit", "credit")).ToString()
        ' Lines are collected from all three item tables for this voucher, whatever its kind.
        Dim items As DataTable = reportTable(SALES_ITEMS_SQL & " UNION ALL " & PURCHASE_ITEMS_SQL & " UNION ALL " & SERVICE_ITEMS_SQL & ";", "@vid", vId)
        Dim subTotal As Decimal = 0
        Dim body As String = itemTableHtml(items, True, subTotal, itemNames) & totalsHtml(subTotal, reportTable("SELECT scheme_name, amount FROM voucher_tax WHERE voucher_id=@vid;", "@vid", vId), CDec(v("amount")))

        Dim extraHeader As String = ""
        Dim dueDate As String = CStr(vchValue("SELECT due_date FROM bill WHERE v_id=@vid;", "@vid", vId))
        If My.Settings.DisplayDueDateInInvoice AndAlso dueDate <> "" Then
            extraHeader = "<br>" & My.Settings.Header_DueDate & ": " & convertDateFromSqliteToDisplayFormat(dueDate).ToString(frmNewMainMenu.cmbDateFormat.Text)
        End If
        If My.Settings.DispatchDetailsInSalesInvoice Then extraHeader &= dispatchDetailsHtml(vId)
        ' The paid stamp appears only on invoices (-1) whose outstanding amount is 0 or less.
        If My.Settings.DisplayPaidStampInInvoice AndAlso invoiceType = -1 AndAlso getOutstandingAmountGivenVchNo(vId) <= 0 Then extraHeader &= "<br><b style='color:green;border:2px solid green;padding:2px'>PAID</b>"
        If My.Settings.DisplayOutstandingBalanceInInvoice Then
            ' The party's balance is looked up as on the invoice date.
            body &= "<p align=right>" & party & ": " & getOpeningOrClosingBalanceGivenDate(party, "", v("date").ToString(), False, True).ToString("c", cur) & "</p>"
        End If
        Return documentPage(heading, party, My.Settings.Header_InvoiceNo, v("vch_no").ToString(), v("date").ToString(), body, If(My.Settings.NarrationInSalesInvoice, v("narration").ToString(), ""),
                            settings(If(isSales, "inv_footer", "purchase_footer")).ToString(), extraHeader)
    End Function

    Private Function voucherRow(ByVal vId As Integer) As DataRow
        ' Rows(0) needs the voucher to exist.
        Return reportTable("SELECT * FROM vouchers WHERE v_id=@vid;", "@vid", vId).Rows(0)
    End Function

    Private Function dispatchDetailsHtml(ByVal vId As Integer) As String
        Dim html As String = ""
        For Each d As DataRow In reportTable("SELECT doc_no, dispatched_through, destination FROM " & DISPATCH_DETAILS_TABLE & " WHERE v_id=@vid;", "@vid", vId).Rows
            html &= "<br>" & d("doc_no").ToString() & " " & d("dispatched_through").ToString() & " " & d("destination").ToString()
        Next
        Return html
    End Function

    ''' <summary>
    ''' The goods of voucher vId without prices, under the delivery note heading, with its dispatch
    ''' details. The party is the debit account for a sale and the credit account otherwise.
    ''' </summary>
    Public Function generateDeliveryNote(ByVal vId As Integer, ByVal isSales As Boolean) As String
        Dim v As DataRow = voucherRow(vId)
        Dim subTotal As Decimal = 0
        ' Delivery notes list goods only, so service lines are not included. The subtotal is not
        ' used.
        Dim body As String = itemTableHtml(reportTable(SALES_ITEMS_SQL & " UNION ALL " & PURCHASE_ITEMS_SQL & ";", "@vid", vId), False, subTotal, "")
        Return documentPage(CStr(vchValue("SELECT delivery_heading FROM settings;")), v(If(isSales, "debit", "credit")).ToString(), My.Settings.Header_InvoiceNo,
                            v("vch_no").ToString(), v("date").ToString(), body, v("narration").ToString(), My.Settings.Footer_DeliveryChallanFooter, dispatchDetailsHtml(vId))
    End Function

    ''' <summary>
    ''' Receipt (isReceipt: received from the credit account) or remittance advice (paid to the
    ''' debit account) of voucher vId, with the invoices it settles.
    ''' </summary>
    Public Function generateReceiptReport(ByVal vId As Integer, ByVal isReceipt As Boolean) As String
        Dim v As DataRow = voucherRow(vId)
        Dim party As String = v(If(isReceipt, "credit", "debit")).ToString()
        Dim body As String = "<p>" & If(isReceipt, _rcvd_with_thanks_from, _paid_amount_to) & " <b>" & party & "</b> " & _amount & " <b>" & CDec(v("amount")).ToString("c", cur) & "</b></p>"
        ' The invoices this receipt or payment settles come from the bill link table, each with
        ' its own settled amount.
        Dim bills As DataTable = reportTable("SELECT b.amount, v.vch_no, v.date FROM " & BILL_RECEIPT_PAYMENT_TABLE & " b JOIN vouchers v ON v.v_id=b.b_v_id WHERE b.r_p_v_id=@vid;", "@vid", vId)
        If bills.Rows.Count > 0 Then
            body &= "<table id='itemTable' width='100%' cellpadding=4><tr><th>" & _invoice_reference & "</th><th>" & _dated & "</th><th>" & _amount & "</th></tr>"
            For Each b As DataRow In bills.Rows
                body &= "<tr><td>" & b("vch_no").ToString() & "</td><td>" & convertDateFromSqliteToDisplayFormat(b("date").ToString()).ToString(frmNewMainMenu.cmbDateFormat.Text) & "</td><td align=right>" & CDec(b("amount")).ToString("c", cur) & "</td></tr>"
            Next
            body &= "</table>"
        End If
        ' The party appears in the body sentence, so the bill-to block is left out.
        Return documentPage(If(isReceipt, convertToSecondryLanguage("receipt"), _remittance_advice), "", If(isReceipt, _receipt_no, _payment_no), v("vch_no").ToString(), v("date").ToString(), body, v("narration").ToString(), "")
    End Function

    ''' <summary>
    ''' Expense, income, journal and banking vouchers: every debit and credit line of voucher vId.
    ''' </summary>
    Public Function generateExpenseIncomeJournalReport(ByVal vId As Integer) As String
        Dim v As DataRow = voucherRow(vId)
        Dim body As String = "<table id='itemTable' width='100%' cellpadding=4><tr><th>" & _debit & "</th><th>" & _credit & "</th><th>" & _amount & "</th></tr>"
        For Each leg As DataRow In reportTable("SELECT debit, credit, amount FROM vouchers_all WHERE v_id=@vid;", "@vid", vId).Rows
            body &= "<tr><td>" & leg("debit").ToString() & "</td><td>" & leg("credit").ToString() & "</td><td align=right>" & CDec(leg("amount")).ToString("c", cur) & "</td></tr>"
        Next
        ' With an empty tax table, the subtotal and total both show the voucher amount.
        body &= "</table>" & totalsHtml(CDec(v("amount")), New DataTable, CDec(v("amount")))
        Return documentPage(v("v_type").ToString(), "", _v_no, v("vch_no").ToString(), v("date").ToString(), body, v("narration").ToString(), "")
    End Function

    Public Function generateManufacturingInvoice(ByVal vId As Integer) As String
        Return stockMovementDocument(vId, _manufacturing)
    End Function

    Public Function generateStockJournalInvoice(ByVal vId As Integer) As String
        Return stockMovementDocument(vId, _stock_journal)
    End Function

    ''' <summary>
    ''' Manufacturing and stock journal vouchers: the items taken out (sales lines) and the items
    ''' brought in (purchase lines) with their values.
    ''' </summary>
    Private Function stockMovementDocument(ByVal vId As Integer, ByVal heading As String) As String
        Dim v As DataRow = voucherRow(vId)
        Dim outTotal As Decimal = 0
        Dim inTotal As Decimal = 0
        ' Sales lines are the items taken out and purchase lines the items brought in, each with
        ' its own running total.
        Dim body As String = "<b>" & convertToSecondryLanguage("outward") & "</b>" & itemTableHtml(reportTable(SALES_ITEMS_SQL & ";", "@vid", vId), True, outTotal, "") &
            "<br><b>" & convertToSecondryLanguage("inward") & "</b>" & itemTableHtml(reportTable(PURCHASE_ITEMS_SQL & ";", "@vid", vId), True, inTotal, "")
        Return documentPage(heading, "", _v_no, v("vch_no").ToString(), v("date").ToString(), body, v("narration").ToString(), "")
    End Function

    ''' <summary>
    ''' Purchase order (isPurchaseOrder) or estimate vId from the order tables, with its taxes and
    ''' footer; the party is the order's account.
    ''' </summary>
    Public Function generatePOSOOrderHTML(ByVal vId As Integer, ByVal isPurchaseOrder As Boolean) As String
        ' Rows(0) needs the order to exist in the order table.
        Dim order As DataRow = reportTable("SELECT * FROM " & PO_SO_VOUCHERS_TABLE & " WHERE v_id=@vid;", "@vid", vId).Rows(0)
        Dim settings As DataRow = reportTable("SELECT * FROM settings;").Rows(0)
        Dim subTotal As Decimal = 0
        Dim body As String = itemTableHtml(reportTable("SELECT item, ""desc"" AS descr, units, rate_per_unit AS rate, IFNULL(discount,0) AS discount, IFNULL(scheme_name,'') AS scheme_name FROM " & PO_SO_ITEM_TABLE & " WHERE v_id=@vid;", "@vid", vId), True, subTotal, "") &
            totalsHtml(subTotal, reportTable("SELECT scheme_name, amount FROM " & PO_SO_TAX_TABLE & " WHERE v_id=@vid;", "@vid", vId), CDec(order("amount")))
        Return documentPage(If(isPurchaseOrder, convertToSecondryLanguage("purchase_order"), settings("est_heading").ToString()), order("aname").ToString(), _v_no, order("vch_no").ToString(), order("date").ToString(),
                            body, order("narration").ToString(), settings(If(isPurchaseOrder, "po_footer", "est_footer")).ToString())
    End Function

#End Region

#Region "Links, watermark, QR code"

    ''' <summary>
    ''' Prepares the form a report link opens and returns its number for navigateToForms:
    ''' bk://v_id?id (5, that voucher), bk://ledger?account (5, the account's vouchers),
    ''' bk://item?name (4), bk://stock?Opening|Closing (6, description gets the kind) and
    ''' bk://poso?id (7). description receives the link's value.
    ''' </summary>
    Public Function navigateBKURL(ByVal url As String, ByRef description As String) As Integer
        Dim target As String = url.Substring(url.IndexOf("//") + 2).Split("?"c)(0).TrimEnd("/"c).ToLower()
        ' The value is everything after "?", unescaped, so "%20" becomes a space. A URL with no
        ' "?" returns itself whole.
        description = Uri.UnescapeDataString(url.Substring(url.IndexOf("?") + 1))
        Select Case target
            Case "v_id"
                setValuesForAllTransactions()
                ' The value must be a number for CInt.
                frmDGAllAccountsNew.givenSingleVIdToLoad = CInt(description)
                Return 5
            Case "ledger"
                setValuesForAllTransactions(False, description)
                Return 5
            Case "item"
                frmInventoryDetails.givenItemName = description
                Return 4
            Case "stock"
                Return 6
            Case "poso"
                frmPurchaseSaleOrder.edit_poso_number = description
                ' The order's stored type tells the order form whether it is editing a purchase
                ' order.
                frmPurchaseSaleOrder.orderTypePurchase = CStr(vchValue("SELECT v_type FROM " & PO_SO_VOUCHERS_TABLE & " WHERE v_id = @v_id;", "@v_id", description)) = _purchase_order
                Return 7
        End Select
        ' An unknown target returns 0.
        Return 0
    End Function

    ''' <summary>
    ''' The company logo, faded and fixed behind the report; nothing when no logo is set.
    ''' </summary>
    Public Function createWaterMark() As String
        Dim logoPath As String = getCompanyLogo()
        If logoPath = "" OrElse Not IO.File.Exists(logoPath) Then Return ""
        ' Opacity 0.1 with a negative z-index keeps the logo faint and behind the text. Fixed
        ' positioning keeps it centred while the page scrolls.
        Return "<div style='position:fixed;top:30%;left:30%;width:40%;opacity:0.1;z-index:-1'><img src='" & imageUri(logoPath) & "' width='100%'></div>"
    End Function

    ''' <summary>
    ''' QR code image of value; drawQuietZones keeps the white border scanners need.
    ''' </summary>
    Public Function generateQRCode(ByVal value As String, ByVal drawQuietZones As Boolean) As Bitmap
        Using generator As New QRCodeGenerator()
            ' Error correction level Q, one of the four QR levels, lets a code still read when
            ' part of it is damaged.
            Using code As New QRCode(generator.CreateQrCode(value, QRCodeGenerator.ECCLevel.Q))
                ' Each module is drawn 5 pixels wide. The generator and code are disposed here,
                ' while the returned Bitmap belongs to the caller.
                Return code.GetGraphic(5, Color.Black, Color.White, drawQuietZones)
            End Using
        End Using
    End Function

#End Region

End Class
