' Links a row to an optional customer, an iDocProductId and a SourceId, with a feature flag.
Namespace BrateNo.Common.Entities.PriteVik
Public Class IDocProductUtilizationEntity
    Public Property RowId() As Integer
    ''' <summary>
    ''' Nullable, so a row can exist without a customer ID.
    ''' </summary>
    Public Property CustomerId() As Nullable(Of Integer)
    Public Property iDocProductId() As Integer
    Public Property SourceId() As Integer
    Public Property HasFeature() As Boolean
    Public Property IDMCustomerKey() As String


    ''' <summary>
    ''' A new instance starts with an empty key instead of Nothing.
    ''' </summary>
    Public Sub New()
        IDMCustomerKey = String.Empty
    End Sub
End Class
End Namespace
