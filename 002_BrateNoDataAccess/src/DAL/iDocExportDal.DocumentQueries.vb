Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.DataAccess.Data
Imports BrateNo.Common.iDocSync

Namespace DAL

    Partial Public Class iDocExportDal

        ''' <summary>
        ''' The documents' related documents in their sort order. A related document that is on
        ''' file (RelatedDocumentId above 0) names its department.
        ''' </summary>
        Private Function _GetRelatedDocumentsForDocument(documentIds As List(Of Integer), dbContext As BrateNoDataContext) As List(Of DocumentRelatedDocument)
            ' Both joins are left joins, so a related document whose RelatedDocumentId matches no
            ' document, or whose document has no department row, still comes back, with
            ' DepartmentName as Nothing. Rows are ordered by owning document and then by
            ' SortOrder, so each document's related documents stay together in their set order.
            Dim rows = (From related In dbContext.RelatedDocumentEntities
                        Where documentIds.Contains(related.DocumentId)
                        Group Join relatedDocument In dbContext.DocumentEntities On related.RelatedDocumentId Equals relatedDocument.DocumentId Into foundDocuments = Group
                        From relatedDocument In foundDocuments.DefaultIfEmpty()
                        Group Join department In dbContext.DepartmentEntities On relatedDocument.DepartmentId Equals department.DepartmentId Into foundDepartments = Group
                        From department In foundDepartments.DefaultIfEmpty()
                        Order By related.DocumentId, related.SortOrder
                        Select related, DepartmentName = department.DepartmentName).ToList()
            ' The mapping runs in memory on the loaded rows. FullRelease and PartialRelease are
            ' nullable, and a missing value becomes its type's default before ToString.
            ' ExistsInMelriBex rests only on the id test: an id of 0 gives RelatedDocID "0" and
            ' ExistsInMelriBex False, while 57 gives "57" and True, whether or not a department
            ' name was found.
            Return rows.Select(Function(row) New DocumentRelatedDocument With {
                                   .DocumentId = row.related.DocumentId,
                                   .PrimaryId = row.related.PrimaryId,
                                   .Number = row.related.RelatedDocumentNumber,
                                   .Book = row.related.RelatedBook,
                                   .Page = row.related.RelatedPage,
                                   .VolCert = row.related.RelatedVolCert,
                                   .FullRelease = row.related.FullRelease.GetValueOrDefault().ToString(),
                                   .PartialRelease = row.related.PartialRelease.GetValueOrDefault().ToString(),
                                   .RelatedDocID = row.related.RelatedDocumentId.ToString(),
                                   .RelatedDocDepartment = row.DepartmentName,
                                   .ExistsInMelriBex = row.related.RelatedDocumentId > 0}).ToList()
        End Function

        ''' <summary>
        ''' The documents' parties with their addresses, grantors and grantees in their sort order.
        ''' </summary>
        Private Function _GetPartiesForDocument(documentIds As List(Of Integer), dbContext As BrateNoDataContext) As List(Of DocumentParty)
            ' Addresses are left-joined, so a party without an address is still returned, and a
            ' party with two address rows comes back twice, once per address. Ordering by
            ' PartyType before SortOrder groups each document's parties by the stored party type
            ' number and keeps their order within each type.
            Dim rows = (From party In dbContext.PartyEntities
                        Where documentIds.Contains(party.DocumentId)
                        Group Join address In dbContext.PartyAddressEntities On party.PartyId Equals address.PartyId Into foundAddresses = Group
                        From address In foundAddresses.DefaultIfEmpty()
                        Order By party.DocumentId, party.PartyType, party.SortOrder
                        Select party, address).ToList()
            ' Type is the PartyTypes name of the stored number; a number the enum does not define
            ' comes out as its digits. When no address was joined, every address field is an empty
            ' string rather than Nothing.
            Return rows.Select(Function(row) New DocumentParty With {
                                   .DocumentID = row.party.DocumentId,
                                   .PartyId = row.party.PartyId,
                                   .PartyName = row.party.PartyName,
                                   .Type = CType(row.party.PartyType, PartyTypes).ToString(),
                                   .Sort = row.party.SortOrder.ToString(),
                                   .AddressLine1 = If(row.address Is Nothing, String.Empty, row.address.AddressLine1),
                                   .AddressLine2 = If(row.address Is Nothing, String.Empty, row.address.AddressLine2),
                                   .City = If(row.address Is Nothing, String.Empty, row.address.City),
                                   .State = If(row.address Is Nothing, String.Empty, row.address.State),
                                   .ZipCode = If(row.address Is Nothing, String.Empty, row.address.ZipCode)}).ToList()
        End Function

        ''' <summary>
        ''' The custom fields of the document's field group, each with the document's value.
        ''' </summary>
        Private Function _GetCustomFieldsForDocument(documentId As Integer, dbContext As BrateNoDataContext) As DocumentCustomFields
            ' Field definitions and values come from the batch query, run here for this one
            ' document, so the single and batch paths map fields the same way.
            Dim fields = _GetCustomFieldInformationForDocuments(New List(Of Integer) From {documentId}, dbContext)
            ' The group comes from the field of the first value found. A document with no custom
            ' field values finds no group id here.
            Dim groupId = (From value In dbContext.CustomFieldValueEntities
                           Join field In dbContext.CustomFieldEntities On value.FieldId Equals field.FieldId
                           Where value.DocumentId = documentId
                           Select field.FieldGroupId).FirstOrDefault()
            ' When no group matches, GroupName and TabName below are empty strings, while Fields
            ' keeps whatever the batch query returned.
            Dim fieldGroup = dbContext.CustomFieldGroupEntities.FirstOrDefault(Function(item) item.FieldGroupID = groupId)
            Return New DocumentCustomFields With {.Fields = fields,
                                                  .GroupName = If(fieldGroup Is Nothing, String.Empty, fieldGroup.GroupName),
                                                  .TabName = If(fieldGroup Is Nothing, String.Empty, fieldGroup.TabName)}
        End Function

        ''' <summary>
        ''' The custom field values the documents hold, with each field's definition.
        ''' </summary>
        Private Function _GetCustomFieldInformationForDocuments(documentIds As List(Of Integer), dbContext As BrateNoDataContext) As List(Of DocumentCustomFieldsField)
            ' The inner join drops values whose field definition is missing. Rows are ordered by
            ' document and then by the field's SortOrder, so callers get each document's fields in
            ' display order.
            Dim rows = (From value In dbContext.CustomFieldValueEntities
                        Join field In dbContext.CustomFieldEntities On value.FieldId Equals field.FieldId
                        Where documentIds.Contains(value.DocumentId.Value)
                        Order By value.DocumentId, field.SortOrder
                        Select value, field).ToList()
            ' Nullable ids become 0 when absent. MaxLength and SortOrder are turned into text for
            ' the export model.
            Return rows.Select(Function(row) New DocumentCustomFieldsField With {
                                   .DocumentId = row.value.DocumentId.GetValueOrDefault(),
                                   .FieldGroupId = row.field.FieldGroupId.GetValueOrDefault(),
                                   .Name = row.field.FieldName,
                                   .Type = row.field.FieldType,
                                   .Max = row.field.MaxLength.ToString(),
                                   .List = row.field.ListValues,
                                   .Sort = row.field.SortOrder.ToString(),
                                   .FieldValue = row.value.FieldValue}).ToList()
        End Function

        ''' <summary>
        ''' One total a document: the sum of the charges of its receipt items.
        ''' </summary>
        Private Function _GetFeesForDocuments(documentIds As List(Of Integer), dbContext As BrateNoDataContext) As List(Of DocumentFees)
            ' Grouping and summing run in the database, with one row for each document that has
            ' receipt items; a document with none gets no entry, not a zero total. SQL SUM skips
            ' null charges, and a group whose charges are all null sums to null.
            Dim rows = (From item In dbContext.ReceiptItemEntities
                        Where documentIds.Contains(item.DocumentId.Value)
                        Group item By item.DocumentId Into documentItems = Group
                        Select DocumentId, Total = documentItems.Sum(Function(receiptItem) receiptItem.ChargeTotal)).ToList()
            ' A null total is written as 0. The "0.00" format always gives two decimals in the
            ' current culture: charges of 10 and 2.5 give "12.50".
            Return rows.Select(Function(row) New DocumentFees With {.DocumentId = row.DocumentId.GetValueOrDefault(),
                                                                   .Total = row.Total.GetValueOrDefault().ToString("0.00")}).ToList()
        End Function

        ''' <summary>
        ''' The documents' legals in their sort order, with city and subdivision names.
        ''' </summary>
        Private Function _GetLegalsForDocuments(documentIds As List(Of Integer), dbContext As BrateNoDataContext) As List(Of DocumentLegal)
            ' Include loads each legal's city and subdivision in the same query, so the projection
            ' below, which runs after ToList, reads them from memory. Ordering by document and
            ' SortOrder keeps each document's legals together and in order.
            Dim rows = (From legal In dbContext.LegalEntities.Include("CityEntity").Include("SubdivisionEntity")
                        Where documentIds.Contains(legal.DocumentId.Value)
                        Order By legal.DocumentId, legal.SortOrder
                        Select legal).ToList()
            ' A legal without a city or subdivision gets an empty name. The nullable numbers
            ' AbstractNumber, LegalCompare and Page become empty strings, not "0", while SortOrder
            ' falls back to 0 when it has no value.
            Return rows.Select(Function(legal) New DocumentLegal With {
                                   .DocumentID = legal.DocumentId.GetValueOrDefault(),
                                   .LegalId = legal.LegalId,
                                   .SortOrder = legal.SortOrder.GetValueOrDefault(),
                                   .CityId = legal.CityId,
                                   .CityName = If(legal.CityEntity Is Nothing, String.Empty, legal.CityEntity.CityName),
                                   .SubdivisionId = legal.SubdivisionId,
                                   .SubdivisionName = If(legal.SubdivisionEntity Is Nothing, String.Empty, legal.SubdivisionEntity.Name),
                                   .Lot = legal.Lot,
                                   .Block = legal.Block,
                                   .Township = legal.Township,
                                   .Range = legal.Range,
                                   .Section = legal.Section,
                                   .Legal = legal.Legal,
                                   .Notes = legal.Notes,
                                   .AbstractNumber = If(legal.AbstractNumber.HasValue, legal.AbstractNumber.ToString(), String.Empty),
                                   .SurveyName = legal.SurveyName,
                                   .LegalCompare = If(legal.LegalCompare.HasValue, legal.LegalCompare.ToString(), String.Empty),
                                   .Page = If(legal.Page.HasValue, legal.Page.ToString(), String.Empty)}).ToList()
        End Function

        ''' <summary>
        ''' The documents' images in page order, private when their image type is.
        ''' </summary>
        Private Function _GetImagesForDocuments(documentIds As List(Of Integer)) As List(Of DocumentImage)
            ' Unlike its sibling queries, this one opens and disposes its own context. ToList runs
            ' inside the Using, so the rows are loaded before the context closes.
            Using dbContext As New BrateNoDataContext(_connectionString)
                ' The image type is left-joined, so an image with no matching type still comes
                ' back and counts as not private.
                Dim rows = (From image In dbContext.ImageEntities
                            Where documentIds.Contains(image.DocumentId.Value)
                            Group Join imageType In dbContext.ImageTypeEntities On image.ImageTypeId Equals imageType.ImageTypeId Into foundTypes = Group
                            From imageType In foundTypes.DefaultIfEmpty()
                            Order By image.DocumentId, image.PageNumber
                            Select image, IsPrivate = If(imageType Is Nothing, False, imageType.IsPrivate)).ToList()
                ' Page and IsPrivate become text: an image with no page number gives an empty
                ' Page, and IsPrivate is "True" or "False".
                Return rows.Select(Function(row) New DocumentImage With {
                                       .DocumentId = row.image.DocumentId.GetValueOrDefault(),
                                       .ImageId = row.image.ImageId,
                                       .ImageTypeId = row.image.ImageTypeId.GetValueOrDefault(),
                                       .Filename = row.image.Filename,
                                       .RelativePath = row.image.RelativePath,
                                       .Page = row.image.PageNumber.ToString(),
                                       .IsPrivate = row.IsPrivate.ToString(),
                                       .LastModified = row.image.LastModified}).ToList()
            End Using
        End Function

        ''' <summary>
        ''' The document's images whose image type is exported, in page order. A context passed
        ''' in stays open.
        ''' </summary>
        Public Function GetDocumentImagesForExport(documentId As Integer, Optional outsideContext As BrateNoDataContext = Nothing) As List(Of Common.POCO.DocumentImage)
            ' Only a context this method creates is disposed here. A caller that passes its own
            ' context keeps ownership of it, and this read shares that context.
            If outsideContext Is Nothing Then
                Using ctx As New BrateNoDataContext(_connectionString)
                    Return _GetDocumentImagesForExport(documentId, ctx)
                End Using
            Else
                Return _GetDocumentImagesForExport(documentId, outsideContext)
            End If
        End Function

        ''' <summary>
        ''' The inner join leaves out images that have no matching image type, and only types with
        ''' ExportToiDoc set pass. The projection is built inside the query, so only these columns
        ''' are read, and a missing page number becomes 0. ToList runs before any Using around the
        ''' call ends.
        ''' </summary>
        Private Function _GetDocumentImagesForExport(documentId As Integer, dbContext As BrateNoDataContext) As List(Of Common.POCO.DocumentImage)
            Return (From image In dbContext.ImageEntities
                    Join imageType In dbContext.ImageTypeEntities On image.ImageTypeId Equals imageType.ImageTypeId
                    Where image.DocumentId = documentId AndAlso imageType.ExportToiDoc
                    Order By image.PageNumber
                    Select New Common.POCO.DocumentImage With {
                        .DocumentId = documentId,
                        .FileName = image.Filename,
                        .ImagePath = image.RelativePath,
                        .PageNumber = If(image.PageNumber, 0),
                        .IsPrivate = imageType.IsPrivate,
                        .LastModifiedDate = image.LastModified}).ToList()
        End Function

    End Class

End Namespace
