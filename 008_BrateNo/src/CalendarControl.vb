' Wraps a month calendar in a user control, passing its selected date range out as a start/end
' event and bolding today when loaded.
Namespace BrateNo
Public Class CalendarControl
    Public Event DateSelected(startDate As DateTime, endDate As DateTime)

    Property AllowMultiSelect() As Boolean = False

    Private Sub MainCalendar_DateSelected(sender As Object, e As DateRangeEventArgs) Handles MainCalendar.DateSelected

        ' For a single-day pick, e.End equals e.Start.
        RaiseEvent DateSelected(e.Start, e.End)

    End Sub

    Private Sub CalendarControl_Load(sender As Object, e As EventArgs) Handles Me.Load
        MainCalendar.BoldedDates = {Now}
    End Sub
End Class
End Namespace
