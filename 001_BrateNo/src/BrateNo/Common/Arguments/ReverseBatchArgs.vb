' Names a batch, which reversal kinds to apply, and the user ID and workstation.
Namespace BrateNo.Common.Arguments
Public Class ReverseBatchArgs

    Public Property BatchId As Int32
    Public Property ReverseReturns As Boolean
    Public Property ReverseValidations As Boolean
    Public Property UserID As Int32
    Public Property Workstation As String

End Class
End Namespace
