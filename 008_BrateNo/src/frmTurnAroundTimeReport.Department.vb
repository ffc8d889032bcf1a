Imports BrateNo.TurnAroundSummaryByDeparmentReport

Namespace BrateNo
Partial Public Class frmTurnAroundTimeReport

    ''' <summary>
    ''' The working days from the recording day to the return day: each weekday after the first day
    ''' up to and including the last, less the office's holidays. A return on the recording day is 0.
    ''' A holiday is a fixed Month and Day, or the Week-th (5: the last) DayOfWeek (1 Sunday to 7
    ''' Saturday, as Weekday counts) of its Month.
    ''' </summary>
    Private Function GetWorkingDays(startDate As Date, endDate As Date) As Integer
        If _holidays Is Nothing Then
            Dim db As New ServerDataDC
            _holidays = db.Holidays.ToList()
        End If
        Dim days As Integer = 0
        Dim day As Date = startDate.Date.AddDays(1)
        While day <= endDate.Date
            If Weekday(day) <> vbSaturday AndAlso Weekday(day) <> vbSunday AndAlso Not _holidays.Any(Function(holiday) _IsHoliday(holiday, day)) Then
                days += 1
            End If
            day = day.AddDays(1)
        End While
        Return days
    End Function

    Private _holidays As List(Of Holiday)

    Private Shared Function _IsHoliday(holiday As Holiday, day As Date) As Boolean
        If holiday.Month.GetValueOrDefault() <> day.Month Then Return False
        If holiday.Day.HasValue AndAlso holiday.Day.Value > 0 Then
            Return holiday.Day.Value = day.Day
        End If
        If Not holiday.Week.HasValue OrElse Not holiday.DayOfWeek.HasValue OrElse Weekday(day) <> holiday.DayOfWeek.Value Then Return False
        If holiday.Week.Value >= 5 Then
            Return day.AddDays(7).Month <> day.Month
        End If
        Return (day.Day - 1) \ 7 + 1 = holiday.Week.Value
    End Function

    ''' <summary>
    ''' One row per department: its paper and electronic documents counted by working days to return
    ''' (under 5, 10, 15, 20, over 20, not returned). The compliant and not returned counts the
    ''' report shows are counted on the way.
    ''' </summary>
    Private Function GetTurnaroundByDepartmentData(summary As ReturnDepartmentSummary) As List(Of ReportData)
        iComplianceDays = Val(txtDaysAllowed.Text & String.Empty)
        iCompliantDocs = 0
        _notReturnedCount = 0
        Dim rows As New List(Of ReportData)
        If summary.documents Is Nothing Then Return rows

        For Each department In summary.documents.GroupBy(Function(document) document.Department).OrderBy(Function(grouping) grouping.Key)
            Dim row As New ReportData With {.Department = department.Key}
            For Each document In department
                Dim bucket As String
                If Not document.ReturnedDate.HasValue Then
                    bucket = "NotReturned"
                    _notReturnedCount += 1
                Else
                    Dim days As Integer = GetWorkingDays(document.RecordDateTime, document.ReturnedDate.Value)
                    If days <= iComplianceDays Then iCompliantDocs += 1
                    bucket = If(days < 5, "LessThanFive", If(days < 10, "LessThanTen", If(days < 15, "LessThanFifteen", If(days < 20, "LessThanTwenty", "OverTwenty"))))
                End If
                Dim kind As String = If(document.IsElectronic, "Electric", "Paper")
                For Each counterName As String In {kind & bucket, kind & "Total", "Total" & bucket, "TotalTotal"}
                    Dim counter = GetType(ReportData).GetProperty(counterName)
                    counter.SetValue(row, CInt(counter.GetValue(row)) + 1)
                Next
            Next
            rows.Add(row)
        Next
        Return rows
    End Function

End Class
End Namespace
