' Carries a product's ID, name, description and key as settable properties with no validation.
Namespace BrateNo.Common.Entities.PriteVik
Public Class ApexProductEntity
    Public Property ProductID() As Integer
    Public Property Name() As String
    Public Property Description() As String
    Public Property Key() As String
End Class
End Namespace
