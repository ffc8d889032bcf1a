' Plain data holder for one document checkout record, with no behavior of its own.
Namespace BrateNo.Common.Entities
Public Class DocumentCheckoutEntity
    Public Property CheckoutID As Integer
    Public Property DocumentID As Integer?
    Public Property UserID As Integer?
    Public Property ExpiresOn As Date?
    Public Property CheckedIn As Boolean?
    Public Property ApplicationId As String
    Public Property Workstation As String
End Class
End Namespace
