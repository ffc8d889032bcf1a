' Date range and status options for the print queue, all nullable and initially Nothing.
Namespace BrateNo.Common.Criteria
    Public Class PrintQueueCriteria
        Public Property BeginDate() As Date?
        Public Property EndDate() As Date?
        Public Property Status() As Enums.PrintQueueStatuses?

    End Class
End Namespace
