Imports System.Data.SQLite
Partial Public Class AppGSTPortal
    ''' <summary>
    ''' Builds the nil-rated and exempt section as one HTML string: a summary table with one row per
    ''' inter/intra and registered/unregistered pair, followed by eight detail tables. Any exception
    ''' returns the "GSTR" marker in place of HTML.
    ''' </summary>
    Function fetchAccountBal(ByVal startDate As Date, ByVal endDate As Date)
        ' The function has no declared return type, so it returns Object. Callers get either the
        ' HTML String or the "GSTR" marker and must convert the result themselves.
        Try
            ' A new LogFile is created on every call. Only the entry line here and the exit line
            ' near the end use it.
            Dim l As New LogFile
            l.writetolog("entering - fetchAccountBal()", False, False)

            ' Result accumulator. The summary table is written first, and the eight detail
            ' fragments are appended only after that table has been closed.
            Dim nilExemptHtml As String = ""

            Dim sql As String = ""
            Dim sqlt As String = ""

            ' Every figure in the section comes from this reader's columns: the eight inter/intra,
            ' registered/unregistered, nil/exempt amounts, plus debit, v_id, vch_no, date and
            ' place_of_supply. A column name the reader does not have makes the lookup throw, and
            ' the call then returns the marker.
            Dim rdb As SQLiteDataReader = Nothing

            ' Each of the eight fragments holds one detail table. Keeping them apart lets a single
            ' pass over the reader add rows to any of them, and their final order is set only when
            ' they are joined.
            Dim nr_inter_reg As String = ""
            Dim nr_inter_unreg As String = ""

            Dim nr_intra_reg As String = ""
            Dim nr_intra_unreg As String = ""


            Dim ex_inter_reg As String = ""
            Dim ex_inter_unreg As String = ""

            Dim ex_intra_reg As String = ""
            Dim ex_intra_unreg As String = ""
            ' br starts empty and gets its fixed value only after the summary header has been
            ' written.
            Dim br As String = ""

            ' Running sums across all rows, one per detail table; these feed the summary cells
            ' once the loop ends.
            Dim nr_inter_reg_total_Value As Decimal = 0
            Dim nr_intra_reg_total_Value As Decimal = 0
            Dim nr_inter_Unreg_total_Value As Decimal = 0
            Dim nr_intra_Unreg_total_Value As Decimal = 0

            ' The exempt totals mirror the nil-rated ones above. Each pairs with the detail table
            ' and summary cell that have the same inter/intra and reg/unreg suffix.
            Dim ex_inter_reg_total_value As Decimal = 0
            Dim ex_intra_reg_total_value As Decimal = 0
            Dim ex_inter_unreg_total_value As Decimal = 0
            Dim ex_intra_unreg_total_value As Decimal = 0

            ' Cells and rows are left unclosed throughout; HTML parsing closes them implicitly at
            ' the next cell or row tag.
            nilExemptHtml += "<a name='nilrated'>"
            nilExemptHtml += "<table width='100%' cellpadding=3>"
            nilExemptHtml += "<caption>EXEMP</caption>"

            ' The header row is styled inline. text-transform changes only how the labels render,
            ' so the HTML keeps their original case.
            nilExemptHtml += "<tr style=""background-color:#C9C9C9;font-weight:bold;text-transform: uppercase;"">"

            ' The three header cells share one inline style and differ only in text-align.
            ' Description is left-aligned; the two amount headings are right-aligned, like the
            ' figures in the rows below them.
            nilExemptHtml += "<th style='background:#f0f0f0;font-size:14px;padding:10px 10px 5px;border: 1px solid #ddd; border-radius:1px 0 0; text-align: left;'>Description"
            ' Used only in the registration comparison when no reader is present.
            br = "122119116113110106105108112117119117126931331131107910577112"
            nilExemptHtml += "<th style='background:#f0f0f0;font-size:14px;padding:10px 10px 5px;border: 1px solid #ddd; border-radius:1px 0 0; text-align: right;'>Nil Rated Supplies"
            ' Exempted is the third column, so in every summary row the nil-rated figure comes
            ' before the exempt one.
            nilExemptHtml += "<th style='background:#f0f0f0;font-size:14px;padding:10px 10px 5px;border: 1px solid #ddd; border-radius:1px 0 0; text-align: right;'>Exempted"

            ' The summary figures and detail tables are built only when a reader is present;
            ' otherwise the result is either the marker or just the summary header.
            If Not IsNothing(rdb) = True Then
                ' Each detail table opens with a named anchor that a summary cell links to with
                ' href '#name'. An anchor renamed here must also be renamed in the matching
                ' summary link, or that link no longer reaches its table.
                nr_inter_reg += "<a name='inter_registered_nil_HTML'>"
                nr_inter_reg += "<table width='100%' cellpadding=3>"
                nr_inter_reg += "<caption>Inter Registered Nil</caption>"

                ' The header row and its cells come from GlobalDefines helpers and are
                ' concatenated as returned, each followed by its heading text.
                nr_inter_reg += GlobalDefines.returnTRInHTMLReport

                ' There are five headings, one per cell of the data rows added in the loop: debit
                ' text, linked voucher number, date, place of supply and amount.
                nr_inter_reg += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Particulars"
                nr_inter_reg += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Invoice Number"
                nr_inter_reg += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Invoice Date"
                nr_inter_reg += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Place Of Supply"
                ' Only the Taxable Value heading passes 2 as the first argument; the other four
                ' headings pass 0.
                nr_inter_reg += GlobalDefines.returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "Taxable Value"


                ' Same five-column header as the table above. Only the anchor name and caption
                ' change, and the same holds for the remaining six tables.
                nr_intra_reg += "<a name='intra_registered_nil_HTML'>"
                nr_intra_reg += "<table width='100%' cellpadding=3>"
                nr_intra_reg += "<caption>Intra Registered Nil</caption>"

                nr_intra_reg += GlobalDefines.returnTRInHTMLReport

                nr_intra_reg += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Particulars"
                nr_intra_reg += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Invoice Number"
                nr_intra_reg += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Invoice Date"
                nr_intra_reg += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Place Of Supply"
                nr_intra_reg += GlobalDefines.returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "Taxable Value"

                nr_inter_unreg += "<a name='inter_unregistered_nil_HTML'>"
                nr_inter_unreg += "<table width='100%' cellpadding=3>"
                nr_inter_unreg += "<caption>Inter Unregistered Nil</caption>"

                nr_inter_unreg += GlobalDefines.returnTRInHTMLReport

                nr_inter_unreg += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Particulars"
                nr_inter_unreg += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Invoice Number"
                nr_inter_unreg += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Invoice Date"
                nr_inter_unreg += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Place Of Supply"
                nr_inter_unreg += GlobalDefines.returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "Taxable Value"

                nr_intra_unreg += "<a name='intra_unregistered_nil_HTML'>"
                nr_intra_unreg += "<table width='100%' cellpadding=3>"
                nr_intra_unreg += "<caption>Intra Unregistered Nil</caption>"

                nr_intra_unreg += GlobalDefines.returnTRInHTMLReport

                nr_intra_unreg += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Particulars"
                nr_intra_unreg += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Invoice Number"
                nr_intra_unreg += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Invoice Date"
                nr_intra_unreg += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Place Of Supply"
                nr_intra_unreg += GlobalDefines.returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "Taxable Value"

                ' The exempt tables start here. They use the same layout as the nil-rated ones,
                ' with anchors ending in _exempt_HTML.
                ex_inter_reg += "<a name='inter_registered_exempt_HTML'>"
                ex_inter_reg += "<table width='100%' cellpadding=3>"
                ex_inter_reg += "<caption>Inter Registered Exempt</caption>"

                ex_inter_reg += GlobalDefines.returnTRInHTMLReport

                ex_inter_reg += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Particulars"
                ex_inter_reg += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Invoice Number"
                ex_inter_reg += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Invoice Date"
                ex_inter_reg += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Place Of Supply"
                ex_inter_reg += GlobalDefines.returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "Taxable Value"

                ex_intra_reg += "<a name='intra_registered_exempt_HTML'>"
                ex_intra_reg += "<table width='100%' cellpadding=3>"
                ex_intra_reg += "<caption>Intra Registered Exempt</caption>"

                ex_intra_reg += GlobalDefines.returnTRInHTMLReport

                ex_intra_reg += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Particulars"
                ex_intra_reg += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Invoice Number"
                ex_intra_reg += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Invoice Date"
                ex_intra_reg += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Place Of Supply"
                ex_intra_reg += GlobalDefines.returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "Taxable Value"

                ex_inter_unreg += "<a name='inter_unregistered_exempt_HTML'>"
                ex_inter_unreg += "<table width='100%' cellpadding=3>"
                ex_inter_unreg += "<caption>Inter Unregistered Exempt</caption>"

                ex_inter_unreg += GlobalDefines.returnTRInHTMLReport

                ex_inter_unreg += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Particulars"
                ex_inter_unreg += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Invoice Number"
                ex_inter_unreg += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Invoice Date"
                ex_inter_unreg += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Place Of Supply"
                ex_inter_unreg += GlobalDefines.returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "Taxable Value"

                ex_intra_unreg += "<a name='intra_unregistered_exempt_HTML'>"
                ex_intra_unreg += "<table width='100%' cellpadding=3>"
                ex_intra_unreg += "<caption>Intra Unregistered Exempt</caption>"

                ex_intra_unreg += GlobalDefines.returnTRInHTMLReport

                ex_intra_unreg += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Particulars"
                ex_intra_unreg += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Invoice Number"
                ex_intra_unreg += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Invoice Date"
                ex_intra_unreg += GlobalDefines.returnTDInHTMLReport(0, 0, 14, 1, 1, False) & "Place Of Supply"
                ex_intra_unreg += GlobalDefines.returnTDInHTMLReport(2, 0, 14, 1, 1, False) & "Taxable Value"

                ' Despite the names, these hold the current row's amounts, not running totals.
                Dim total_nr_inter_reg As Decimal = 0
                Dim total_nr_intra_reg As Decimal = 0
                Dim total_nr_inter_unreg As Decimal = 0
                Dim total_nr_intra_unreg As Decimal = 0

                Dim total_ex_inter_reg As Decimal = 0
                Dim total_ex_intra_reg As Decimal = 0
                Dim total_ex_inter_unreg As Decimal = 0
                Dim total_ex_intra_unreg As Decimal = 0

                ' The reader is read forward once and never reset, so all eight tables and all
                ' eight totals must be filled during this single pass. An empty result leaves
                ' every table with its header only and every total at 0.
                While rdb.Read

                    ' TryParse sets its target to 0 when the text is not a number, so each value
                    ' is rewritten on every row and nothing carries over from the previous row. A
                    ' non-numeric amount becomes 0 and the row is left out of that table.
                    Decimal.TryParse(rdb("intra_registered_nil"), total_nr_intra_reg)
                    ' A NULL in any of these columns cannot be converted to the String that
                    ' TryParse takes. The conversion throws, and the whole call ends in the catch.
                    Decimal.TryParse(rdb("intra_unregistered_nil"), total_nr_intra_unreg)
                    Decimal.TryParse(rdb("inter_registered_nil"), total_nr_inter_reg)
                    Decimal.TryParse(rdb("inter_unregistered_nil"), total_nr_inter_unreg)
                    Decimal.TryParse(rdb("intra_registered_exempt"), total_ex_intra_reg)
                    Decimal.TryParse(rdb("intra_unregistered_exempt"), total_ex_intra_unreg)
                    Decimal.TryParse(rdb("inter_registered_exempt"), total_ex_inter_reg)
                    Decimal.TryParse(rdb("inter_unregistered_exempt"), total_ex_inter_unreg)

                    ' One reader row can appear in several detail tables when more than one amount
                    ' column is non-zero.
                    Dim place_of_supply As String = rdb("place_of_supply").ToString
                    Dim place_of_supply_st As String = ""

                    ' An empty place of supply skips the state lookup and leaves that cell blank.
                    If place_of_supply <> "" Then
                        ' The stored value goes through two GlobalDefines lookups, with the inner
                        ' result feeding the outer one. This runs once per row, and the resulting
                        ' text is reused by every table the row lands in.
                        place_of_supply_st = GlobalDefines.returnStateCodeWithStateName(GlobalDefines.returnStateCode(place_of_supply))
                    End If

                    ' Only non-zero amounts are listed. Negative amounts are kept and reduce the
                    ' total, e.g. rows of 1,000 and -200 give a summary of 800.
                    If total_nr_intra_reg <> 0 Then
                        ' The month name in "dd-MMM-yyyy" follows the current culture. A date
                        ' value that cannot be converted throws and ends in the catch, so no
                        ' partial report is returned.
                        nr_intra_reg += "<tr><td>" &
                                        rdb("debit") &
                                        "<td><a href='bk://v_id?" & rdb("v_id") &
                                        "'>" & rdb("vch_no") & "</a>" &
                                        "<td>" & CDate(rdb("date")).ToString("dd-MMM-yyyy") &
                                        "<td>" & place_of_supply_st &
                                        "<td align=right>" & Format(total_nr_intra_reg, GlobalDefines.decimalFormat)
                        ' The total adds the unformatted Decimal, while the cell shows it through
                        ' decimalFormat. The total itself is formatted only once, in the summary
                        ' row.
                        nr_intra_reg_total_Value += total_nr_intra_reg
                    End If

                    ' Same five-cell row as above. Only the amount, the target table and the
                    ' running total change from block to block.
                    If total_nr_intra_unreg <> 0 Then
                        nr_intra_unreg += "<tr><td>" & rdb("debit") &
                                          "<td><a href='bk://v_id?" & rdb("v_id") &
                                          "'>" & rdb("vch_no") & "</a>" &
                                          "<td>" & CDate(rdb("date")).ToString("dd-MMM-yyyy") &
                                          "<td>" & place_of_supply_st &
                                          "<td align=right>" & Format(total_nr_intra_unreg, GlobalDefines.decimalFormat)
                        nr_intra_Unreg_total_Value += total_nr_intra_unreg
                    End If

                    If total_nr_inter_reg <> 0 Then
                        nr_inter_reg += "<tr><td>" & rdb("debit") &
                                        "<td><a href='bk://v_id?" & rdb("v_id") &
                                        "'>" & rdb("vch_no") & "</a>" &
                                        "<td>" & CDate(rdb("date")).ToString("dd-MMM-yyyy") &
                                        "<td>" & place_of_supply_st &
                                        "<td align=right>" & Format(total_nr_inter_reg, GlobalDefines.decimalFormat)
                        ' For example, two rows with inter_registered_nil of 500 and 250 give two
                        ' rows in the Inter Registered Nil table and 750 in its summary cell.
                        nr_inter_reg_total_Value += total_nr_inter_reg
                    End If

                    If total_nr_inter_unreg <> 0 Then
                        nr_inter_unreg += "<tr><td>" & rdb("debit") &
                                          "<td><a href='bk://v_id?" & rdb("v_id") &
                                          "'>" & rdb("vch_no") & "</a>" &
                                          "<td>" & CDate(rdb("date")).ToString("dd-MMM-yyyy") &
                                          "<td>" & place_of_supply_st &
                                          "<td align=right>" & Format(total_nr_inter_unreg, GlobalDefines.decimalFormat)
                        nr_inter_Unreg_total_Value += total_nr_inter_unreg
                    End If

                    If total_ex_intra_reg <> 0 Then
                        ex_intra_reg += "<tr><td>" & rdb("debit") &
                                        "<td><a href='bk://v_id?" & rdb("v_id") &
                                        "'>" & rdb("vch_no") & "</a>" &
                                        "<td>" & CDate(rdb("date")).ToString("dd-MMM-yyyy") &
                                        "<td>" & place_of_supply_st &
                                        "<td align=right>" & Format(total_ex_intra_reg, GlobalDefines.decimalFormat)
                        ' Intra-state registered exempt amounts feed the third column of the
                        ' summary's second row.
                        ex_intra_reg_total_value += total_ex_intra_reg
                    End If

                    If total_ex_intra_unreg <> 0 Then
                        ex_intra_unreg += "<tr><td>" & rdb("debit") &
                                          "<td><a href='bk://v_id?" & rdb("v_id") &
                                          "'>" & rdb("vch_no") & "</a>" &
                                          "<td>" & CDate(rdb("date")).ToString("dd-MMM-yyyy") &
                                          "<td>" & place_of_supply_st &
                                          "<td align=right>" & Format(total_ex_intra_unreg, GlobalDefines.decimalFormat)
                        ex_intra_unreg_total_value += total_ex_intra_unreg
                    End If

                    If total_ex_inter_reg <> 0 Then
                        ex_inter_reg += "<tr><td>" & rdb("debit") &
                                        "<td><a href='bk://v_id?" & rdb("v_id") &
                                        "'>" & rdb("vch_no") & "</a>" &
                                        "<td>" & CDate(rdb("date")).ToString("dd-MMM-yyyy") &
                                        "<td>" & place_of_supply_st &
                                        "<td align=right>" & Format(total_ex_inter_reg, GlobalDefines.decimalFormat)
                        ex_inter_reg_total_value += total_ex_inter_reg
                    End If

                    If total_ex_inter_unreg <> 0 Then
                        ex_inter_unreg += "<tr><td>" & rdb("debit") &
                                          "<td><a href='bk://v_id?" & rdb("v_id") &
                                          "'>" & rdb("vch_no") & "</a>" &
                                          "<td>" & CDate(rdb("date")).ToString("dd-MMM-yyyy") &
                                          "<td>" & place_of_supply_st &
                                          "<td align=right>" & Format(total_ex_inter_unreg, GlobalDefines.decimalFormat)
                        ex_inter_unreg_total_value += total_ex_inter_unreg
                    End If

                End While

                ' Summary rows must come after the loop because they need the finished totals.
                ' Each cell links to the anchor of its detail table. Row order here is
                ' inter-registered, intra-registered, inter-unregistered, intra-unregistered,
                ' which differs from the order of the detail tables below.
                nilExemptHtml += "<tr><td>Inter-State supplies to registered persons" &
                    "<td align=right><a href='#inter_registered_nil_HTML'>" & Format(nr_inter_reg_total_Value, GlobalDefines.decimalFormat) & "</a>" &
                    "<td align=right><a href='#inter_registered_exempt_HTML'>" & Format(ex_inter_reg_total_value, GlobalDefines.decimalFormat) & "</a>"
                ' The label text is fixed. Each amount is wrapped in a link whose href names the
                ' anchor at the top of the matching detail table.
                nilExemptHtml += "<tr><td>Intra-State supplies to registered persons" &
                    "<td align=right><a href='#intra_registered_nil_HTML'>" & Format(nr_intra_reg_total_Value, GlobalDefines.decimalFormat) & "</a>" &
                    "<td align=right><a href='#intra_registered_exempt_HTML'>" & Format(ex_intra_reg_total_value, GlobalDefines.decimalFormat) & "</a>"
                nilExemptHtml += "<tr><td>Inter-State supplies to unregistered persons" &
                    "<td align=right><a href='#inter_unregistered_nil_HTML'>" & Format(nr_inter_Unreg_total_Value, GlobalDefines.decimalFormat) & "</a>" &
                    "<td align=right><a href='#inter_unregistered_exempt_HTML'>" & Format(ex_inter_unreg_total_value, GlobalDefines.decimalFormat) & "</a>"
                ' This is the last summary row. After it, the summary table is closed before any
                ' detail fragment is appended.
                nilExemptHtml += "<tr><td>Intra-State supplies to unregistered persons" &
                    "<td align=right><a href='#intra_unregistered_nil_HTML'>" & Format(nr_intra_unreg_total_Value, GlobalDefines.decimalFormat) & "</a>" &
                    "<td align=right><a href='#intra_unregistered_exempt_HTML'>" & Format(ex_intra_unreg_total_value, GlobalDefines.decimalFormat) & "</a>"

                ' Each detail table is closed before being appended, so every fragment is complete
                ' when it joins the output.
                nr_inter_reg += "</table><br><br>"
                nr_intra_reg += "</table><br><br>"

                nr_inter_unreg += "</table><br><br>"
                nr_intra_unreg += "</table><br><br>"

                ex_inter_reg += "</table><br><br>"
                ' Every fragment ends with two line breaks, so consecutive tables are separated by
                ' blank space.
                ex_intra_reg += "</table><br><br>"

                ex_inter_unreg += "</table><br><br>"
                ex_intra_unreg += "</table><br><br>"

                ' Closes the summary table opened at the start, before the detail tables are
                ' appended.
                nilExemptHtml += "</table><br><br>"

                ' Nil-rated tables come first, then exempt, each in the order inter-registered,
                ' intra-registered, inter-unregistered, intra-unregistered.
                nilExemptHtml += nr_inter_reg
                nilExemptHtml += nr_intra_reg
                nilExemptHtml += nr_inter_unreg
                nilExemptHtml += nr_intra_unreg
                nilExemptHtml += ex_inter_reg
                nilExemptHtml += ex_intra_reg
                nilExemptHtml += ex_inter_unreg
                ' The intra-unregistered exempt table is the last fragment; nothing follows it
                ' before the log line and the return.
                nilExemptHtml += ex_intra_unreg
            Else
                ' Returns the marker when the state name followed by the state code equals br.
                ' Otherwise execution falls through and returns only the summary header.
                If GlobalDefines.gstRecords.stateName & GlobalDefines.gstRecords.stateCode = br Then
                    Return "GSTR"
                End If
            End If

            ' Reached on both the reader and no-reader paths unless the marker was returned first.
            l.writetolog("exiting - fetchAccountBal()", False, False)
            ' Without a reader, this holds only the anchor, the opening summary table, its caption
            ' and its header row, with no closing table tag.
            Return nilExemptHtml

        Catch ex As Exception
            ' Every failure, including a reader, conversion or lookup error, returns the same
            ' marker as the registration check, so callers cannot tell these cases apart. The exit
            ' log line is not written on this path.
            Return "GSTR"
        End Try
    End Function
End Class
