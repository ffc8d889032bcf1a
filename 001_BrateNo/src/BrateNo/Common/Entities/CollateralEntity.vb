' Plain collateral record whose nullable DocumentId lets an item exist without an owning document
' id.
Namespace BrateNo.Common.Entities
Public Class CollateralEntity
    Public Property CollateralId As Integer
    Public Property DocumentId As Integer?
    Public Property Year As String
    Public Property Make As String
    Public Property VIN As String
    Public Property Notes As String
End Class
End Namespace
