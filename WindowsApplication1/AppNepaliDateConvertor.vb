''' <summary>
''' Converts dates between the Gregorian calendar and Bikram Sambat (BS), the calendar the Nepali
''' date fields show. BS months follow no rule for their lengths, so they come from a table of
''' the years 2000 to 2090 BS; BS 2000/01/01 was 14 April 1943. BS dates are written yyyy/MM/dd.
''' </summary>
Public Class AppNepaliDateConvertor
    ''' <summary>
    ''' yearIndex is always BS year minus FIRST_BS_YEAR, so BS 2075 reads monthDays(75).
    ''' </summary>
    Private Const FIRST_BS_YEAR As Integer = 2000
    ''' <summary>
    ''' Every conversion counts days from this date, so it must be the same day as the first month
    ''' of the table's first row.
    ''' </summary>
    Private Shared ReadOnly firstADDate As New Date(1943, 4, 14)

    ' Days in each of the 12 months of every BS year from FIRST_BS_YEAR on.
    Private Shared ReadOnly monthDays As String() = {
        "30,32,31,32,31,30,30,30,29,30,29,31",
        "31,31,32,31,31,31,30,29,30,29,30,30",
        "31,31,32,32,31,30,30,29,30,29,30,30",
        "31,32,31,32,31,30,30,30,29,29,30,31",
        "30,32,31,32,31,30,30,30,29,30,29,31",
        "31,31,32,31,31,31,30,29,30,29,30,30",
        "31,31,32,32,31,30,30,29,30,29,30,30",
        "31,32,31,32,31,30,30,30,29,29,30,31",
        "31,31,31,32,31,31,29,30,30,29,29,31",
        "31,31,32,31,31,31,30,29,30,29,30,30",
        "31,31,32,32,31,30,30,29,30,29,30,30",
        "31,32,31,32,31,30,30,30,29,29,30,31",
        "31,31,31,32,31,31,29,30,30,29,30,30",
        "31,31,32,31,31,31,30,29,30,29,30,30",
        "31,31,32,32,31,30,30,29,30,29,30,30",
        "31,32,31,32,31,30,30,30,29,29,30,31",
        "31,31,31,32,31,31,29,30,30,29,30,30",
        "31,31,32,31,31,31,30,29,30,29,30,30",
        "31,32,31,32,31,30,30,29,30,29,30,30",
        "31,32,31,32,31,30,30,30,29,30,29,31",
        "31,31,31,32,31,31,30,29,30,29,30,30",
        "31,31,32,31,31,31,30,29,30,29,30,30",
        "31,32,31,32,31,30,30,30,29,29,30,30",
        "31,32,31,32,31,30,30,30,29,30,29,31",
        "31,31,31,32,31,31,30,29,30,29,30,30",
        "31,31,32,31,31,31,30,29,30,29,30,30",
        "31,32,31,32,31,30,30,30,29,29,30,31",
        "30,32,31,32,31,30,30,30,29,30,29,31",
        "31,31,32,31,31,31,30,29,30,29,30,30",
        "31,31,32,31,32,30,30,29,30,29,30,30",
        "31,32,31,32,31,30,30,30,29,29,30,31",
        "30,32,31,32,31,30,30,30,29,30,29,31",
        "31,31,32,31,31,31,30,29,30,29,30,30",
        "31,31,32,32,31,30,30,29,30,29,30,30",
        "31,32,31,32,31,30,30,30,29,29,30,31",
        "30,32,31,32,31,31,29,30,30,29,29,31",
        "31,31,32,31,31,31,30,29,30,29,30,30",
        "31,31,32,32,31,30,30,29,30,29,30,30",
        "31,32,31,32,31,30,30,30,29,29,30,31",
        "31,31,31,32,31,31,29,30,30,29,30,30",
        "31,31,32,31,31,31,30,29,30,29,30,30",
        "31,31,32,32,31,30,30,29,30,29,30,30",
        "31,32,31,32,31,30,30,30,29,29,30,31",
        "31,31,31,32,31,31,29,30,30,29,30,30",
        "31,31,32,31,31,31,30,29,30,29,30,30",
        "31,32,31,32,31,30,30,29,30,29,30,30",
        "31,32,31,32,31,30,30,30,29,29,30,31",
        "31,31,31,32,31,31,30,29,30,29,30,30",
        "31,31,32,31,31,31,30,29,30,29,30,30",
        "31,32,31,32,31,30,30,30,29,29,30,30",
        "31,32,31,32,31,30,30,30,29,30,29,31",
        "31,31,31,32,31,31,30,29,30,29,30,30",
        "31,31,32,31,31,31,30,29,30,29,30,30",
        "31,32,31,32,31,30,30,30,29,29,30,30",
        "31,32,31,32,31,30,30,30,29,30,29,31",
        "31,31,32,31,31,31,30,29,30,29,30,30",
        "31,31,32,31,32,30,30,29,30,29,30,30",
        "31,32,31,32,31,30,30,30,29,29,30,31",
        "30,32,31,32,31,30,30,30,29,30,29,31",
        "31,31,32,31,31,31,30,29,30,29,30,30",
        "31,31,32,32,31,30,30,29,30,29,30,30",
        "31,32,31,32,31,30,30,30,29,29,30,31",
        "30,32,31,32,31,31,29,30,29,30,29,31",
        "31,31,32,31,31,31,30,29,30,29,30,30",
        "31,31,32,32,31,30,30,29,30,29,30,30",
        "31,32,31,32,31,30,30,30,29,29,30,31",
        "31,31,31,32,31,31,29,30,30,29,29,31",
        "31,31,32,31,31,31,30,29,30,29,30,30",
        "31,31,32,32,31,30,30,29,30,29,30,30",
        "31,32,31,32,31,30,30,30,29,29,30,31",
        "31,31,31,32,31,31,29,30,30,29,30,30",
        "31,31,32,31,31,31,30,29,30,29,30,30",
        "31,32,31,32,31,30,30,29,30,29,30,30",
        "31,32,31,32,31,30,30,30,29,29,30,31",
        "31,31,31,32,31,31,30,29,30,29,30,30",
        "31,31,32,31,31,31,30,29,30,29,30,30",
        "31,32,31,32,31,30,30,30,29,29,30,30",
        "31,32,31,32,31,30,30,30,29,30,29,31",
        "31,31,31,32,31,31,30,29,30,29,30,30",
        "31,31,32,31,31,31,30,29,30,29,30,30",
        "31,32,31,32,31,30,30,30,29,29,30,30",
        "31,32,31,32,31,30,30,30,29,30,29,31",
        "31,31,32,31,31,31,30,29,30,29,30,30",
        "31,31,32,31,31,31,30,29,30,29,30,30",
        "31,32,31,32,31,30,30,30,29,29,30,31",
        "30,32,31,32,31,30,30,30,29,30,29,31",
        "31,31,32,31,31,31,30,29,30,29,30,30",
        "31,31,32,31,31,31,30,30,29,30,30,30",
        "30,31,32,32,30,31,30,30,29,30,30,30",
        "30,32,31,32,31,30,30,30,29,30,30,30",
        "30,32,31,32,31,30,30,30,29,30,30,30"
    }

    ''' <summary>
    ''' The row is split again on every call. Month is 1-based, so month 1 reads index 0. A
    ''' yearIndex or month outside the table throws, so callers check ranges first.
    ''' </summary>
    Private Function daysInMonth(ByVal yearIndex As Integer, ByVal month As Integer) As Integer
        Return CInt(monthDays(yearIndex).Split(","c)(month - 1))
    End Function

    ''' <summary>
    ''' Returns the BS date of adDate as yyyy/MM/dd, or "" outside the table's years.
    ''' </summary>
    Public Function ToBS(ByVal adDate As Date) As String
        ' .Date drops the time of day, so both operands are midnights and TotalDays is a whole
        ' number; the first BS day gives 0.
        Dim days As Integer = CInt((adDate.Date - firstADDate).TotalDays)
        ' Dates before the table's first day have no BS form here.
        If days < 0 Then Return ""
        ' Months are subtracted in order until the remainder fits inside one. For example, with
        ' days = 40, month 1 of the first row has 30 (40 ≥ 30, so 10 is left), and month 2 has 32
        ' (10 < 32), giving 2000/02/11.
        For yearIndex As Integer = 0 To monthDays.Length - 1
            For month As Integer = 1 To 12
                Dim inMonth As Integer = daysInMonth(yearIndex, month)
                If days < inMonth Then
                    ' days is the 0-based offset inside the month, hence days + 1.
                    Return String.Format("{0:0000}/{1:00}/{2:00}", FIRST_BS_YEAR + yearIndex, month, days + 1)
                End If
                days -= inMonth
            Next
        Next
        ' Reached only when adDate lies past the table's last year.
        Return ""
    End Function

    ''' <summary>
    ''' Reads a BS date written as year, month and day with "/", "-" or "." between them and
    ''' returns its Gregorian date. When the text is no such date, isInvalid comes back True and
    ''' today is returned; the callers then keep the field for the date to be entered again.
    ''' </summary>
    Public Function ToAD(ByVal bsDate As String, ByRef isInvalid As Boolean) As Date
        ' Set first so that every early Return reports failure; only the end of the method clears
        ' it.
        isInvalid = True
        ' Any of the three separators splits, so "2075-1-5" and "2075.01.05" read alike. Empty
        ' text gives one part and fails the length check.
        Dim parts As String() = Trim(bsDate).Split("/"c, "-"c, "."c)
        If parts.Length <> 3 OrElse Not IsNumeric(parts(0)) OrElse Not IsNumeric(parts(1)) OrElse Not IsNumeric(parts(2)) Then Return Now.Date
        Dim yearIndex As Integer = CInt(parts(0)) - FIRST_BS_YEAR
        Dim month As Integer = CInt(parts(1))
        Dim day As Integer = CInt(parts(2))
        ' These range checks come before daysInMonth so the table is never indexed out of bounds.
        If yearIndex < 0 OrElse yearIndex >= monthDays.Length OrElse month < 1 OrElse month > 12 Then Return Now.Date
        ' The day is checked against that month's own length, so day 32 in a 31-day month is
        ' rejected.
        If day < 1 OrElse day > daysInMonth(yearIndex, month) Then Return Now.Date

        Dim days As Integer = day - 1
        ' Earlier years add all 12 months; the target year adds only months before month. For
        ' month 1 the inner loop runs from 1 to 0 and adds nothing. For 2000/02/11 this gives 10 +
        ' 30 = 40, matching the ToBS example.
        For y As Integer = 0 To yearIndex
            For m As Integer = 1 To If(y = yearIndex, month - 1, 12)
                days += daysInMonth(y, m)
            Next
        Next
        isInvalid = False
        ' AddDays returns a new Date and leaves the shared firstADDate unchanged.
        Return firstADDate.AddDays(days)
    End Function
End Class
