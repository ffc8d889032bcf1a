' Data holder for a named holiday whose Month, Day, Week and DayOfWeek parts are each nullable, so
' any of them may be absent.
Namespace BrateNo.Common.Entities
Public Class HolidayEntity
    Public Property HolidayId As Integer
    Public Property Name As String
    Public Property Month As Nullable(Of Integer)
    Public Property Day As Nullable(Of Integer)
    Public Property Week As Nullable(Of Integer)
    ''' <summary>
    ''' Typed as Integer, not the System.DayOfWeek enum.
    ''' </summary>
    Public Property DayOfWeek As Nullable(Of Integer)
End Class
End Namespace
