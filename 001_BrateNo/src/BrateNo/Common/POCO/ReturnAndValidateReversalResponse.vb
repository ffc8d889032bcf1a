' Holds the number of returns and validations reversed, and whether the reversal was cancelled.
Namespace BrateNo.Common.POCO
Public Class ReturnAndValidateReversalResponse

    Public Property ReturnsReversed As Integer
    Public Property ValidationsReversed As Integer
    Public Property WasCancelled As Boolean

End Class
End Namespace
