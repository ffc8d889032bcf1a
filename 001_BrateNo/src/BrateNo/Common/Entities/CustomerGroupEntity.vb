' Links one customer ID to one group ID, with no behaviour of its own.
Namespace BrateNo.Common.Entities
Public Class CustomerGroupEntity
    Public Property GroupID As Integer
    Public Property CustomerID As Integer
End Class
End Namespace
