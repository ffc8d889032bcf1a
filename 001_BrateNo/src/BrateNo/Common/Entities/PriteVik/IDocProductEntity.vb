' Pairs an iDocProductId with its product description text.
Namespace BrateNo.Common.Entities.PriteVik
Public Class IDocProductEntity
    Public Property iDocProductId() As Integer
    Public Property ProductDescription() As String

    ''' <summary>
    ''' A new instance reads an empty string here rather than Nothing.
    ''' </summary>
    Public Sub New()
        ProductDescription = String.Empty
    End Sub
End Class
End Namespace
