Imports BrateNo.DataAccess.Data

Namespace DAL
Partial Public Class DocumentDal

#Region " SVQ purge "

    ''' <summary>
    ''' The names of the document's parties of the type (1 grantor, 2 grantee) in sort order,
    ''' joined by "; ".
    ''' </summary>
    Public Function GetPartyNamesBySVQSeq(documentId As Integer, partyType As Integer) As String
        Using context = New BrateNoDataContext(_connectionString)
            Return String.Join("; ", context.PartyEntities.Where(Function(party) party.DocumentId = documentId AndAlso party.PartyType = partyType).
                                   OrderBy(Function(party) party.SortOrder).Select(Function(party) party.PartyName).ToList())
        End Using
    End Function

    ''' <summary>
    ''' The names of the document's instruments, the primary one first, joined by "; ".
    ''' </summary>
    Public Function GetInstrumentDescriptionsBySVQSeq(documentId As Integer) As String
        Using context = New BrateNoDataContext(_connectionString)
            Return String.Join("; ", context.DocumentInstrumentEntities.Where(Function(documentInstrument) documentInstrument.DocumentId = documentId).
                                   OrderByDescending(Function(documentInstrument) documentInstrument.IsPrimary).ThenBy(Function(documentInstrument) documentInstrument.DocumentInstrumentId).
                                   Select(Function(documentInstrument) documentInstrument.InstrumentEntity.Name).ToList())
        End Using
    End Function

    ''' <summary>
    ''' The book and page of each of the document's instruments that has them ("book/page"),
    ''' the primary one first, joined by "; ".
    ''' </summary>
    Public Function GetDocketNumbers(documentId As Integer) As String
        Using context = New BrateNoDataContext(_connectionString)
            Dim dockets = context.DocumentInstrumentEntities.Where(Function(documentInstrument) documentInstrument.DocumentId = documentId).
                              OrderByDescending(Function(documentInstrument) documentInstrument.IsPrimary).ThenBy(Function(documentInstrument) documentInstrument.DocumentInstrumentId).
                              Select(Function(documentInstrument) New With {documentInstrument.Book, documentInstrument.Page}).ToList()
            Return String.Join("; ", dockets.Where(Function(docket) Not String.IsNullOrWhiteSpace(docket.Book) OrElse Not String.IsNullOrWhiteSpace(docket.Page)).
                                   Select(Function(docket) docket.Book & "/" & docket.Page))
        End Using
    End Function

    ''' <summary>
    ''' The document's legal descriptions in sort order, joined by "; ".
    ''' </summary>
    Public Function GetLegalsBySVQSeq(documentId As Integer) As String
        Using context = New BrateNoDataContext(_connectionString)
            Return String.Join("; ", context.LegalEntities.Where(Function(legal) legal.DocumentId = documentId AndAlso legal.Legal IsNot Nothing AndAlso legal.Legal <> "").
                                   OrderBy(Function(legal) legal.SortOrder).Select(Function(legal) legal.Legal).ToList())
        End Using
    End Function

#End Region

End Class
End Namespace
