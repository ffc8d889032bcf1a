' Pairs a customer type's integer ID with its description text.
Namespace BrateNo.Common.Entities.PriteVik
Public Class ApexCustomerTypeEntity
    Public Property CustomerTypeID() As Integer
    Public Property Description() As String
End Class
End Namespace
