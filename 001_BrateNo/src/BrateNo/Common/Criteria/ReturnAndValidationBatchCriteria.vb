' Holds a start and end date for return and validation batches.
Namespace BrateNo.Common.Criteria
Public Class ReturnAndValidationBatchCriteria
    Public Property StartDate As Date
    Public Property EndDate As Date
End Class
End Namespace
