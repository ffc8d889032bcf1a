' Holds one named group's total as a plain data record.
Namespace BrateNo.Common.POCO
    Public Class RevenueSummaryReportGroupTotal
        Public Property GroupName As String
        Public Property GroupTotal As Decimal
    End Class
End Namespace
