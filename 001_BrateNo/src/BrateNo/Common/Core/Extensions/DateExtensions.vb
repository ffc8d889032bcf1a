Imports System.Runtime.CompilerServices

Namespace BrateNo.Common.Core.Extensions
    ''' <summary>
    ''' Calendar bounds of a date. Weeks run Sunday to Saturday, as the day keywords of
    ''' FormatHelpers count them; every result is a date at midnight, except EndOfDay, the day's
    ''' last moment (the inclusive end of a date range).
    ''' </summary>
    Public Module DateExtensions

        <Extension()>
        Public Function BeginningOfDay(value As Date) As Date
            Return value.Date
        End Function

        <Extension()>
        Public Function EndOfDay(value As Date) As Date
            Return value.Date.AddDays(1).AddTicks(-1)
        End Function

        ''' <summary>The beginning of the day before.</summary>
        <Extension()>
        Public Function YesterdayBeginning(value As Date) As Date
            Return value.Date.AddDays(-1)
        End Function

        <Extension()>
        Public Function BeginningOfWeek(value As Date) As Date
            Return value.Date.AddDays(-CInt(value.DayOfWeek))
        End Function

        <Extension()>
        Public Function EndOfWeek(value As Date) As Date
            Return value.BeginningOfWeek().AddDays(6)
        End Function

        <Extension()>
        Public Function BeginningOfMonth(value As Date) As Date
            Return New Date(value.Year, value.Month, 1)
        End Function

        <Extension()>
        Public Function EndOfMonth(value As Date) As Date
            Return value.BeginningOfMonth().AddMonths(1).AddDays(-1)
        End Function

        <Extension()>
        Public Function BeginningOfYear(value As Date) As Date
            Return New Date(value.Year, 1, 1)
        End Function

        <Extension()>
        Public Function EndOfYear(value As Date) As Date
            Return New Date(value.Year, 12, 31)
        End Function

    End Module
End Namespace
