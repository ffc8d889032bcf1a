Imports BrateNo.Common.Core

Namespace BrateNo.Common.POCO.Results
''' <summary>
''' What saving an e-vendor with its customer gave: the validation items of both (nothing is
''' saved while there are any) and the ids saved.
''' </summary>
Public Class UpdateEVendorAndCustomerResult
    Public Property ValidationItems As New List(Of ValidationItem)
    Public Property CustomerId As Integer
    Public Property EVendorId As Integer
End Class
End Namespace
