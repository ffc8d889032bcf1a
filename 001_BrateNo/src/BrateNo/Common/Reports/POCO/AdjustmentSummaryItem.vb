' Pairs an adjustment type with one decimal total for a summary row.
Namespace BrateNo.Common.Reports.POCO
Public Class AdjustmentSummaryItem

    Public Property AdjustmentType As String
    Public Property Total As Decimal

End Class
End Namespace
