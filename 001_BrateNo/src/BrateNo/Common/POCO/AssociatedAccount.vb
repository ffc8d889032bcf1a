Namespace BrateNo.Common.POCO
''' <summary>
''' A revenue account and the id of the object (account group) it belongs to.
''' </summary>
Public Class AssociatedAccount
    Public Property AssociatedObjectId As Integer?
    Public Property AccountId As Integer
    Public Property AccountName As String
    Public Property AccountNumber As String
End Class
End Namespace
