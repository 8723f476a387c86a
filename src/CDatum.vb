Public Class CDatum
    ''' <summary>
    ''' Day numbers count from 1 January 1970: day 0 is that date and day 1 is 2 January 1970.
    ''' </summary>
    Private Shared referenceDate As Date = DateSerial(1970, 1, 1)
    Public Shared Function calcDaysSinceReferenceDate(ByVal d As Date) As Integer
        ' Dates before 1970 give negative counts.
        Return DateDiff(DateInterval.Day, CDatum.referenceDate, d)
    End Function

    Public Shared Function getDateFromDaysSinceReferenceDate(ByVal daysSince1970 As Integer) As Date
        Return DateAdd(DateInterval.Day, daysSince1970, CDatum.referenceDate)
    End Function

    ''' <summary>
    ''' Differentiate whether current (later) date is in same week as earlier date.
    ''' </summary>
    ''' <param name="dateEarlier">Earlier Date</param>
    ''' <param name="dateLater">Later Date</param>
    ''' <returns>True, if current date is another week than earlier date</returns>
    Public Shared Function isNewWeek(ByVal dateEarlier As Date, ByVal dateLater As Date) As Boolean
        ' WeekOfYear counts calendar week starts crossed, with Sunday as the first day by default,
        ' not 7-day spans. Saturday to the next day is a new week. A later date given first yields
        ' a negative difference and False.
        Dim weeksNumDiff = DateDiff(DateInterval.WeekOfYear, dateEarlier, dateLater)
        Return (weeksNumDiff > 0)
    End Function

    ''' <summary>
    ''' Differentiate whether current (later) date is in same month as earlier date.
    ''' </summary>
    ''' <param name="dateEarlier">Earlier Date</param>
    ''' <param name="dateLater">Later Date</param>
    ''' <returns>True, if current date is another month than earlier date</returns>
    Public Shared Function isNewMonth(ByVal dateEarlier As Date, ByVal dateLater As Date) As Boolean
        ' This counts calendar month boundaries, so 31 January to 1 February gives 1.
        Dim monthsDiff = DateDiff(DateInterval.Month, dateEarlier, dateLater)
        Return (monthsDiff > 0)
    End Function

End Class
