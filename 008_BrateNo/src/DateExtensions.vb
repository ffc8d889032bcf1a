' Finds week, month and year bounds for a date: each beginning is midnight on the period's first
' day, and each end is one second before the next beginning.
Namespace BrateNo
Module DateExtensions
    Public Function getBeginningOfWeek(source As DateTime) As DateTime
        ' DayOfWeek counts Sunday as 0, so weeks start on Sunday; a Wednesday (3) steps back three
        ' days.
        Return source.AddDays(-1 * source.DayOfWeek).Date
    End Function
    Public Function getEndOfWeek(source As DateTime) As DateTime
        Return getBeginningOfWeek(source).AddDays(7).AddSeconds(-1)
    End Function
    Public Function getBeginningOfMonth(source As DateTime) As DateTime
        Return source.AddDays(-1 * (source.Day - 1)).Date
    End Function
    Public Function getEndOfMonth(source As DateTime) As DateTime
        Return getBeginningOfMonth(source).AddMonths(1).AddSeconds(-1)
    End Function
    Public Function getBeginningOfYear(source As DateTime) As DateTime
        Dim MonthBeginning As DateTime = getBeginningOfMonth(source)
        ' March 1 steps back two months to January 1, still at midnight.
        Return MonthBeginning.AddMonths(-1 * (MonthBeginning.Month - 1))
    End Function
    Public Function getEndOfYear(source As DateTime) As DateTime
        Return getBeginningOfYear(source).AddYears(1).AddSeconds(-1)
    End Function
End Module
End Namespace
