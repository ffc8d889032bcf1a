' Bundles the collections a search-results subreport draws on, each created as an empty list so
' readers can iterate without a null check.
Namespace AlbeTec.POCO.Results
    Public Class SearchResultsSubreportDataResults
        Public Property Legals As List(Of Legal) = New List(Of Legal)
        ''' <summary>
        ''' Parties are split four ways, with primary and non-primary grantors and grantees each in
        ''' a separate list.
        ''' </summary>
        Public Property NonPrimaryGrantors As List(Of Party) = New List(Of Party)
        Public Property NonPrimaryGrantees As List(Of Party) = New List(Of Party)
        Public Property PrimaryGrantors As List(Of Party) = New List(Of Party)
        Public Property PrimaryGrantees As List(Of Party) = New List(Of Party)
        Public Property AssessorNumbers As List(Of AssessorNumber) = New List(Of AssessorNumber)
        Public Property CustomFieldValues As List(Of CustomFieldResult) = New List(Of CustomFieldResult)
        ''' <summary>
        ''' Related documents are kept in two lists, one for each direction, to and from.
        ''' </summary>
        Public Property RelatedToDocuments As List(Of RelatedToDocument) = New List(Of RelatedToDocument)
        Public Property RelatedFromDocuments As List(Of RelatedFromDocument) = New List(Of RelatedFromDocument)
    End Class
End Namespace
