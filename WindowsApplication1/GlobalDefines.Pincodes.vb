Partial Module GlobalDefines
    ''' <summary>
    ''' Checks that a six-digit pincode starts with one of the two- or three-digit prefixes listed
    ''' for the given state code. An unknown state code returns False, and code "97" accepts any
    ''' six-digit value.
    ''' </summary>
    Private Function isPincodeValidForStateCode(pincode As Integer, stateCode As String) As Boolean
        ' Limiting the value to 100000 through 999999 guarantees exactly six digits. That keeps
        ' the Substring calls below in range, and any other number returns False at the end.
        If pincode >= 100000 AndAlso Not (pincode > 999999) Then
            Select Case stateCode
                Case "01"
                    ' Each case compares only the leading digits. For example, 190001 has "19" as
                    ' its first two digits, so it passes for code "01".
                    If pincode.ToString().Substring(0, 2) = "18" OrElse pincode.ToString().Substring(0, 2) = "19" Then
                        Return True
                    End If
                Case "02"
                    If pincode.ToString().Substring(0, 2) = "17" Then
                        Return True
                    End If
                Case "03"
                    If pincode.ToString().Substring(0, 2) = "14" OrElse pincode.ToString().Substring(0, 2) = "15" Then
                        Return True
                    End If
                Case "04"
                    If pincode.ToString().Substring(0, 2) = "16" Then
                        Return True
                    End If
                Case "05"
                    If pincode.ToString().Substring(0, 2) = "24" OrElse pincode.ToString().Substring(0, 2) = "25" OrElse pincode.ToString().Substring(0, 2) = "26" Then
                        Return True
                    End If
                Case "06"
                    If pincode.ToString().Substring(0, 2) = "12" OrElse pincode.ToString().Substring(0, 2) = "13" Then
                        Return True
                    End If
                Case "07"
                    If pincode.ToString().Substring(0, 2) = "11" Then
                        Return True
                    End If
                Case "08"
                    If pincode.ToString().Substring(0, 2) = "30" OrElse pincode.ToString().Substring(0, 2) = "31" OrElse pincode.ToString().Substring(0, 2) = "32" OrElse pincode.ToString().Substring(0, 2) = "33" OrElse pincode.ToString().Substring(0, 2) = "34" Then
                        Return True
                    End If
                Case "09"
                    If pincode.ToString().Substring(0, 2) = "20" OrElse pincode.ToString().Substring(0, 2) = "21" OrElse pincode.ToString().Substring(0, 2) = "22" OrElse pincode.ToString().Substring(0, 2) = "23" OrElse pincode.ToString().Substring(0, 2) = "24" OrElse pincode.ToString().Substring(0, 2) = "25" OrElse pincode.ToString().Substring(0, 2) = "26" OrElse pincode.ToString().Substring(0, 2) = "27" OrElse pincode.ToString().Substring(0, 2) = "28" Then
                        Return True
                    End If
                Case "10"
                    ' The prefixes "80" to "83" are accepted for both "10" and "20", so this check
                    ' cannot separate those two codes. The same holds for "51" to "53" under "28"
                    ' and "37", for "24" to "26" under "05" and "09", and for "396" under "25" and
                    ' "26".
                    If pincode.ToString().Substring(0, 2) = "80" OrElse pincode.ToString().Substring(0, 2) = "81" OrElse pincode.ToString().Substring(0, 2) = "82" OrElse pincode.ToString().Substring(0, 2) = "83" OrElse pincode.ToString().Substring(0, 2) = "84" OrElse pincode.ToString().Substring(0, 2) = "85" Then
                        Return True
                    End If
                Case "11"
                    If pincode.ToString().Substring(0, 3) = "737" Then
                        Return True
                    End If
                Case "12"
                    If pincode.ToString().Substring(0, 3) = "790" OrElse pincode.ToString().Substring(0, 3) = "791" OrElse pincode.ToString().Substring(0, 3) = "792" Then
                        Return True
                    End If
                Case "13"
                    If pincode.ToString().Substring(0, 3) = "797" OrElse pincode.ToString().Substring(0, 3) = "798" Then
                        Return True
                    End If
                Case "14"
                    If pincode.ToString().Substring(0, 3) = "795" Then
                        Return True
                    End If
                Case "15"
                    If pincode.ToString().Substring(0, 3) = "796" Then
                        Return True
                    End If
                Case "16"
                    If pincode.ToString().Substring(0, 3) = "799" Then
                        Return True
                    End If
                Case "17"
                    If pincode.ToString().Substring(0, 3) = "793" OrElse pincode.ToString().Substring(0, 3) = "794" Then
                        Return True
                    End If
                Case "18"
                    If pincode.ToString().Substring(0, 2) = "78" Then
                        Return True
                    End If
                Case "19"
                    If pincode.ToString().Substring(0, 2) = "70" OrElse pincode.ToString().Substring(0, 2) = "71" OrElse pincode.ToString().Substring(0, 2) = "72" OrElse pincode.ToString().Substring(0, 2) = "73" OrElse pincode.ToString().Substring(0, 2) = "74" Then
                        Return True
                    End If
                Case "20"
                    If pincode.ToString().Substring(0, 2) = "80" OrElse pincode.ToString().Substring(0, 2) = "81" OrElse pincode.ToString().Substring(0, 2) = "82" OrElse pincode.ToString().Substring(0, 2) = "83" Then
                        Return True
                    End If
                Case "21"
                    If pincode.ToString().Substring(0, 2) = "75" OrElse pincode.ToString().Substring(0, 2) = "76" OrElse pincode.ToString().Substring(0, 2) = "77" Then
                        Return True
                    End If
                Case "22"
                    If pincode.ToString().Substring(0, 2) = "49" Then
                        Return True
                    End If
                Case "23"
                    If pincode.ToString().Substring(0, 2) = "45" OrElse pincode.ToString().Substring(0, 2) = "46" OrElse pincode.ToString().Substring(0, 2) = "47" OrElse pincode.ToString().Substring(0, 2) = "48" Then
                        Return True
                    End If
                Case "24"
                    If pincode.ToString().Substring(0, 2) = "36" OrElse pincode.ToString().Substring(0, 2) = "37" OrElse pincode.ToString().Substring(0, 2) = "38" OrElse pincode.ToString().Substring(0, 2) = "39" Then
                        Return True
                    End If
                Case "25"
                    If pincode.ToString().Substring(0, 3) = "396" Then
                        Return True
                    End If
                Case "26"
                    If pincode.ToString().Substring(0, 3) = "396" Then
                        Return True
                    End If
                Case "27"
                    ' For example, 400001 starts with "40" and passes for "27". For "30" it fails,
                    ' because its first three digits are "400", not "403".
                    If pincode.ToString().Substring(0, 2) = "40" OrElse pincode.ToString().Substring(0, 2) = "41" OrElse pincode.ToString().Substring(0, 2) = "42" OrElse pincode.ToString().Substring(0, 2) = "43" OrElse pincode.ToString().Substring(0, 2) = "44" Then
                        Return True
                    End If
                Case "28"
                    If pincode.ToString().Substring(0, 2) = "51" OrElse pincode.ToString().Substring(0, 2) = "52" OrElse pincode.ToString().Substring(0, 2) = "53" Then
                        Return True
                    End If
                Case "29"
                    If pincode.ToString().Substring(0, 2) = "56" OrElse pincode.ToString().Substring(0, 2) = "57" OrElse pincode.ToString().Substring(0, 2) = "58" OrElse pincode.ToString().Substring(0, 2) = "59" Then
                        Return True
                    End If
                Case "30"
                    If pincode.ToString().Substring(0, 3) = "403" Then
                        Return True
                    End If
                Case "31"
                    If pincode.ToString().Substring(0, 3) = "682" Then
                        Return True
                    End If
                Case "32"
                    If pincode.ToString().Substring(0, 2) = "67" OrElse pincode.ToString().Substring(0, 2) = "68" OrElse pincode.ToString().Substring(0, 2) = "69" Then
                        Return True
                    End If
                Case "33"
                    If pincode.ToString().Substring(0, 2) = "60" OrElse pincode.ToString().Substring(0, 2) = "61" OrElse pincode.ToString().Substring(0, 2) = "62" OrElse pincode.ToString().Substring(0, 2) = "63" OrElse pincode.ToString().Substring(0, 2) = "64" OrElse pincode.ToString().Substring(0, 2) = "65" OrElse pincode.ToString().Substring(0, 2) = "66" Then
                        Return True
                    End If
                Case "34"
                    If pincode.ToString().Substring(0, 3) = "605" Then
                        Return True
                    End If
                Case "35"
                    If pincode.ToString().Substring(0, 3) = "744" Then
                        Return True
                    End If
                Case "36"
                    If pincode.ToString().Substring(0, 2) = "50" Then
                        Return True
                    End If
                Case "37"
                    If pincode.ToString().Substring(0, 2) = "51" OrElse pincode.ToString().Substring(0, 2) = "52" OrElse pincode.ToString().Substring(0, 2) = "53" Then
                        Return True
                    End If
                Case "38"
                    If pincode.ToString().Substring(0, 3) = "194" Then
                        Return True
                    End If
                ' Any six-digit pincode is valid for this code, since no prefix is tested.
                Case "97"
                    Return True
                Case Else
                    Return False
            End Select
        End If
        Return False
    End Function
    ''' <summary>
    ''' Shifts the character codes by position: even zero-based positions lose 6 and odd positions
    ''' gain 1. For "AB", 65 becomes 59 and 66 becomes 67, giving ";C". stringBasicDecryption
    ''' applies the opposite shifts.
    ''' </summary>
    Function stringBasicEncryption(ByVal decryptedString As String) As String
        Dim encryptionString As String = ""
        Try
            Dim charASCII As Integer = 0
            Dim countChars = 0
            ' A Nothing input throws here, and the Catch turns any exception into an empty result.
            For Each c As Char In decryptedString.ToCharArray

                ' Asc returns the code-page value while ChrW builds from a Unicode value. These
                ' agree for ASCII text, so ASCII round-trips through the decryption function.
                charASCII = Asc(c)
                If countChars Mod 2 = 0 Then
                    charASCII = charASCII - 6
                Else
                    charASCII = charASCII + 1
                End If
                countChars += 1
                encryptionString = encryptionString + ChrW(charASCII)

            Next
        Catch ex As Exception
            encryptionString = ""
        End Try
        Return encryptionString
    End Function
    ''' <summary>
    ''' Reverses stringBasicEncryption: even positions gain 6 and odd positions lose 1. For ";C", 59
    ''' becomes 65 and 67 becomes 66, giving "AB". The position parity must match the encrypted
    ''' text, so a substring cut at an odd offset will not decode.
    ''' </summary>
    Function stringBasicDecryption(ByVal encryptedString As String) As String
        Dim decryptionString As String = ""
        Try
            Dim charASCII As Integer = 0
            Dim countChars = 0
            For Each c As Char In encryptedString.ToCharArray

                charASCII = Asc(c)
                If countChars Mod 2 = 0 Then
                    charASCII = charASCII + 6
                Else
                    charASCII = charASCII - 1
                End If
                countChars += 1
                decryptionString = decryptionString + ChrW(charASCII)

            Next
        Catch ex As Exception
            ' Any exception, including a Nothing input, yields an empty string and not a partly
            ' decoded value.
            decryptionString = ""
        End Try
        Return decryptionString
    End Function
    ''' <summary>
    ''' Joins up to three discounts into one code. Each value uses Decimal.ToString, so it takes the
    ''' current culture's decimal separator, and a "%" is added when that discount is a percentage.
    ''' </summary>
    Function codeMultiDiscount(Optional discountValue_1 As Decimal = 0, Optional isDiscountTypePercent_1 As Boolean = True, Optional discountValue_2 As Decimal = 0, Optional isDiscountTypePercent_2 As Boolean = True, Optional discountValue_3 As Decimal = 0, Optional isDiscountTypePercent_3 As Boolean = True) As String
        Dim discountCode As String = ""
        ' After the first append the code is never empty, so all three parts are always joined
        ' with "+", even when they are zero. The call (10, True, 5, False) gives "10%+5+0%".
        discountCode = discountCode + IIf(discountCode = "", "", "+") + discountValue_1.ToString() + IIf(isDiscountTypePercent_1, "%", "")
        discountCode = discountCode + IIf(discountCode = "", "", "+") + discountValue_2.ToString() + IIf(isDiscountTypePercent_2, "%", "")
        discountCode = discountCode + IIf(discountCode = "", "", "+") + discountValue_3.ToString() + IIf(isDiscountTypePercent_3, "%", "")
        Return discountCode
    End Function
End Module
