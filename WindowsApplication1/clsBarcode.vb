''' <summary>
''' Renders a text value as a Code 128 barcode made of HTML divs, with the value printed beneath it.
''' generateBarcodeHTML asks generateBarcodeSequence for a string of run widths. That method walks
''' the value, using Code C for digit pairs and Code B otherwise, and looks each symbol up in
''' getBinaryAndCharValue to get its 11-module bar/space pattern and its symbol value. It then adds
''' the weighted check symbol and the stop pattern, and passes the module string to
''' convertBinaryValueToBinarySequence for run-length encoding. The HTML builder turns each digit of
''' that result into an alternating black bar or white space div of that many pixels, and the class
''' keeps no state between calls.
''' </summary>
Public Class clsBarcode

    ''' <summary>
    ''' Generate HTML content with divs to display bars with given value
    ''' </summary>
    ''' <param name="barcodeValue"></param>
    ''' <param name="barcodeHeightInPx"></param>
    ''' <returns></returns>
    ''' <remarks>reference: http://www.youtube.com/watch?feature=player_embedded&v=ES4JL643Ndw</remarks>
    Public Function generateBarcodeHTML(ByVal barcodeValue As String, Optional ByVal barcodeHeightInPx As Integer = 50) As String
        Dim barcodeHTML As String = ""
        Dim barcodeSeq As String = ""

        ' The result holds one digit per run of equal modules, e.g. the pattern 11011001100
        ' becomes "212222", so each character is a width in pixels.
        barcodeSeq = generateBarcodeSequence(barcodeValue)

        ' Counts the runs emitted so far; its parity alone decides whether the next run is drawn
        ' as a bar or a space.
        Dim nSpaceWidth As Integer = 0
        Dim nWidth As Integer = 0

        For Each c In barcodeSeq
            Dim width As Integer = 0
            ' Each character is converted to a string and parsed as a single digit, so a width is
            ' the module count of one run at one pixel per module.
            Integer.TryParse(c, width)

            ' Even positions are bars because the sequence starts with a run of 1s (a bar) and
            ' then strictly alternates; the bar is drawn as a left border on a zero-width div so
            ' that its colour does not depend on the background.
            If nSpaceWidth Mod 2 = 0 Then
                barcodeHTML &= "<div style=""float: left; font-size: 0px; width:0; border-left: " & width & "px solid #000000; height: " & barcodeHeightInPx & "px;""></div>" & vbCrLf
            Else
                barcodeHTML &= "<div style=""float: left; font-size: 0px; background-color: #FFFFFF; height: " & barcodeHeightInPx & "px; width: " & width & "px""></div>" & vbCrLf
            End If
            ' nWidth sums all run widths so the wrapper can be sized exactly; for "12" the runs
            ' come to 68 pixels.
            nWidth += width
            nSpaceWidth += 1
        Next

        ' The wrapper is the bar width plus 20 pixels, covering the 10-pixel white quiet zones
        ' added before and after the bars; for "12" that is 68 + 20 = 88px. The leading quiet-zone
        ' div is prepended here, ahead of the bar divs already built.
        barcodeHTML = "<div id=""barcode"" style=""margin-left: 50%; padding: 0px; overflow: auto; width: " & (CInt(nWidth) + 20).ToString & "px;"">
                        <div style=""float: left; font-size: 0px; background-color: #FFFFFF; height: " & barcodeHeightInPx & "px; width: 10px""></div>" & vbCrLf & barcodeHTML
        ' Appends the trailing 10-pixel quiet zone and a caption cleared below the floated divs;
        ' the caption text is HTML-encoded so that characters like < or & in the value cannot
        ' break the markup.
        barcodeHTML &= "<div style=""float: left; font-size: 0px; background-color: #FFFFFF; height: " & barcodeHeightInPx & "px; width: 10px""></div>
                        <div style=""clear:both; width: 100%; background-color: #FFFFFF; color: #000000; text-align: center; font-size: 10px; margin-top: 5px;"">
                            " & System.Net.WebUtility.HtmlEncode(barcodeValue) & "
						</div>
                    </div>"

        Return barcodeHTML
    End Function

    ''' <summary>
    ''' append '1100011101011' - stop mark to the last and compress the sequence
    ''' </summary>
    ''' <param name="barcodeValue"></param>
    ''' <returns>compressed barcode sequence</returns>
    ''' <remarks></remarks>
    Private Function generateBarcodeSequence(ByVal barcodeValue As String) As String
        'reference https://courses.cit.cornell.edu/ee476/FinalProjects/s2008/aep34_jvm26/Code-128C.pdf
        Dim barcodeSeq As String = ""
        ' Collects the full module string (1 = bar, 0 = space): the start pattern, then each data
        ' and code-switch symbol, then the check symbol and the stop pattern.
        Dim binaryVal As String = ""
        ' Running checksum; it starts at the start symbol's value (104 or 105) unweighted, and
        ' every later symbol adds its value times its position.
        Dim checkValue As Integer = 0

        Dim codeType As String = ""

        ' Like "##" matches exactly two digits, so a value starting with two digits begins in Code
        ' C and anything else in Code B; an empty or one-character value starts in Code B.
        If barcodeValue.Length > 1 AndAlso barcodeValue.Substring(0, 2) Like "##" Then
            codeType = "C"
            getBinaryAndCharValue("Start Code C", binaryVal, checkValue)
        Else
            codeType = "B"
            getBinaryAndCharValue("Start Code B", binaryVal, checkValue)
        End If

        ' A working copy that the loop consumes from the front until it is empty.
        Dim tempBarcodeValue As String = barcodeValue

        Dim tempBinary As String = ""
        ' The position weight for the checksum; the first symbol after the start code has weight
        ' 1, and code-switch symbols also take a position.
        Dim nCodeNumber As Integer = 1

        While Not tempBarcodeValue = ""
            Dim chValue As String = ""
            Dim chInt As Integer = 0

            ' A digit pair is always packed into one Code C symbol; a lone digit, or a digit
            ' followed by a non-digit, falls through to Code B.
            If tempBarcodeValue.Length > 1 AndAlso tempBarcodeValue.Substring(0, 2) Like "##" Then
                ' Switching from B to C emits the Code C symbol (value 99), which counts in the
                ' checksum at its own position like any data symbol.
                If Not codeType = "C" Then
                    getBinaryAndCharValue("Code C", tempBinary, chInt)
                    binaryVal &= tempBinary
                    checkValue += chInt * nCodeNumber
                    nCodeNumber += 1

                    codeType = "C"
                End If

                chValue = tempBarcodeValue.Substring(0, 2)
                tempBarcodeValue = tempBarcodeValue.Substring(2)
                ' The two-digit string is looked up by its numeric key, e.g. "12" gives value 12;
                ' keys "00" to "99" all exist, so this lookup cannot fail.
                getBinaryAndCharValue(chValue, tempBinary, chInt)
                binaryVal &= tempBinary
                checkValue += chInt * nCodeNumber
                nCodeNumber += 1
            Else
                ' Switching from C to B emits the Code B symbol (value 100). For "123": 105 + 12×1
                ' + 100×2 + 19×3 = 374.
                If Not codeType = "B" Then
                    getBinaryAndCharValue("Code B", tempBinary, chInt)
                    binaryVal &= tempBinary
                    checkValue += chInt * nCodeNumber
                    nCodeNumber += 1

                    codeType = "B"
                End If

                chValue = tempBarcodeValue.Substring(0, 1)
                tempBarcodeValue = tempBarcodeValue.Substring(1)
                ' A single character is looked up by its Code B key, e.g. "3" gives value 19 and
                ' "A" gives 33; characters outside the table abort the whole encoding with an
                ' exception.
                If Not getBinaryAndCharValue(chValue, tempBinary, chInt) Then
                    Throw New ArgumentException("The value contains a character that Code B cannot encode.", "barcodeValue")
                End If
                binaryVal &= tempBinary
                checkValue += chInt * nCodeNumber
                nCodeNumber += 1
            End If

        End While

        ' The check symbol is the weighted sum modulo 103, so it is always 0 to 102. Examples:
        ' "12" gives 105 + 12 = 117 → 14; "123" gives 374 → 65; an empty value gives 104 → 1.
        checkValue = checkValue Mod 103

        Dim strCheckValue As String
        strCheckValue = checkValue.ToString

        ' Padding to two digits makes the check value hit a numeric key such as "01" rather than a
        ' Code B character key such as "1".
        If strCheckValue.Length = 1 Then
            strCheckValue = "0" & strCheckValue
        End If

        Dim checkValueCode As String = strCheckValue
        ' Every padded check value from "00" to "102" has a numeric key in the table. The symbol
        ' value is not needed here, so charVal is omitted.
        getBinaryAndCharValue(checkValueCode, tempBinary)
        binaryVal &= tempBinary

        'append the stop mark 1100011101011 !!!
        binaryVal &= "1100011101011"

        ' Run-length encodes the modules; the table patterns begin with 1 and end with 0, so runs
        ' never join across symbol boundaries.
        barcodeSeq = convertBinaryValueToBinarySequence(binaryVal)

        Return barcodeSeq
    End Function

    ''' <summary>
    ''' Converts a string of 1s and 0s into the lengths of its runs of equal characters, written as
    ''' decimal digits one after another, e.g. "1100011101011" becomes "2331112".
    ''' </summary>
    Private Function convertBinaryValueToBinarySequence(ByVal binaryVal As String) As String
        Dim sequence As Integer = 0
        ' Starts as Chr(0), which never equals '0' or '1', so the first character always opens a
        ' new run.
        Dim seqCode As Char = Nothing
        Dim finalBarCodeSequence As String = ""

        For Each c In binaryVal
            If seqCode = c Then
                sequence += 1
            Else
                ' Skips emitting the zero count that exists before the first run has started.
                If Not sequence = 0 Then
                    finalBarCodeSequence &= sequence.ToString
                End If

                seqCode = c
                sequence = 1
            End If
        Next

        ' The last run is never closed inside the loop, so it is appended here; for empty input
        ' this yields "0".
        Return finalBarCodeSequence & sequence.ToString
    End Function

    ''' <summary>
    ''' Maps a symbol key to its 11-module pattern and its Code 128 symbol value, returning whether
    ''' the key was found. Keys are Code B characters, two- or three-digit Code C numbers, or symbol
    ''' names such as "Code C" and "Start Code B".
    ''' </summary>
    Private Function getBinaryAndCharValue(ByVal value As String, ByRef binary As String, Optional ByRef charVal As Integer = 0) As Boolean
        ' Assigning to the function name sets the default return value; only the Case Else branch
        ' changes it to False.
        getBinaryAndCharValue = True
        'May use another table to do this - now using switch case is the best option

        Select Case value
            'case " ", "00" is the same thing
            Case " ", "00"
                binary = "11011001100"
                charVal = 0
            Case "!", "01"
                binary = "11001101100"
                charVal = 1
            Case """", "02"
                binary = "11001100110"
                charVal = 2
            Case "#", "03"
                binary = "10010011000"
                charVal = 3
            Case "$", "04"
                binary = "10010001100"
                charVal = 4
            Case "%", "05"
                binary = "10001001100"
                charVal = 5
            Case "&", "06"
                binary = "10011001000"
                charVal = 6
            Case "'", "07"
                binary = "10011000100"
                charVal = 7
            Case "(", "08"
                binary = "10001100100"
                charVal = 8
            Case ")", "09"
                binary = "11001001000"
                charVal = 9
            Case "*", "10"
                binary = "11001000100"
                charVal = 10
            Case "+", "11"
                binary = "11000100100"
                charVal = 11
            Case ",", "12"
                binary = "10110011100"
                charVal = 12
            Case "-", "13"
                binary = "10011011100"
                charVal = 13
            Case ".", "14"
                binary = "10011001110"
                charVal = 14
            Case "/", "15"
                binary = "10111001100"
                charVal = 15
            Case "0", "16"
                binary = "10011101100"
                charVal = 16
            Case "1", "17"
                binary = "10011100110"
                charVal = 17
            Case "2", "18"
                binary = "11001110010"
                charVal = 18
            Case "3", "19"
                binary = "11001011100"
                charVal = 19
            Case "4", "20"
                binary = "11001001110"
                charVal = 20
            Case "5", "21"
                binary = "11011100100"
                charVal = 21
            Case "6", "22"
                binary = "11001110100"
                charVal = 22
            Case "7", "23"
                binary = "11101101110"
                charVal = 23
            Case "8", "24"
                binary = "11101001100"
                charVal = 24
            Case "9", "25"
                binary = "11100101100"
                charVal = 25
            Case ":", "26"
                binary = "11100100110"
                charVal = 26
            Case ";", "27"
                binary = "11101100100"
                charVal = 27
            Case "<", "28"
                binary = "11100110100"
                charVal = 28
            Case "=", "29"
                binary = "11100110010"
                charVal = 29
            Case ">", "30"
                binary = "11011011000"
                charVal = 30
            Case "?", "31"
                binary = "11011000110"
                charVal = 31
            Case "@", "32"
                binary = "11000110110"
                charVal = 32
            Case "A", "33"
                binary = "10100011000"
                charVal = 33
            Case "B", "34"
                binary = "10001011000"
                charVal = 34
            Case "C", "35"
                binary = "10001000110"
                charVal = 35
            Case "D", "36"
                binary = "10110001000"
                charVal = 36
            Case "E", "37"
                binary = "10001101000"
                charVal = 37
            Case "F", "38"
                binary = "10001100010"
                charVal = 38
            Case "G", "39"
                binary = "11010001000"
                charVal = 39
            Case "H", "40"
                binary = "11000101000"
                charVal = 40
            Case "I", "41"
                binary = "11000100010"
                charVal = 41
            Case "J", "42"
                binary = "10110111000"
                charVal = 42
            Case "K", "43"
                binary = "10110001110"
                charVal = 43
            Case "L", "44"
                binary = "10001101110"
                charVal = 44
            Case "M", "45"
                binary = "10111011000"
                charVal = 45
            Case "N", "46"
                binary = "10111000110"
                charVal = 46
            Case "O", "47"
                binary = "10001110110"
                charVal = 47
            Case "P", "48"
                binary = "11101110110"
                charVal = 48
            Case "Q", "49"
                binary = "11010001110"
                charVal = 49
            Case "R", "50"
                binary = "11000101110"
                charVal = 50
            Case "S", "51"
                binary = "11011101000"
                charVal = 51
            Case "T", "52"
                binary = "11011100010"
                charVal = 52
            Case "U", "53"
                binary = "11011101110"
                charVal = 53
            Case "V", "54"
                binary = "11101011000"
                charVal = 54
            Case "W", "55"
                binary = "11101000110"
                charVal = 55
            Case "X", "56"
                binary = "11100010110"
                charVal = 56
            Case "Y", "57"
                binary = "11101101000"
                charVal = 57
            Case "Z", "58"
                binary = "11101100010"
                charVal = 58
            Case "[", "59"
                binary = "11100011010"
                charVal = 59
            Case "\", "60"
                binary = "11101111010"
                charVal = 60
            Case "]", "61"
                binary = "11001000010"
                charVal = 61
            Case "^", "62"
                binary = "11110001010"
                charVal = 62
            Case "_", "63"
                binary = "10100110000"
                charVal = 63
            Case "`", "64"
                binary = "10100001100"
                charVal = 64
            Case "a", "65"
                binary = "10010110000"
                charVal = 65
            Case "b", "66"
                binary = "10010000110"
                charVal = 66
            Case "c", "67"
                binary = "10000101100"
                charVal = 67
            Case "d", "68"
                binary = "10000100110"
                charVal = 68
            Case "e", "69"
                binary = "10110010000"
                charVal = 69
            Case "f", "70"
                binary = "10110000100"
                charVal = 70
            Case "g", "71"
                binary = "10011010000"
                charVal = 71
            Case "h", "72"
                binary = "10011000010"
                charVal = 72
            Case "i", "73"
                binary = "10000110100"
                charVal = 73
            Case "j", "74"
                binary = "10000110010"
                charVal = 74
            Case "k", "75"
                binary = "11000010010"
                charVal = 75
            Case "l", "76"
                binary = "11001010000"
                charVal = 76
            Case "m", "77"
                binary = "11110111010"
                charVal = 77
            Case "n", "78"
                binary = "11000010100"
                charVal = 78
            Case "o", "79"
                binary = "10001111010"
                charVal = 79
            Case "p", "80"
                binary = "10100111100"
                charVal = 80
            Case "q", "81"
                binary = "10010111100"
                charVal = 81
            Case "r", "82"
                binary = "10010011110"
                charVal = 82
            Case "s", "83"
                binary = "10111100100"
                charVal = 83
            Case "t", "84"
                binary = "10011110100"
                charVal = 84
            Case "u", "85"
                binary = "10011110010"
                charVal = 85
            Case "v", "86"
                binary = "11110100100"
                charVal = 86
            Case "w", "87"
                binary = "11110010100"
                charVal = 87
            Case "x", "88"
                binary = "11110010010"
                charVal = 88
            Case "y", "89"
                binary = "11011011110"
                charVal = 89
            Case "z", "90"
                binary = "11011110110"
                charVal = 90
            Case "{", "91"
                binary = "11110110110"
                charVal = 91
            Case "|", "92"
                binary = "10101111000"
                charVal = 92
            Case "}", "93"
                binary = "10100011110"
                charVal = 93
            Case "~", "94"
                binary = "10001011110"
                charVal = 94
            ' Values 95 to 98 have only numeric keys, so they are reached only through a padded
            ' check value.
            Case "95"
                binary = "10111101000"
                charVal = 95
            Case "96"
                binary = "10111100010"
                charVal = 96
            Case "97"
                binary = "11110101000"
                charVal = 97
            Case "98"
                binary = "11110100010"
                charVal = 98
            ' The Code C and Code B switch symbols are reachable both by name and by the
            ' check-value keys "99" and "100".
            Case "Code C", "99"
                binary = "10111011110"
                charVal = 99
            Case "Code B", "100"
                binary = "10111101110"
                charVal = 100
            Case "Code A", "101"
                binary = "11101011110"
                charVal = 101
            Case "102"
                binary = "11110101110"
                charVal = 102
            ' Start symbols are reachable only by name; their values 103 to 105 serve only as the
            ' unweighted seed of the checksum, because a value reduced modulo 103 never reaches
            ' them.
            Case "Start Code A"
                binary = "11010000100"
                charVal = 103
            Case "Start Code B"
                binary = "11010010000"
                charVal = 104
            Case "Start Code C"
                binary = "11010011100"
                charVal = 105
            ' An unknown key returns False and leaves binary and charVal holding whatever the
            ' caller passed in.
            Case Else
                getBinaryAndCharValue = False
        End Select
    End Function

End Class
