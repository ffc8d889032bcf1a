' Holds one document's auto-index data for reports. Related document numbers and legal
' descriptions are built lazily from the RelatedDocuments and RecordedLegals entity collections on
' first read, then cached in private fields. Those collections must be set before either list is
' read. GetRelativePath turns the record date into a year, month and day folder path.
Imports System.IO
Imports BrateNo.Common.Entities

Namespace BrateNo.Common.Reports.POCO
Public Class AutoIndexDocument

    Public Property DocumentId As Integer
    Public Property DocumentNumber As String
    Public Property DocumentDate As Date?
    Public Property RecordDate As Date?
    Public Property DateCreated As Date?

    Public Property Consideration As Decimal?
    Public Property Grantors As List(Of String)
    Public Property Grantees As List(Of String)

    Public ReadOnly Property RelatedDocumentNumbers As List(Of AutoIndexRelated)
        Get
            ' Built once and then cached. The cache is never reset, so assigning RelatedDocuments
            ' later has no effect, and LINQ Select throws if RelatedDocuments is Nothing here.
            If _relatedDocumentsNumbers Is Nothing Then
                _relatedDocumentsNumbers = RelatedDocuments.Select(
                    Function(rd)
                        Return New AutoIndexRelated(
                            rd.RelatedDocumentNumber, rd.RelatedBook, rd.RelatedPage)
                    End Function).ToList
            End If
            Return _relatedDocumentsNumbers
        End Get
    End Property

    Public ReadOnly Property Legals As List(Of AutoIndexLegal)
        Get
            ' Same one-time caching as above, over RecordedLegals.
            If _legals Is Nothing Then
                _legals = RecordedLegals.Select(
                    Function(l)
                        Return New AutoIndexLegal(
                            l.LegalId, l.Block, l.Lot, l.Township, l.Range,
                            l.Section, l.Legal, l.Notes, l.SubdivisionId,
                            l.CityId, l.LegalCompare)
                    End Function).ToList
            End If
            Return _legals
        End Get
    End Property

    Public Property EntriesFound As Integer
    Public Property RelatedDocuments As IEnumerable(Of RelatedDocumentEntity)
    Public Property RecordedLegals As IEnumerable(Of LegalEntity)

    Public Function GetRelativePath() As String
        ' Both dates must be present even though only RecordDate feeds the path; otherwise the
        ' result is empty.
        If DateCreated.HasValue AndAlso RecordDate.HasValue Then
            Dim rd As Date? = RecordDate
            ' The month name depends on the current culture. For example, the fifth of March under
            ' an English culture gives year, "Mar" and "05", joined with the platform's separator.
            Return Path.Combine(rd.Value.Year.ToString, rd.Value.ToString("MMM"), rd.Value.ToString("dd"))
        End If
        Return ""
    End Function


    Private _relatedDocumentsNumbers As List(Of AutoIndexRelated) = Nothing
    Private _legals As List(Of AutoIndexLegal) = Nothing
End Class
End Namespace
