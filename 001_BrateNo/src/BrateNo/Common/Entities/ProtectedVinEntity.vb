' Data holder for a VIN with an optional date range, a reason and a user stamp.
Namespace BrateNo.Common.Entities
    Public Class ProtectedVinEntity
        Public Property ProtectedVinId As Integer
        Public Property Vin As String
        ''' <summary>
        ''' Every date and the user ID are nullable, so an unset value reads as Nothing.
        ''' </summary>
        Public Property StartDate As System.Nullable(Of DateTime)
        Public Property ExpirationDate As System.Nullable(Of DateTime)
        Public Property Reason As String
        Public Property UserId As System.Nullable(Of Integer)
        Public Property DateStamp As System.Nullable(Of DateTime)
    End Class
End Namespace
