' Holds five integer counts for one document number, and each count stays zero until it is
' assigned.
Namespace BrateNo.Common.POCO.DataIntegrationWizard
Public Class DocumentSortOrders
#Region "Properties"
    Public Property DocumentNumber As String
    Public Property LegalsCount As Integer
    Public Property GrantorsCount As Integer
    Public Property GranteesCount As Integer
    Public Property AssessorsCount As Integer
    Public Property RelatedDocCount As Integer
#End Region

End Class
End Namespace
