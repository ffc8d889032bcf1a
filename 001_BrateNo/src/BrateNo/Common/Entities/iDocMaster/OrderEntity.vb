' Plain data record for one order holding batch, payment time and card tail.
Namespace BrateNo.Common.Entities.iDocMaster
Public Class OrderEntity
    Public Property Id As Integer

    Public Property BatchNumber As String

    Public Property PaidOn As DateTime?

    Public Property CardLast4 As String
End Class
End Namespace
