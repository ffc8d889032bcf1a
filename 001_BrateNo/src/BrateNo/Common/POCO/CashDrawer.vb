' Describes a cash drawer whose identity, for equality and hashing, rests only on CashDrawerId.
Namespace BrateNo.Common.POCO
Public Class CashDrawer
    Public Property CashDrawerId As Integer
    Public Property IsActive As Boolean
    Public Property Name As String
    Public Property Workstation As String
    Public Overrides Function Equals(obj As Object) As Boolean
        If obj Is Nothing Then Return False
        ' Name, workstation and active flag are ignored, so two drawers with the same id compare
        ' equal.
        Return DirectCast(obj, CashDrawer).CashDrawerId.Equals(Me.CashDrawerId)
    End Function
    Public Overrides Function GetHashCode() As Integer
        Return CashDrawerId.GetHashCode
    End Function
End Class
End Namespace
