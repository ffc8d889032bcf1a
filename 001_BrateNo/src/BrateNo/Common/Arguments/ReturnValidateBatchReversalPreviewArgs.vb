' Names a batch and which reversal kinds to include; flags default to False.
Namespace BrateNo.Common.Arguments
Public Class ReturnValidateBatchReversalPreviewArgs

    Public Property BatchId As Int32
    Public Property ReverseReturns As Boolean
    Public Property ReverseValidations As Boolean
    Public Property ReturnAll As Boolean

End Class
End Namespace
