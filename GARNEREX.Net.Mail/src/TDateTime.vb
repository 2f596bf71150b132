Namespace Global.TSSFL.Utility
    ''' <summary>Date helpers for the mail Date header and the festivals.</summary>
    Public NotInheritable Class TDateTime
        ''' <summary>RFC 5322 day name of a weekday counted from 1 = Sunday: "Sun" … "Sat".</summary>
        Public Shared Function GetEnglishWeekdayName(weekday As Integer) As String
            Return Globalization.CultureInfo.InvariantCulture.DateTimeFormat.AbbreviatedDayNames(weekday - 1)
        End Function

        ''' <summary>RFC 5322 month name of month 1 … 12: "Jan" … "Dec".</summary>
        Public Shared Function GetEnglishMonthName(month As Integer) As String
            Return Globalization.CultureInfo.InvariantCulture.DateTimeFormat.AbbreviatedMonthNames(month - 1)
        End Function

        ''' <summary>
        ''' The festival code "MM-N-W" for the date: MM the month (01 … 12), N which of that weekday
        ''' it is in the month (1 … 5), W the weekday (1 = Sunday … 7 = Saturday). Always 6
        ''' characters. For example 2026-05-10 is "05-2-1", the second Sunday of May.
        ''' </summary>
        Public Shared Function GetWeekdayOrdinal(d As Date) As String
            Return Format(d.Month, "00") & "-" & ((d.Day - 1) \ 7 + 1) & "-" & Weekday(d, FirstDayOfWeek.Sunday)
        End Function
    End Class
End Namespace
