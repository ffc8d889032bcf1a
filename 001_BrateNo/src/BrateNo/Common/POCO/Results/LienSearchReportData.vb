' Gathers a lien search report's data: documents, grantor and grantee parties, legals, and
' related-to and related-from documents, each list starting empty so entries can be appended
' directly.
Namespace BrateNo.Common.POCO.Results
    Public Class LienSearchReportData
        Public Property Documents As New List(Of LienSearchReportDocumentResult)
        Public Property Grantors As New List(Of Party)
        Public Property Grantees As New List(Of Party)
        Public Property Legals As New List(Of Legal)
        Public Property RelatedToDocuments As New List(Of RelatedToDocument)
        Public Property RelatedFromDocuments As New List(Of RelatedFromDocument)

    End Class
End Namespace
