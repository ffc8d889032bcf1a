Imports BrateNo.Common.Criteria
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.Data

Namespace DAL
Partial Public Class PartyDal

  ''' <summary>
  ''' The parties of the given documents with their addresses, filtered by the criteria: party
  ''' type, sort order, and only or all but the primary party (the first by sort order of its type
  ''' on its document). With Deliminate set, a name written "last[char]first" is turned round to
  ''' "first last".
  ''' </summary>
  Public Function GetPartiesByDocumentId(criteria As PartyCriteria) As List(Of Party)
    ' rows is kept outside the Using block, so the primary filter and name turning below run in
    ' memory after the context closes.
    Dim rows As List(Of Party)

    Using dbContext As New BrateNoDataContext(_connectionString)
      ' The address join is a left join. A party with no address still appears with a Nothing
      ' address, and a party with several addresses appears once per address.
      Dim query = From p In dbContext.PartyEntities
                  From a In dbContext.PartyAddressEntities.Where(Function(item) item.PartyId = p.PartyId).DefaultIfEmpty()
                  Where criteria.DocumentIds.Contains(p.DocumentId)
                  Select p, a

      If criteria.PartyType.HasValue Then
        Dim partyType As Integer = CInt(criteria.PartyType.Value)
        query = query.Where(Function(item) item.p.PartyType = partyType)
      End If
      ' These filters run before primaries are picked. With SortOrder 2, the party left with sort
      ' order 2 becomes the primary of its document and type.
      If criteria.SortOrder.HasValue Then
        Dim sortOrder As Integer = criteria.SortOrder.Value
        query = query.Where(Function(item) item.p.SortOrder = sortOrder)
      End If

      ' Address fields become empty strings when a party has no address.
      rows = query.OrderBy(Function(item) item.p.DocumentId).ThenBy(Function(item) item.p.PartyType).ThenBy(Function(item) item.p.SortOrder).
        ToList().
        Select(Function(item) New Party With {
          .PartyID = item.p.PartyId,
          .DocumentId = item.p.DocumentId,
          .PartyName = item.p.PartyName,
          .PartyType = CType(item.p.PartyType, Common.Enums.PartyTypes),
          .SortOrder = item.p.SortOrder,
          .AddressLine1 = If(item.a IsNot Nothing, item.a.AddressLine1, String.Empty),
          .AddressLine2 = If(item.a IsNot Nothing, item.a.AddressLine2, String.Empty),
          .City = If(item.a IsNot Nothing, item.a.City, String.Empty),
          .State = If(item.a IsNot Nothing, item.a.State, String.Empty),
          .ZipCode = If(item.a IsNot Nothing, item.a.ZipCode, String.Empty)
        }).ToList()
    End Using

    If criteria.OnlyPrimary OrElse criteria.ExcludePrimary Then
      ' Each (DocumentId, PartyType) group yields its lowest-SortOrder row. These are the same
      ' Party objects as in rows.
      Dim primaries = rows.GroupBy(Function(item) New With {Key item.DocumentId, Key item.PartyType}).
        Select(Function(group) group.OrderBy(Function(item) item.SortOrder).First()).ToList()
      ' Each row is kept when its membership in primaries equals OnlyPrimary. OnlyPrimary keeps
      ' only primaries, and ExcludePrimary alone drops them. With both set, OnlyPrimary wins.
      rows = rows.Where(Function(item) primaries.Contains(item) = criteria.OnlyPrimary).ToList()
    End If

    If criteria.Deliminate AndAlso Not String.IsNullOrEmpty(criteria.DeliminateChar) Then
      For Each party In rows.Where(Function(item) item.PartyName IsNot Nothing AndAlso item.PartyName.Contains(criteria.DeliminateChar))
        ' Only the first occurrence splits the name. With ",", "Smith, John" becomes "John Smith".
        Dim position As Integer = party.PartyName.IndexOf(criteria.DeliminateChar)
        ' Each side is trimmed, and so is the joined result, so a trailing delimiter such as
        ' "Smith," leaves just "Smith".
        party.PartyName = $"{party.PartyName.Substring(position + criteria.DeliminateChar.Length).Trim()} {party.PartyName.Substring(0, position).Trim()}".Trim()
      Next
    End If

    Return rows
  End Function

End Class
End Namespace
