Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.Data

Namespace DAL
Partial Public Class PartyDal

  ''' <summary>
  ''' The parties of the given documents for the documents grid's detail rows, in document, party
  ''' type and sort order.
  ''' </summary>
  Public Function GetPartiesByDocumentIdForDocumentsGridDetailItem(documentIds As List(Of Integer)) As List(Of DocumentsGridParty)
    Using dbContext As New BrateNoDataContext(_connectionString)
      Return (From p In dbContext.PartyEntities
              Where documentIds.Contains(p.DocumentId)
              Order By p.DocumentId, p.PartyType, p.SortOrder
              Select New DocumentsGridParty With {
                .DocumentId = p.DocumentId,
                .PartyName = p.PartyName,
                .PartyType = p.PartyType,
                .SortOrder = p.SortOrder
              }).ToList()
    End Using
  End Function

End Class
End Namespace
