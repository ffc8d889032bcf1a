' Finds the sort-order record for a document number in the shared _documentSorts collection,
' creating and storing a new one on a miss so later calls for that number get the same object.
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports BrateNo.Common.Anonymization
Imports BrateNo.Common.Cache
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.DatabaseDefinitions.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Exceptions
Imports BrateNo.Common.Extensions
Imports BrateNo.Common.Helper
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.DataIntegrationWizard
Imports BrateNo.Common.POCO.DejaVu

Partial Public Class DataIntegrationProcessor

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.IncorrectlyExecuted)>
    Private Function _GetSortOrders(documentNumber As String) As DocumentSortOrders

        ' SingleOrDefault throws if two entries share the number; adding only on a miss keeps
        ' entries added here unique.
        Dim sortInfo = _documentSorts.SingleOrDefault(Function(b) b.DocumentNumber = documentNumber)
        If sortInfo Is Nothing Then
            sortInfo = New DocumentSortOrders() With {
                .DocumentNumber = documentNumber}
            _documentSorts.Add(sortInfo)
        End If
        Return sortInfo
    End Function

End Class
