' Represents one recorded document for auto-index reporting. Its related-document and legal lists
' are built from the entity collections the first time they are read, then cached. GetRelativePath
' turns the record date into a year, month and day folder path.
Imports System.IO
Imports AlbeTec.Entities

Namespace AlbeTec.Reports.POCO
Public Class AutoIndexDocument
    Public Property DocumentId As Integer
    Public Property DocumentNumber As String
    Public Property DocumentDate As DateTime?
    Public Property RecordDate As DateTime?
    Public Property DateCreated As DateTime?
    Public Property Consideration As Decimal?
    Public Property Grantors As List(Of String)
    Public Property Grantees As List(Of String)

    Private _relatedDocumentsNumbers As List(Of AutoIndexRelated) = Nothing
    Public ReadOnly Property RelatedDocumentNumbers As List(Of AutoIndexRelated)
        Get
            ' The list is built once from RelatedDocuments and then reused, so RelatedDocuments
            ' must be set before the first read; later changes to it are not reflected.
            If _relatedDocumentsNumbers Is Nothing Then
                _relatedDocumentsNumbers = RelatedDocuments.Select(Function(rd) New AutoIndexRelated(rd.RelatedDocumentNumber, rd.RelatedBook, rd.RelatedPage)).ToList()
            End If

            Return _relatedDocumentsNumbers
        End Get
    End Property

    Private _legals As List(Of AutoIndexLegal) = Nothing
    Public ReadOnly Property Legals As List(Of AutoIndexLegal)
        Get
            ' Built once from RecordedLegals and cached like the related-document list, so
            ' RecordedLegals must be assigned before the first read.
            If _legals Is Nothing Then
                _legals = RecordedLegals.Select(Function(l) New AutoIndexLegal(l.LegalId, l.Block, l.Lot, l.Township, l.Range, l.Section, l.Legal, l.Notes, l.SubdivisionId, l.CityId, l.LegalCompare)).ToList()
            End If

            Return _legals
        End Get
    End Property

    Public Property EntriesFound As Integer

    Public Property RelatedDocuments As IEnumerable(Of RelatedDocumentEntity)

    Public Property RecordedLegals As IEnumerable(Of LegalEntity)

    Public Function GetRelativePath() As String

        ' Without a record date the caller gets an empty relative path instead of a dated folder.
        If RecordDate Is Nothing Then
            Return ""
        End If

        With RecordDate.Value
            ' A record date of the 5th of March gives year, then "Mar", then "05", joined by the
            ' platform's path separator; "MMM" uses the current culture's abbreviated month name.
            Return Path.Combine(.Year.ToString(), .ToString("MMM"), .ToString("dd"))
        End With
    End Function

End Class
End Namespace
