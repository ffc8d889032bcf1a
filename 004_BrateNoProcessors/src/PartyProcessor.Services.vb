Imports BrateNo.Common.Entities
Imports BrateNo.DataAccess.Data

''' <summary>
''' Saves a party's address for PartyService.
''' </summary>
Partial Public Class PartyProcessor

    ''' <summary>
    ''' Replaces the party's address, or adds it when the party has none.
    ''' </summary>
    Public Sub SavePartyAddress(partyAddress As PartyAddressEntity)
        Using context = _NewDataContext()
            Dim existing = context.PartyAddressEntities.Where(Function(a) a.PartyId = partyAddress.PartyId).ToList.FirstOrDefault
            If existing Is Nothing Then
                context.PartyAddressEntities.Add(partyAddress)
            Else
                existing.AddressLine1 = partyAddress.AddressLine1
                existing.AddressLine2 = partyAddress.AddressLine2
                existing.City = partyAddress.City
                existing.State = partyAddress.State
                existing.ZipCode = partyAddress.ZipCode
            End If
            context.SaveChanges()
        End Using
    End Sub

    ''' <summary>
    ''' A context on this processor's database; a blank connection string means the default one, as
    ''' the DAL loaders do.
    ''' </summary>
    Private Function _NewDataContext() As BrateNoDataContext
        If String.IsNullOrWhiteSpace(_connectionString) Then Return New BrateNoDataContext()
        Return New BrateNoDataContext(_connectionString)
    End Function

End Class
