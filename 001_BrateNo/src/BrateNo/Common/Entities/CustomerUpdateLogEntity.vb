' Plain record of one customer update: version change, success flag, details, error text,
' timestamp and who ran it, with no logic.
Namespace BrateNo.Common.Entities
Public Class CustomerUpdateLogEntity
    Public Property RecordId As Integer
    Public Property CustomerId As Integer
    Public Property FromVersion As String
    Public Property ToVersion As String
    Public Property UpdateResult As Boolean
    Public Property Details As String
    Public Property ErrorMessage As String
    Public Property Timestamp As Date
    Public Property UpdatedBy As String
End Class
End Namespace
