Imports BrateNo.Common.Entities
Imports BrateNo.Common.iDocSync
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.Data

Namespace DAL
    Partial Public Class DocumentDal

        ''' <summary>
        ''' The label of the file number field: the field label of the file number group of the
        ''' document's primary instrument, else "File Number".
        ''' </summary>
        Public Function GetFileNumberLabel(documentId As Long) As String
            ' Each lookup in this class opens its own short-lived context, so no state is shared
            ' between calls.
            Using ctx = New BrateNoDataContext(_connectionString)
                ' The inner joins yield nothing when the document has no primary instrument or
                ' that instrument has no file number group. FirstOrDefault then returns Nothing,
                ' and the default label is used. There is no ordering, so if several rows match,
                ' which one is returned is not fixed.
                Dim label = (From documentInstrument In ctx.DocumentInstrumentEntities
                             Join instrument In ctx.InstrumentEntities On documentInstrument.InstrumentId Equals instrument.InstrumentId
                             Join fileNumberGroup In ctx.FileNumberGroupEntities On instrument.FileNumberGroupId Equals fileNumberGroup.Id
                             Where documentInstrument.DocumentId = documentId AndAlso documentInstrument.IsPrimary
                             Select fileNumberGroup.FieldLabel).FirstOrDefault()
                ' Both a Nothing label and an empty label fall back to the default text.
                Return If(String.IsNullOrEmpty(label), "File Number", label)
            End Using
        End Function

        ''' <summary>
        ''' Reads the id of every document, with no filter or ordering.
        ''' </summary>
        Public Function GetAllDocumentIds() As List(Of Integer)
            Using ctx = New BrateNoDataContext(_connectionString)
                Return ctx.DocumentEntities.Select(Function(document) document.DocumentId).ToList()
            End Using
        End Function

        ''' <summary>
        ''' AsNoTracking and the disposal of the context mean changes made to these entities are not
        ''' saved unless they are attached to another context. The whole table is loaded.
        ''' </summary>
        Public Function GetAllDocuments() As List(Of DocumentEntity)
            Using ctx = New BrateNoDataContext(_connectionString)
                Return ctx.DocumentEntities.AsNoTracking().ToList()
            End Using
        End Function

        ''' <summary>
        ''' The document's consideration, 0 when it has none or no document has this id.
        ''' </summary>
        Public Function GetConsideration(documentId As Integer) As Decimal
            ' FirstOrDefault on the nullable column returns Nothing both when the row is missing
            ' and when the column is null. GetValueOrDefault turns both into 0, so callers cannot
            ' tell these cases from a real zero.
            Using ctx = New BrateNoDataContext(_connectionString)
                Return ctx.DocumentEntities.Where(Function(document) document.DocumentId = documentId).
                    Select(Function(document) document.Consideration).FirstOrDefault().GetValueOrDefault()
            End Using
        End Function

        ''' <summary>
        ''' Returns Nothing both for an unknown id and for a document without an expiration date.
        ''' </summary>
        Public Function GetExpirationDate(documentId As Integer) As Date?
            Using ctx = New BrateNoDataContext(_connectionString)
                Return ctx.DocumentEntities.Where(Function(document) document.DocumentId = documentId).
                    Select(Function(document) document.ExpirationDate).FirstOrDefault()
            End Using
        End Function

        ''' <summary>
        ''' The document's department, 0 when it has none or no document has this id.
        ''' </summary>
        Public Function GetDepartmentID(documentId As Integer) As Integer
            ' Same pattern as GetConsideration, so a missing row and a null department both give
            ' 0.
            Using ctx = New BrateNoDataContext(_connectionString)
                Return ctx.DocumentEntities.Where(Function(document) document.DocumentId = documentId).
                    Select(Function(document) document.DepartmentId).FirstOrDefault().GetValueOrDefault()
            End Using
        End Function

        ''' <summary>
        ''' The sources by name, each with its default return method.
        ''' </summary>
        Public Function GetSources() As List(Of DocumentSource)
            ' The Group Join with DefaultIfEmpty acts as a left join. A source whose
            ' DefaultReturnTypeID matches no return method is still listed, with a null method
            ' name produced in SQL.
            Using ctx = New BrateNoDataContext(_connectionString)
                Return (From source In ctx.SourceEntities
                        Group Join returnMethod In ctx.ReturnMethodEntities On source.DefaultReturnTypeID Equals returnMethod.ReturnMethodID Into foundMethods = Group
                        From returnMethod In foundMethods.DefaultIfEmpty()
                        Order By source.SourceName
                        Select New DocumentSource With {.SourceID = source.SourceID,
                                                        .SourceName = source.SourceName,
                                                        .DefaultReturnMethodID = source.DefaultReturnTypeID,
                                                        .DefaultReturnMethodName = returnMethod.ReturnMethodName}).ToList()
            End Using
        End Function

        ''' <summary>
        ''' The parties of the documents with their addresses, as the DALDADEX export writes them.
        ''' </summary>
        Public Function GetDALDADEXPartiesForExport(documentIds As List(Of Integer)) As List(Of DALDADEXParty)
            ' documentIds.Contains becomes an IN list in SQL, so an empty list returns an empty
            ' result.
            Using ctx = New BrateNoDataContext(_connectionString)
                ' This is a left join to addresses. A party with several addresses gives one row
                ' per address, and a party with none gives one row whose address is Nothing.
                Dim rows = (From party In ctx.PartyEntities
                            Where documentIds.Contains(party.DocumentId)
                            Group Join address In ctx.PartyAddressEntities On party.PartyId Equals address.PartyId Into foundAddresses = Group
                            From address In foundAddresses.DefaultIfEmpty()
                            Order By party.DocumentId, party.PartyType, party.SortOrder
                            Select party, address).ToList()
                ' This mapping runs in memory after ToList, so the missing address has to be
                ' checked explicitly. Missing address fields become empty strings, while a null
                ' column on an existing address stays Nothing.
                Return rows.Select(Function(row) New DALDADEXParty With {
                                       .DocumentID = row.party.DocumentId,
                                       .PartyId = row.party.PartyId,
                                       .Name = row.party.PartyName,
                                       .PartyName = row.party.PartyName,
                                       .PartyType = row.party.PartyType,
                                       .Sort = row.party.SortOrder,
                                       .Address1 = If(row.address Is Nothing, String.Empty, row.address.AddressLine1),
                                       .Address2 = If(row.address Is Nothing, String.Empty, row.address.AddressLine2),
                                       .City = If(row.address Is Nothing, String.Empty, row.address.City),
                                       .State = If(row.address Is Nothing, String.Empty, row.address.State),
                                       .Zip = If(row.address Is Nothing, String.Empty, row.address.ZipCode)}).ToList()
            End Using
        End Function

    End Class
End Namespace
