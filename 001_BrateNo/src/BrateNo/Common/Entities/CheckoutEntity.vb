' Records a checkout of an item, identified by ItemID and ItemType, with an expiration and an
' optional user.
Namespace BrateNo.Common.Entities
Public Class CheckoutEntity
    Public Property CheckoutID As Integer
    Public Property ItemID As Integer
    Public Property ItemType As Integer
    Public Property UserId As Integer?
    Public Property Workstation As String
    Public Property Expiration As Date
    Public Property CheckedOut As Boolean
    Public Property ApplicationId As String
End Class
End Namespace
