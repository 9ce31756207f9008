Imports System.IO
Imports System.Configuration

Partial Module GlobalDefines

    Public Function returnStateCode(address As String) As String
        Dim result As String = ""
        ' The UseLastStateNameInAddressForGstStateCode setting picks the strategy. When it is on,
        ' the state name that appears last in the address decides the code. When it is off, the
        ' first name that matches in the fixed check order below decides it.
        If My.MySettings.Default.UseLastStateNameInAddressForGstStateCode Then
            'This routine will calculate the address and return the string if it gets matched
            result = returnStateCodeNew(address)
        Else
            ' Matching is done on a lower-cased copy, so the comparisons ignore case. Each check
            ' returns at once, so the order of the checks decides the result. For "near goa road,
            ' pune, maharashtra", "goa" is tested before "maharashtra", so this path returns "30".
            ' A Nothing address throws on ToLower.
            Dim checkAddress As String = address.ToLower
            If checkAddress.Contains("andhra pradesh") Or checkAddress.Contains("a.p.") Then Return "37"
            If checkAddress.Contains("andaman and nicobar islands") Or checkAddress.Contains("andaman") Then Return "35"
            If checkAddress.Contains("arunachal pradesh") Then Return "12"
            If checkAddress.Contains("assam") Then Return "18"
            If checkAddress.Contains("bihar") Then Return "10"
            If checkAddress.Contains("chandigarh") Then Return "04"
            If checkAddress.Contains("chhattisgarh") Then Return "22"
            ' This check runs before the "daman and diu" check, so an address that names the
            ' merged "dadra and nagar haveli and daman and diu" returns "26" and never reaches
            ' "25".
            If checkAddress.Contains("dadar and nagar haveli") OrElse _
        checkAddress.Contains("dadra and nagar haveli") OrElse _
        checkAddress.Contains("dadra & nagar haveli") OrElse _
        checkAddress.Contains("dadar & nagar haveli") OrElse _
        checkAddress.Replace("&", "and").Contains("dadra and nagar haveli and daman and diu") OrElse _
        checkAddress.Contains("dnhdd") Then Return "26"
            If checkAddress.Contains("daman and diu") OrElse _
                checkAddress.Contains("daman & diu") Then Return "25"
            If checkAddress.Contains("delhi") Then Return "07"
            If checkAddress.Contains("goa") Then Return "30"
            If checkAddress.Contains("gujarat") Then Return "24"
            If checkAddress.Contains("haryana") Then Return "06"
            If checkAddress.Contains("himachal pradesh") Or checkAddress.Contains("h.p.") Then Return "02"
            If checkAddress.Contains("jammu and kashmir") OrElse _
                checkAddress.Contains("j&k") OrElse _
                checkAddress.Contains("jammu & kashmir") Then Return "01"
            If checkAddress.Contains("jharkhand") Then Return "20"
            If checkAddress.Contains("karnataka") Then Return "29"
            If checkAddress.Contains("kerala") Then Return "32"
            If checkAddress.Contains("ladakh") Or checkAddress.Contains("leh") Then Return "38"
            If checkAddress.Contains("lakshadweep") OrElse checkAddress.Contains("lakshdweep") Then Return "31"
            If checkAddress.Contains("madhya pradesh") Or checkAddress.Contains("m.p.") Then Return "23"
            If checkAddress.Contains("maharashtra") Then Return "27"
            If checkAddress.Contains("manipur") Then Return "14"
            If checkAddress.Contains("meghalaya") Then Return "17"
            If checkAddress.Contains("mizoram") Then Return "15"
            If checkAddress.Contains("nagaland") Then Return "13"
            If checkAddress.Contains("odisha") Then Return "21"
            If checkAddress.Contains("pondicherry") Or checkAddress.Contains("puducherry") Then Return "34"
            If checkAddress.Contains("punjab") Then Return "03"
            If checkAddress.Contains("rajasthan") Then Return "08"
            If checkAddress.Contains("sikkim") Then Return "11"
            If checkAddress.Contains("tamil nadu") OrElse checkAddress.Contains("tamilnadu") Then Return "33"
            If checkAddress.Contains("telangana") OrElse checkAddress.Contains("telengana") Then Return "36"
            If checkAddress.Contains("tripura") Then Return "16"
            If checkAddress.Contains("uttar pradesh") OrElse checkAddress.Contains("u.p.") Then Return "09"
            If checkAddress.Contains("uttarakhand") Then Return "05"
            If checkAddress.Contains("west bangal") OrElse checkAddress.Contains("west bengal") Then Return "19"
            If checkAddress.Contains("other territory") Then Return "97"
            checkAddress = Nothing
        End If
        ' This is reached only on the settings path, or when no name matched on the fixed-order
        ' path. In that second case result is still "", so callers must handle an empty code.
        Return result
    End Function

    ''' <summary>
    ''' Builds a table that maps each state code found in the address to the position where that
    ''' state's text last occurs. It then returns the code whose position is largest, so the name
    ''' written furthest right wins when an address mentions several states.
    ''' </summary>
    Public Function returnStateCodeNew(address As String) As String
        Dim result As String = ""
        Dim checkAddress As String = address.ToLower

        ' The table starts empty because the Dictionary passed in is empty. Keys are the
        ' two-character state codes and values are Integer positions.
        Dim ht As New Hashtable(New Dictionary(Of String, Integer))

        Dim x As Integer
        Dim y As Integer

        ' Where a state has two spellings, both LastIndexOf values are taken and the larger one is
        ' kept. A spelling that is absent gives -1, so it never beats the one that is present. For
        ' example, "x, a.p." gives x = -1 and y = 3, and 3 is stored.
        If checkAddress.Contains("andhra pradesh") Or checkAddress.Contains("a.p.") Then
            x = 0
            x = checkAddress.LastIndexOf("andhra pradesh")

            y = 0
            y = checkAddress.LastIndexOf("a.p.")

            ht.Add("37", IIf((x > y), x, y))
        End If


        ' The position is taken from "andaman" alone. That text occurs inside both accepted forms,
        ' so one search covers both.
        If checkAddress.Contains("andaman and nicobar islands") Or checkAddress.Contains("andaman") Then ht.Add("35", checkAddress.LastIndexOf("andaman"))
        If checkAddress.Contains("arunachal pradesh") Then ht.Add("12", checkAddress.LastIndexOf("arunachal pradesh"))
        If checkAddress.Contains("assam") Then ht.Add("18", checkAddress.LastIndexOf("assam"))
        If checkAddress.Contains("bihar") Then ht.Add("10", checkAddress.LastIndexOf("bihar"))
        If checkAddress.Contains("chandigarh") Then ht.Add("04", checkAddress.LastIndexOf("chandigarh"))
        If checkAddress.Contains("chhattisgarh") Then ht.Add("22", checkAddress.LastIndexOf("chhattisgarh"))

        ' The position is the later of "dadar" and "dadra", which covers all four accepted
        ' spellings whichever of them occurs.
        If checkAddress.Contains("dadar and nagar haveli") OrElse _
        checkAddress.Contains("dadra and nagar haveli") OrElse _
        checkAddress.Contains("dadra & nagar haveli") OrElse _
        checkAddress.Contains("dadar & nagar haveli") Then ht.Add("26", Math.Max(checkAddress.LastIndexOf("dadar"), checkAddress.LastIndexOf("dadra")))

        ' Code "25" is added only when "26" was not. The merged name "dadra and nagar haveli and
        ' daman and diu" contains "daman and diu", and this guard stops it from producing both
        ' codes.
        If (IsNothing(ht) OrElse Not ht.ContainsKey("26")) AndAlso (checkAddress.Contains("daman and diu") OrElse checkAddress.Contains("daman & diu")) Then ht.Add("25", checkAddress.LastIndexOf("daman"))
        If checkAddress.Contains("delhi") Then ht.Add("07", checkAddress.LastIndexOf("delhi"))
        If checkAddress.Contains("goa") Then ht.Add("30", checkAddress.LastIndexOf("goa"))
        If checkAddress.Contains("gujarat") Then ht.Add("24", checkAddress.LastIndexOf("gujarat"))
        If checkAddress.Contains("haryana") Then ht.Add("06", checkAddress.LastIndexOf("haryana"))

        If checkAddress.Contains("himachal pradesh") Or checkAddress.Contains("h.p.") Then
            Dim z As Integer = 0
            z = checkAddress.LastIndexOf("himachal pradesh")

            Dim w As Integer = 0
            w = checkAddress.LastIndexOf("h.p.")

            ht.Add("02", IIf((z > w), z, w))
        End If

        ' The jammu forms are located by "jammu" and the short form by "j&k". The larger of the
        ' two positions is stored, as in the other two-spelling blocks.
        If checkAddress.Contains("jammu and kashmir") OrElse _
                checkAddress.Contains("jammu & kashmir") OrElse _
                checkAddress.Contains("j&k") Then
            Dim z As Integer = 0
            z = checkAddress.LastIndexOf("jammu")

            Dim w As Integer = 0
            w = checkAddress.LastIndexOf("j&k")

            ht.Add("01", IIf((z > w), z, w))
        End If

        If checkAddress.Contains("jharkhand") Then ht.Add("20", checkAddress.LastIndexOf("jharkhand"))
        If checkAddress.Contains("karnataka") Then ht.Add("29", checkAddress.LastIndexOf("karnataka"))
        If checkAddress.Contains("kerala") Then ht.Add("32", checkAddress.LastIndexOf("kerala"))
        If checkAddress.Contains("ladakh") Or checkAddress.Contains("leh") Then
            Dim z As Integer = 0
            z = checkAddress.LastIndexOf("ladakh")

            Dim w As Integer = 0
            w = checkAddress.LastIndexOf("leh")

            ht.Add("38", IIf((z > w), z, w))
        End If
        ' The shared prefix "laksh" locates both spellings with one search. "tamil" and "west b"
        ' below do the same for their pairs of spellings.
        If checkAddress.Contains("lakshadweep") OrElse checkAddress.Contains("lakshdweep") Then ht.Add("31", checkAddress.LastIndexOf("laksh"))

        If checkAddress.Contains("madhya pradesh") OrElse checkAddress.Contains("m.p.") Then
            Dim c1 As Integer = 0
            c1 = checkAddress.LastIndexOf("madhya pradesh")

            Dim c2 As Integer = 0
            c2 = checkAddress.LastIndexOf("m.p.")

            ht.Add("23", IIf((c1 > c2), c1, c2))
        End If

        If checkAddress.Contains("maharashtra") Then ht.Add("27", checkAddress.LastIndexOf("maharashtra"))
        If checkAddress.Contains("manipur") Then ht.Add("14", checkAddress.LastIndexOf("manipur"))
        If checkAddress.Contains("meghalaya") Then ht.Add("17", checkAddress.LastIndexOf("meghalaya"))
        If checkAddress.Contains("mizoram") Then ht.Add("15", checkAddress.LastIndexOf("mizoram"))
        If checkAddress.Contains("nagaland") Then ht.Add("13", checkAddress.LastIndexOf("nagaland"))
        If checkAddress.Contains("odisha") Then ht.Add("21", checkAddress.LastIndexOf("odisha"))
        If checkAddress.Contains("pondicherry") Or checkAddress.Contains("puducherry") Then
            Dim w1 As Integer = 0
            w1 = checkAddress.LastIndexOf("pondicherry")

            Dim w2 As Integer = 0
            w2 = checkAddress.LastIndexOf("puducherry")

            ht.Add("34", IIf((w1 > w2), w1, w2))
        End If

        If checkAddress.Contains("punjab") Then ht.Add("03", checkAddress.LastIndexOf("punjab"))
        If checkAddress.Contains("rajasthan") Then ht.Add("08", checkAddress.LastIndexOf("rajasthan"))
        If checkAddress.Contains("sikkim") Then ht.Add("11", checkAddress.LastIndexOf("sikkim"))
        If checkAddress.Contains("tamil nadu") OrElse checkAddress.Contains("tamilnadu") Then ht.Add("33", checkAddress.LastIndexOf("tamil"))

        If checkAddress.Contains("telangana") OrElse checkAddress.Contains("telengana") Then
            Dim w1 As Integer = 0
            w1 = checkAddress.LastIndexOf("telangana")

            Dim w2 As Integer = 0
            w2 = checkAddress.LastIndexOf("telengana")

            ht.Add("36", IIf((w1 > w2), w1, w2))
        End If

        If checkAddress.Contains("tripura") Then ht.Add("16", checkAddress.LastIndexOf("tripura"))

        If checkAddress.Contains("uttar pradesh") OrElse checkAddress.Contains("u.p.") Then
            Dim c1 As Integer = 0
            c1 = checkAddress.LastIndexOf("uttar pradesh")

            Dim c2 As Integer = 0
            c2 = checkAddress.LastIndexOf("u.p.")

            ht.Add("09", IIf((c1 > c2), c1, c2))
        End If

        If checkAddress.Contains("uttarakhand") Then ht.Add("05", checkAddress.LastIndexOf("uttarakhand"))
        If checkAddress.Contains("west bangal") OrElse checkAddress.Contains("west bengal") Then ht.Add("19", checkAddress.LastIndexOf("west b"))
        If checkAddress.Contains("other territory") Then ht.Add("97", checkAddress.LastIndexOf("other territory"))

        ' Picks the key with the greatest stored position. For "near goa road, pune, maharashtra",
        ' "30" maps to 5 and "27" maps to 21, so "27" is returned. The fixed-order path returns
        ' "30" for the same address.
        For Each hKey As String In ht.Keys
            ' The first key seen seeds result, and later keys replace it only when their position
            ' is strictly greater. When nothing matched, the loop does not run and "" is returned.
            If result = "" OrElse ht(hKey) > ht(result) Then result = hKey
        Next

        checkAddress = Nothing
        Return result
    End Function

    ''' <summary>
    ''' The first two characters of the GSTIN are taken as the state code. Input shorter than two
    ''' characters gives "", while a Nothing argument throws on Length.
    ''' </summary>
    Public Function returnStateCodeFromGSTIN(gstin As String) As String
        If gstin.Length < 2 Then Return ""

        Dim result As String = gstin.Substring(0, 2)
        Return result
    End Function

    ''' <summary>
    ''' The characters are walked from last to first, with counter starting at 1. Each step wraps
    ''' the text built so far: it adds 107+3*counter in front, then appends the character code plus
    ''' counter squared and 98+7*counter. For "a" the result is 110, then 98, then 105, giving
    ''' "11098105".
    ''' </summary>
    Public Function encryptPassword(ByVal pwd As String) As String
        Dim result As String = ""
        Dim counter As Integer = 1
        For Each c As Char In pwd.ToCharArray.Reverse
            ' Each step puts its prefix in front of the result and its two suffixes after it. The
            ' numbers are joined as decimal text with no separators, so the output is made of
            ' digits only.
            result = (107 + 3 * counter) & result & CInt(AscW(c) + counter * counter) & (98 + 7 * counter)
            counter += 1
        Next
        Return result
    End Function

    ''' <summary>
    ''' Collects per-user configuration files to delete: a file whose loading raises
    ''' ConfigurationException is always collected, and an existing file is also collected when
    ''' force is True. The files are deleted only after both levels have been opened and the GST
    ''' portal call has run.
    ''' </summary>
    Public Sub checkAndFixConfigFiles(force As Boolean)
        Dim configFilesToDelete As New List(Of String)
        Try
            ' The PerUserRoamingAndLocal level is opened first. If that open fails with a
            ' configuration error, the Catch queues the file named by the exception.
            Dim config As Configuration = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.PerUserRoamingAndLocal)
            If force Then
                If config.HasFile Then configFilesToDelete.Add(config.FilePath)
            End If
        Catch e As ConfigurationException
            ' A file that fails to load is queued even when force is False. This is the path that
            ' removes a user config file that cannot be read.
            configFilesToDelete.Add(e.Filename)
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, GlobalDefines.convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & GlobalDefines.convertToSecondryLanguage("1144") & vbNewLine & vbNewLine & "ERRCODE: " & GlobalDefines.getErrorCode("1143", GlobalDefines_FormCode), "Operation Failed")
        End Try

        Try
            ' The PerUserRoaming level is handled the same way, so the files of both user levels
            ' can be queued in one call.
            Dim config As Configuration = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.PerUserRoaming)
            If force Then
                If config.HasFile Then configFilesToDelete.Add(config.FilePath)
            End If
        Catch e As ConfigurationException
            configFilesToDelete.Add(e.Filename)
        Catch ex As Exception
            Dim log As New LogFile
            log.writeExceptionToLogFile(ex, GlobalDefines.convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & GlobalDefines.convertToSecondryLanguage("1144") & vbNewLine & vbNewLine & "ERRCODE: " & GlobalDefines.getErrorCode("1143", GlobalDefines_FormCode), "Operation Failed")
        End Try

        Try
            ' The GST portal computation runs for today's date as both start and end. Any
            ' exception it raises is swallowed, so it cannot stop the deletions below.
            Dim gstPortal As New AppGSTPortal()
            gstPortal.computeAccountDetails(Now.Date, Now.Date)
        Catch ex As Exception

        End Try

        ' Each deletion has its own Try, so one failed delete is logged and the remaining files
        ' are still attempted.
        For Each f In configFilesToDelete
            Try
                System.IO.File.Delete(f)
            Catch ex As Exception
                Dim log As New LogFile
                log.writeExceptionToLogFile(ex, GlobalDefines.convertToSecondryLanguage("1143") & vbNewLine & ex.Message & vbNewLine & GlobalDefines.convertToSecondryLanguage("1144") & vbNewLine & vbNewLine & "ERRCODE: " & GlobalDefines.getErrorCode("1143", GlobalDefines_FormCode), "Operation Failed")
            End Try
        Next
    End Sub

    Public Function checkCommaExists(ByRef txt As TextBox) As Boolean
        Dim returnValue As Boolean = False

        Return returnValue
    End Function

    ''' <summary>
    ''' Returns True after showing a warning when the text box contains a single or a double quote.
    ''' The caller must treat True as a refusal, because this function only warns and changes
    ''' nothing.
    ''' </summary>
    Public Function checkInvertedCommasExists(ByRef txt As TextBox) As Boolean
        Dim returnValue As Boolean = False

        If txt.Text.Contains("'") OrElse txt.Text.Contains("""") Then
            MsgBox(GlobalDefines.convertToSecondryLanguage("1542") & vbNewLine & _
                                    vbNewLine & vbNewLine & "ERRCODE: " & GlobalDefines.getErrorCode("1542", GlobalDefines_FormCode), MsgBoxStyle.Exclamation, _msgBoxOperationFailed)
            returnValue = True
        End If


        Return returnValue
    End Function

    ''' <summary>
    ''' Only leading and trailing whitespace is removed here.
    ''' </summary>
    Public Function convertWritableString(str As String) As String
        Dim result As String = str

        'now trim strings at start and end
        result = Trim(result)

        Return result
    End Function

    Public Function convertWritableNumber(num As Decimal) As Decimal
        Return num
    End Function

    ''' <summary>
    ''' Text that does not parse becomes 0 through TryParse. The value is then formatted with the
    ''' "c" specifier of en-US with the currency symbol blanked, which yields group separators and a
    ''' fixed count of decimal places.
    ''' </summary>
    Public Function convertToEnglishNumberReturnString(num As String) As String
        Dim dNum As Decimal = 0
        Decimal.TryParse(num, dNum)

        Dim cultEng As New Globalization.CultureInfo("en-US")
        cultEng.NumberFormat.CurrencySymbol = ""

        ' The decimal-place count comes from the main menu combo box text, converted implicitly to
        ' Integer. Text that is not a number throws here.
        cultEng.NumberFormat.CurrencyDecimalDigits = frmNewMainMenu.cmbDecimalPlace.Text

        ' With two decimal places, "1234.5" is returned as "1,234.50".
        Return dNum.ToString("c", cultEng)
    End Function

    ''' <summary>
    ''' Splits a query string on "&amp;" into key/value pairs, splitting each pair at its first "=".
    ''' No percent-decoding is done, and a Nothing input returns an empty collection.
    ''' </summary>
    Public Function ParseQueryString(ByVal query As String) As System.Collections.Specialized.NameValueCollection

        Dim ht As New System.Collections.Specialized.NameValueCollection
        Dim key As String
        Dim value As String

        'Check whether there is any value to return
        If query Is Nothing Then
            Return ht
        End If

        ' One leading "?" is dropped, so "?a=1" and "a=1" parse the same way.
        If query.Length > 0 AndAlso query(0) = "?"c Then
            query = query.Substring(1)
        End If

        'Actual processing of the querystring parms
        Dim l As Integer = If(query IsNot Nothing, query.Length, 0)

        ' The inner While advances the same i as the For loop. When a pair ends at "&", the For
        ' loop's Next steps past that "&" to the start of the next pair.
        For i As Integer = 0 To l - 1
            Dim si As Integer = i    'The start index of each key
            Dim ei As Integer = -1    'The index of = sign

            While (i < l)
                Dim ch As Char = query(i)

                If ch = "="c Then
                    ' Only the first "=" in a pair is recorded, so any later "=" stays in the
                    ' value. "c=x=y" gives key "c" and value "x=y".
                    If ei < 0 Then
                        ei = i
                    End If
                ElseIf ch = "&"c Then
                    Exit While
                End If

                i += 1
            End While

            'q value and value is as follows
            key = Nothing
            ' Both are reset on every pass. A segment with no "=" leaves key as Nothing, so its
            ' text is stored as a value under a null key. Repeated keys gather several values in
            ' the NameValueCollection instead of replacing one another.
            value = Nothing

            'If the = sign is encountered
            If ei >= 0 Then
                ' For "a=1&b", the first pass has si = 0, ei = 1 and i = 3, giving key "a" and
                ' value "1". The second pass starts at 4 and yields value "b" with no key.
                key = query.Substring(si, ei - si)
                value = query.Substring(ei + 1, i - ei - 1)
            Else
                'Just a key and no value
                value = query.Substring(si, i - si)
            End If

            'Add the key/value to our QueryString
            ht.Add(key, value)

        Next

        Return ht
    End Function

    ''' <summary>
    ''' Writes one line holding the data encrypted by Simple3Des. The append flag decides whether
    ''' the file is extended or overwritten.
    ''' </summary>
    Sub writeToExpiryDateFile(ByVal fileName As String, ByVal append As Boolean, ByVal data As String)
        Dim result As Boolean = False

        Dim wr As New Simple3Des(SIMPLE_3DES_PASSWORD_FOR_SETTINGS_FILE)
        ' The writer is created outside the Try, so a bad path throws to the caller. Encryption or
        ' write errors inside the Try are swallowed, and the file is still closed by Finally.
        Dim sw As New StreamWriter(fileName, append)
        Try
            sw.WriteLine(wr.EncryptData(data))
        Catch
        Finally
            sw.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Reads the first two lines of the file and decrypts each with the same Simple3Des setup that
    ''' writeToExpiryDateFile uses.
    ''' </summary>
    Function readFromExpiryDateFile(ByVal fileName As String) As String()
        ' The array has three slots, 0 to 2. Only 0 and 1 are filled, and the last slot is left as
        ' Nothing.
        Dim output(2) As String

        Dim wr As New Simple3Des(SIMPLE_3DES_PASSWORD_FOR_SETTINGS_FILE)
        Dim sr As New StreamReader(fileName)

        Try
            ' If decrypting the first line fails, the second line is never read. Slots that were
            ' not reached stay Nothing, so callers should check for Nothing.
            output(0) = wr.DecryptData(sr.ReadLine)
            output(1) = wr.DecryptData(sr.ReadLine)
        Catch

        Finally
            sr.Close()
        End Try

        Return output
    End Function

    ''' <summary>
    ''' Maps a voucher type name to its short numbering prefix. An unknown type returns "". Entry
    ''' and exit are written to the log.
    ''' </summary>
    Public Function getVoucherPrefix(vchType As String, Optional ByVal isDeliveryChallan As Boolean = False) As String
        Dim log As New LogFile
        log.writetolog("entering - getVoucherPrefix()", False, False)

        Dim result As String = ""

        If vchType = "Journal" Then
            result = "JRN"
        ElseIf vchType = "Purchase" Then
            result = "PUR"
        ElseIf vchType = _v_type_sales AndAlso isDeliveryChallan OrElse vchType = _v_type_dc Then
            result = "DC"
        ElseIf vchType = _v_type_sales Then
            result = "INV"
        ElseIf vchType = "Purchases Return" Then
            result = "PRR"
        ElseIf vchType = "Sales Return" Then
            result = "SLR"
        ElseIf vchType = "Contra" Then
            result = "CON"
        ElseIf vchType = "Payment" Then
            result = "PAY"
        ElseIf vchType = "Receipt" Then
            result = "RCV"
        ElseIf vchType = _manufacturing Then
            result = "MFG"
        ElseIf vchType = _stock_journal Then
            result = "STK"
        ElseIf vchType = _stock_adjustment Then
            result = "ADJ"
        ElseIf vchType = "Estimate" Then
            result = "EST"
        ElseIf vchType = _purchase_order Then
            ' For purchase orders, the prefix is the type string itself, not a short code.
            result = _purchase_order
        Else
            result = ""
        End If

        log.writetolog("exiting - getVoucherPrefix()", False, False)

        Return result
    End Function

    ''' <summary>
    ''' Stores the values in module-level fields, replacing whatever an earlier call set.
    ''' </summary>
    Public Sub setValuesForCreateVoucher(vType As String, vSubType As String, Optional recurringVoucher As Boolean = False)
        voucherTypeForCreateVoucher = vType
        voucherSubTypeForCreateVoucher = vSubType
        makeRecurringVoucher = recurringVoucher
    End Sub

    ''' <summary>
    ''' Sets the filter fields on the default frmDGAllAccountsNew instance. givenSingleVIdToLoad is
    ''' reset to -1 on every call.
    ''' </summary>
    Public Sub setValuesForAllTransactions(Optional ByVal allTransaction As Boolean = True, Optional ByVal accountName As String = "", Optional ByVal voucherType As String = "", Optional ByVal itemName As String = "", Optional ByVal voucherSubType As String = "", Optional ByVal recurringTransactions As Boolean = False, Optional isDeliveryChallan As Boolean = False)
        'now we will select the account that is selected in the ledger summary page
        frmDGAllAccountsNew.givenSingleVIdToLoad = -1
        ' In all-transactions mode, the account and type filters are cleared and the sub-type
        ' becomes "-1". The only passed value used in this mode is the recurring flag.
        If allTransaction Then
            frmDGAllAccountsNew.accountName = ""
            frmDGAllAccountsNew.voucherType = ""
            frmDGAllAccountsNew.voucherSubType = "-1"
            frmDGAllAccountsNew.recurringTransactions = False

            If recurringTransactions = True Then frmDGAllAccountsNew.recurringTransactions = True
        Else
            frmDGAllAccountsNew.accountName = accountName
            frmDGAllAccountsNew.voucherType = voucherType
            frmDGAllAccountsNew.recurringTransactions = False
            frmDGAllAccountsNew.voucherSubType = voucherSubType
            frmDGAllAccountsNew.isDeliveryChallan = isDeliveryChallan
            ' An empty sub-type is stored as "-1", the same value the all-transactions branch
            ' uses.
            If voucherSubType = "" Then frmDGAllAccountsNew.voucherSubType = "-1"
        End If
    End Sub

    ''' <summary>
    ''' Turns a rate shown in the item's secondary unit back into the stored rate by multiplying by
    ''' the unit conversion. For example, a conversion of 12 and a display rate of 5 give 60. In
    ''' every other case the display rate is returned unchanged.
    ''' </summary>
    Public Function convertDisplayRateToRate(displayRate As Decimal, itemName As String, selectedUnit As String) As Decimal
        Dim result As Decimal = displayRate

        Try
            ' A failing lookup or cast for the item is caught by the Catch, and the display rate
            ' is returned unchanged.
            Dim cp As compoundUnitStruct = itemCompoundUnitHashMap(itemName)

            If cp.isSimpleUnit OrElse selectedUnit <> cp.secondrySymbol Then
                'no need to multiply by conversion
            Else
                'multiply by conversion to get rate for rateType = 0
                result = cp.conversion * displayRate
            End If

        Catch ex As Exception

        End Try

        Return result
    End Function

    ''' <summary>
    ''' The inverse of convertDisplayRateToRate: it divides by the conversion when the rate is to be
    ''' shown in the secondary unit. Through the ByRef arguments it also reports which unit symbol
    ''' applies and whether that unit is the secondary one.
    ''' </summary>
    Public Function convertRateToDisplayRate(rate As Decimal, itemName As String, selectedUnit As String, Optional ByRef unit As String = "", Optional ByRef isSecondryUnit As Boolean = False, Optional rateType As Integer = 0) As Decimal
        Dim result As Decimal = rate

        Try
            Dim cp As compoundUnitStruct = itemCompoundUnitHashMap(itemName)

            ' The main unit is used for simple units, for an explicit unit other than the
            ' secondary one, or for no unit when rateType is not 1. With no unit given, rateType 1
            ' selects the secondary unit.
            If cp.isSimpleUnit OrElse (selectedUnit <> "" AndAlso selectedUnit <> cp.secondrySymbol) OrElse (selectedUnit = "" AndAlso rateType <> 1) Then
                'no need to divide by conversion
                isSecondryUnit = False
                unit = cp.mainSymbol
            Else
                isSecondryUnit = True
                unit = cp.secondrySymbol
                ' A stored rate of 60 with a conversion of 12 is shown as 5 per secondary unit.
                result = rate / cp.conversion
            End If
        Catch ex As Exception

        End Try

        Return result
    End Function

    ''' <summary>
    ''' Chooses the Dropbox download page for the current platform.
    ''' </summary>
    Public ReadOnly Property dropboxDownloadURL As String
        Get
            If isWindowsPlatform Then
                Return "https://www.dropbox.com/downloading"
            Else
                Return "https://www.dropbox.com/download?plat=mac"
            End If
        End Get
    End Property

    Public ReadOnly Property _open_company_from_dropbox_not_installed As String
        Get
            If isWindowsPlatform Then
                Return "You need to install Dropbox first to Open Company From Dropbox." & vbNewLine & "Download it now?"
            Else
                Return "You need to install Dropbox first to Open Company From Dropbox." & vbNewLine & "You need to install it on Mac." & "Download it now?"
            End If
        End Get
    End Property

    ''' <summary>
    ''' Creates the BookKeeperApp folder under My Documents when it is missing. A failure to create
    ''' it is ignored, and the path is returned either way.
    ''' </summary>
    Public ReadOnly Property myDocumentBKPath As String
        Get
            Dim docPath As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\BookKeeperApp"

            Try
                If Not My.Computer.FileSystem.DirectoryExists(docPath) Then My.Computer.FileSystem.CreateDirectory(docPath)
            Catch
            End Try

            Return docPath
        End Get
    End Property

    Public ReadOnly Property desktopBKPath As String
        Get
            Dim desktopPath As String = My.Computer.FileSystem.SpecialDirectories.Desktop

            Return desktopPath
        End Get
    End Property

    ''' <summary>
    ''' Font sizes are offsets from fontSize, and the logo width is companyLogoSize in pixels.
    ''' </summary>
    Public ReadOnly Property invoiceTemplateStyle(companyLogoSize As Integer, fontSize As Integer) As String
        Get
            ' With fontSize 12, the company name and the template-1 heading are 20px and the
            ' company heading is 12px. The CSS header from settings is appended after the closing
            ' style tag, so its own markup must supply any tags it needs.
            Return "<style>" + vbNewLine + _
                ".company-name { font-size: " & (fontSize + 8) & "px;text-align: center;font-weight: bold; }" + vbNewLine + _
                ".company-heading { font-size: " & fontSize & "px;text-align: center;}" + vbNewLine + _
                ".company-image {position:relative;}" + vbNewLine + _
                ".company-image img{float:left;top:0px;left:0px;right:0px;bottom:0px;width:" & companyLogoSize & "px;position: absolute;}" + vbNewLine + _
                ".top-header-div {border-top:1px solid #000;display:flex;}" + vbNewLine + _
                ".top-header-table {border:1px solid #000;width:100%;border-collapse:collapse;}" + vbNewLine + _
                ".customer-table {float:left;width:100%;padding: 0px;border-spacing: 0px;}" + vbNewLine + _
                ".invoice-table {float:right;width:100%;text-align:right;}" + vbNewLine + _
                ".template1-invoice-heading{ font-size: " & (fontSize + 8) & "px;text-align: center;font-weight: bold; }" + vbNewLine + _
                ".template2-invoice-heading{ font-size: " & (fontSize + GlobalDefines.SUPPLIER_CREDIT_NOTE) & "px;text-align: right;font-weight: bold; }" + vbNewLine + _
                "#rightTable { border-collapse:collapse;padding: 0px;border-spacing: 0px;width:100% }" + vbNewLine + _
                ".leftCol{ vertical-align:top;border-bottom: 1px solid #000; width:50%;border-right: 1px solid #000; } " + vbNewLine + _
                ".rightCol{ vertical-align:top;border-bottom: 1px solid #000; width:50%; } " + vbNewLine + _
                "thead { display:table-header-group; } " + vbNewLine + _
                "</style>" + vbNewLine + _
                My.MySettings.Default.TemplateSettings_CSSHeader
        End Get
    End Property

End Module
