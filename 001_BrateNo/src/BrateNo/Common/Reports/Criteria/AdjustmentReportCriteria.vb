' Holds the optional filters for an adjustment report: a date range, a receipt number range, a
' cash drawer and a user.
Namespace BrateNo.Common.Reports.Criteria
Public Class AdjustmentReportCriteria
    Public Property BeginDate As Date?
    Public Property CashDrawerFilter As Integer?
    Public Property EndDate As Date?
    Public Property ReceiptNumberRangeBegin As String
    Public Property ReceiptNumberRangeEnd As String
    Public Property UserIdFilter As Integer?
End Class
End Namespace
