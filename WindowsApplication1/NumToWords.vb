''' <summary>
''' Writes a number in English words with the Indian grouping (crore, lakh, thousand, hundred).
''' </summary>
Public Class NumToWords
    Private ones As String() = {"Zero", "One", "Two", "Three", "Four", "Five", "Six", "Seven", "Eight", "Nine", "Ten",
                                "Eleven", "Twelve", "Thirteen", "Fourteen", "Fifteen", "Sixteen", "Seventeen", "Eighteen", "Nineteen"}
    Private tens As String() = {"", "", "Twenty", "Thirty", "Forty", "Fifty", "Sixty", "Seventy", "Eighty", "Ninety"}

    ''' <summary>
    ''' "1234567.50" gives "Twelve Lakh Thirty Four Thousand Five Hundred Sixty Seven and Fifty
    ''' Paise"; the paise, rounded to two places, are written only when there are some.
    ''' </summary>
    Public Function ConvertNumberToIND(ByVal number As String) As String
        Dim amount As Decimal = Math.Round(Math.Abs(CDec(number)), 2)
        Dim rupees As Long = CLng(Math.Truncate(amount))
        Dim paise As Integer = CInt((amount - rupees) * 100)
        Dim words As String = IIf(rupees = 0, ones(0), inWords(rupees))
        If paise > 0 Then words &= " and " & inWords(paise) & " Paise"
        Return words
    End Function

    Private Function inWords(ByVal n As Long) As String
        If n = 0 Then Return ""
        If n < 20 Then Return ones(n)
        If n < 100 Then Return Trim(tens(n \ 10) & " " & inWords(n Mod 10))
        If n < 1000 Then Return Trim(ones(n \ 100) & " Hundred " & inWords(n Mod 100))
        If n < 100000 Then Return Trim(inWords(n \ 1000) & " Thousand " & inWords(n Mod 1000))
        If n < 10000000 Then Return Trim(inWords(n \ 100000) & " Lakh " & inWords(n Mod 100000))
        Return Trim(inWords(n \ 10000000) & " Crore " & inWords(n Mod 10000000))
    End Function
End Class
