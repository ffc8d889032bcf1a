Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.POCO.Results
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.Common.Query
Imports BrateNo.Common
Imports BrateNo.DataAccess.Data

''' <summary>
''' The document lookups DocumentService hands on that the other pieces of this class lack:
''' check-in, documents by id, the search drop-downs, the DALDADEX export selection, pages and
''' the document's user.
''' </summary>
Partial Public Class MelriBexcessor

    ''' <summary>
    ''' Checks in the user's open check-outs of the document; False when there was none.
    ''' </summary>
    Public Function CheckInDocument(documentId As Integer, userID As Integer) As Boolean
        ' Loads every open check-out of this user on this document into memory, flags each one
        ' checked in, and writes them all with a single SaveChanges. The count comes from that
        ' loaded list, so it tells whether any row changed. With no match, SaveChanges has nothing
        ' to write and the result is False.
        Using context = _NewDataContext()
            ' ToList materializes the rows as tracked entities, so the loop's changes are what
            ' SaveChanges writes back.
            Dim checkouts = context.DocumentCheckoutEntities.Where(Function(c) c.DocumentID = documentId AndAlso c.UserID = userID AndAlso Not c.CheckedIn).ToList
            For Each checkout In checkouts
                checkout.CheckedIn = True
            Next
            context.SaveChanges()
            Return checkouts.Count > 0
        End Using
    End Function

    Public Function GetDocuments(documentIds As List(Of Integer)) As List(Of DocumentEntity)
        Using context = _NewDataContext()
            ' Contains becomes an IN list. An id with no document simply gives no entity, and a
            ' repeated id gives one entity. There is no OrderBy, so the result does not follow the
            ' order of documentIds.
            Return context.DocumentEntities.Where(Function(d) documentIds.Contains(d.DocumentId)).ToList
        End Using
    End Function

    ''' <summary>
    ''' The documents' primary instruments narrowed by the search form's filters; 0 or blank means
    ''' no filter.
    ''' </summary>
    Private Function _SearchDocumentInstruments(context As BrateNoDataContext, departmentFilters As List(Of Integer), instrumentId As Integer, instrumentGroupId As Integer, bookTypeId As Integer, bookFilter As String, volCertFilter As String) As IQueryable(Of DocumentInstrumentEntity)
        ' Only instrument rows flagged IsPrimary are searched. The filters below each add an AND
        ' to this query. Nothing runs until the caller enumerates it, so callers must use the
        ' result while their context is still open, as the three GetXForSearch methods do inside
        ' their Using blocks.
        Dim query = From di In context.DocumentInstrumentEntities Where di.IsPrimary Select di
        If departmentFilters IsNot Nothing AndAlso departmentFilters.Count > 0 Then
            ' The department lives on the document, so the join reaches it. A Nothing or empty
            ' list leaves every department in.
            query = From di In query Join d In context.DocumentEntities On di.DocumentId Equals d.DocumentId
                    Where departmentFilters.Contains(d.DepartmentId) Select di
        End If
        If instrumentId > 0 Then query = query.Where(Function(di) di.InstrumentId = instrumentId)
        If instrumentGroupId > 0 Then
            ' The Any becomes an EXISTS test: the row passes when its instrument is listed in the
            ' chosen instrument group.
            query = From di In query
                    Where context.InstrumentGroupInstrumentEntities.Any(Function(g) g.InstrumentGroupId = instrumentGroupId AndAlso g.InstrumentId = di.InstrumentId)
                    Select di
        End If
        If bookTypeId > 0 Then
            ' The book type is stored on the instrument, not on the document instrument row, so
            ' this filter needs the join.
            query = From di In query Join i In context.InstrumentEntities On di.InstrumentId Equals i.InstrumentId
                    Where i.BookTypeId = bookTypeId Select di
        End If
        ' Book and VolCert must match exactly. Whitespace-only text counts as no filter.
        If Not String.IsNullOrWhiteSpace(bookFilter) Then query = query.Where(Function(di) di.Book = bookFilter)
        If Not String.IsNullOrWhiteSpace(volCertFilter) Then query = query.Where(Function(di) di.VolCert = volCertFilter)
        Return query
    End Function

    Private Function _SortedSearchValues(values As List(Of String), includeAdditionalItemFirst As Boolean, additionalItemText As String) As List(Of String)
        ' Blank values are dropped and duplicates are removed. The values are then ordered by
        ' their text right-aligned to 20 characters, so shorter values come first and digit
        ' strings sort by value: "9", "10", "100" stay in that order, where a plain text sort
        ' gives "10", "100", "9". PadLeft never shortens a value, so values over 20 characters
        ' compare as plain text.
        Dim result = values.Where(Function(v) Not String.IsNullOrWhiteSpace(v)).Distinct.OrderBy(Function(v) v.PadLeft(20)).ToList
        ' The extra item, such as an "all" entry, is inserted after sorting so it always stays at
        ' index 0. It goes in as given, even when it is blank.
        If includeAdditionalItemFirst Then result.Insert(0, additionalItemText)
        Return result
    End Function

    Public Function GetBooksForSearch(departmentFilters As List(Of Integer), instrumentId As Integer, instrumentGroupId As Integer, bookTypeId As Integer, volCertFilter As String, includeAdditionalItemFirst As Boolean, additionalItemText As String) As List(Of String)
        Using context = _NewDataContext()
            ' Nothing is passed for the book filter, so the book list is narrowed by every other
            ' choice on the form but never by a book already picked.
            Dim books = _SearchDocumentInstruments(context, departmentFilters, instrumentId, instrumentGroupId, bookTypeId, Nothing, volCertFilter).Select(Function(di) di.Book).Distinct.ToList
            Return _SortedSearchValues(books, includeAdditionalItemFirst, additionalItemText)
        End Using
    End Function

    Public Function GetVolCertsForSearch(departmentFilters As List(Of Integer), instrumentIdFilter As Integer, instrumentGroupIdFilter As Integer, bookTypeFilter As Integer, includeAdditionalItemFirst As Boolean, additionalItemText As String) As List(Of String)
        Using context = _NewDataContext()
            ' The VolCert list is narrowed by neither a book nor a VolCert, only by department,
            ' instrument, group and book type.
            Dim volCerts = _SearchDocumentInstruments(context, departmentFilters, instrumentIdFilter, instrumentGroupIdFilter, bookTypeFilter, Nothing, Nothing).Select(Function(di) di.VolCert).Distinct.ToList
            Return _SortedSearchValues(volCerts, includeAdditionalItemFirst, additionalItemText)
        End Using
    End Function

    Public Function GetPagesForSearch(departmentFilters As List(Of Integer), instrumentId As Integer, instrumentGroupId As Integer, bookTypeId As Integer, bookFilter As String, volCertFilter As String, includeAdditionalItemFirst As Boolean, additionalItemText As String) As List(Of String)
        Using context = _NewDataContext()
            ' Pages are narrowed by every filter, book and VolCert included, because a page only
            ' means something within a book.
            Dim pages = _SearchDocumentInstruments(context, departmentFilters, instrumentId, instrumentGroupId, bookTypeId, bookFilter, volCertFilter).Select(Function(di) di.Page).Distinct.ToList
            Return _SortedSearchValues(pages, includeAdditionalItemFirst, additionalItemText)
        End Using
    End Function

    ''' <summary>
    ''' Without the right to see protected information, documents of a protected instrument are
    ''' left out.
    ''' </summary>
    Public Function GetClassesForDocuments(documentIds As List(Of Integer), canViewProtectedInformation As Boolean) As List(Of BrateNo.Common.iDocSync.DocumentClass)
        ' When the user may see protected information, the caller's own list goes to the DAL
        ' unchanged, duplicates and all.
        Dim allowedIds As List(Of Integer) = documentIds
        If Not canViewProtectedInformation Then
            Using context = _NewDataContext()
                ' There is no IsPrimary test here, so a document is held back when any of its
                ' instruments is protected, not only its primary one.
                Dim protectedIds = (From di In context.DocumentInstrumentEntities
                                    Join i In context.InstrumentEntities On di.InstrumentId Equals i.InstrumentId
                                    Where documentIds.Contains(di.DocumentId) AndAlso i.IsProtected
                                    Select di.DocumentId).ToList
                ' Except also removes duplicates. On this path, a document id listed twice reaches
                ' the DAL once.
                allowedIds = documentIds.Except(protectedIds).ToList
            End Using
        End If
        Return _idocSyncDal.Value.GetClassesForDocuments(allowedIds)
    End Function

    Public Function GetDocumentEntityWithChildren(documentId As Integer) As DocumentEntity
        Return _documentDal.Value.GetDocumentEntityWithChildren(documentId, True)
    End Function

    ''' <summary>
    ''' The e-package the document came in with; 0 when it was not e-recorded.
    ''' </summary>
    Public Function GetEPackageIDFromDocumentId(documentId As Integer) As Long
        Using context = _NewDataContext()
            ' A document with no e-package row gives the Long default 0. With several rows, the
            ' first one the database returns wins, because there is no ordering.
            Return context.EPackageDocumentEntities.Where(Function(e) e.DocumentID = documentId).Select(Function(e) e.EPackageID).ToList.FirstOrDefault
        End Using
    End Function

    Public Function GetRecordDateTimeExcludingReceiptId(recordDate As Date, receiptId As Integer) As Date?
        Return _documentDal.Value.GetRecordDateTimeExcludingReceiptId(recordDate, receiptId)
    End Function

    ''' <summary>
    ''' Documents of the departments marked for DALDADEX: all of them, those changed (or logged)
    ''' since DALDADEXExportStartDate, or those changed within the range; the documents they relate
    ''' to and from go in RelatedDocumentIds.
    ''' </summary>
    Public Function GetDocumentIdsForDALDADEXExport(criteria As GetDocumentIdsCriteria) As DALDADEXExportGetDocumentIdsResult
        Dim result As New DALDADEXExportGetDocumentIdsResult
        Using context = _NewDataContext()
            ' The departments flagged ExportToDALDADEX are loaded first. DepartmentFilter then
            ' narrows that list in memory, so a filter naming an unflagged department leaves the
            ' list empty and no document is exported.
            Dim departmentIds = context.DepartmentEntities.Where(Function(d) d.ExportToDALDADEX).Select(Function(d) d.DepartmentId).ToList
            If criteria.DepartmentFilter.HasValue Then departmentIds = departmentIds.Where(Function(id) id = criteria.DepartmentFilter.Value).ToList
            ' This stays a query: the department list becomes an IN clause in both the changed and
            ' logged queries below.
            Dim documents = context.DocumentEntities.Where(Function(d) departmentIds.Contains(d.DepartmentId))
            Dim fromDate As Date? = Nothing
            Dim toDate As Date? = Nothing
            ' A range takes precedence over the from-date mode. When neither flag is set, both
            ' bounds stay Nothing and the Else branch exports every document of the departments.
            If criteria.ShouldQueryByRange Then
                fromDate = criteria.RangeStartDate
                toDate = criteria.RangeEndDate
            ElseIf criteria.ShouldQueryFromDate Then
                fromDate = criteria.DALDADEXExportStartDate
            End If
            If fromDate.HasValue OrElse toDate.HasValue Then
                ' A missing bound becomes Date.MinValue or Date.MaxValue, so one inclusive
                ' comparison pair serves both modes. A start date S with no end date becomes the
                ' window S through Date.MaxValue.
                Dim lowest As Date = If(fromDate, Date.MinValue)
                Dim highest As Date = If(toDate, Date.MaxValue)
                ' A document counts as changed when either its last-modified time or its creation
                ' time falls inside the window, bounds included.
                Dim changed = documents.Where(Function(d) (d.LastModifiedDateTime >= lowest AndAlso d.LastModifiedDateTime <= highest) OrElse
                                                          (d.CreateDateTime >= lowest AndAlso d.CreateDateTime <= highest)).Select(Function(d) d.DocumentId)
                ' Documents are also picked up through event log entries of the Document item type
                ' inside the window. The join is against the department-filtered documents query,
                ' so a log entry cannot bring in another department's document.
                Dim logged = From ev In context.EventLogEntities
                             Join d In documents On ev.ItemId Equals d.DocumentId
                             Where ev.ItemType = CInt(EventItemTypes.Document) AndAlso ev.EventDateTime >= lowest AndAlso ev.EventDateTime <= highest
                             Select d.DocumentId
                ' Union removes ids found both ways. This branch orders by document id, while the
                ' full export below orders by DateRecorded.
                result.DocumentIds = changed.Union(logged).OrderBy(Function(id) id).ToList
            Else
                result.DocumentIds = documents.OrderBy(Function(d) d.DateRecorded).Select(Function(d) d.DocumentId).ToList
            End If

            ' The list is copied into a local so the related-document queries can send it as an IN
            ' list.
            Dim ids = result.DocumentIds
            Dim related As New List(Of Integer)
            ' Either of the two "to" flags switches this on. It takes the documents that the
            ' chosen ones point at.
            If criteria.ShouldIncludeRelatedToDocumentIds OrElse criteria.ShouldIncludeRelatedToIds Then
                related.AddRange(context.RelatedDocumentEntities.Where(Function(r) ids.Contains(r.DocumentId)).Select(Function(r) r.RelatedDocumentId).ToList)
            End If
            ' The "from" direction reverses the match: it takes the documents that point at a
            ' chosen one.
            If criteria.ShouldIncludeRelatedFromDocumentIds OrElse criteria.ShouldIncludeRelatedFromIds Then
                related.AddRange(context.RelatedDocumentEntities.Where(Function(r) ids.Contains(r.RelatedDocumentId)).Select(Function(r) r.DocumentId).ToList)
            End If
            ' Ids of 0 or less are dropped, as are ids already in DocumentIds, so a document is
            ' never listed twice. Distinct merges ids found in both directions.
            result.RelatedDocumentIds = related.Where(Function(id) id > 0 AndAlso Not ids.Contains(id)).Distinct.ToList
        End Using
        Return result
    End Function

    ''' <summary>
    ''' The export rows of the chosen documents and of the related documents, with the DALDADEX
    ''' parties loaded.
    ''' </summary>
    Public Function GetDocumentsForDALDADEXExport(criteria As DALDADEXDocumentExportCriteria) As List(Of DocumentExportResult)
        ' This changes the caller's criteria object: it sets the export flag and grows
        ' DocumentIds. The Contains check keeps the merge free of duplicates, even if the same
        ' criteria are passed again. Both lists must be non-Nothing.
        criteria.IsForDALDADEXExport = True
        For Each relatedId As Integer In criteria.RelatedDocumentIds
            If Not criteria.DocumentIds.Contains(relatedId) Then criteria.DocumentIds.Add(relatedId)
        Next
        ' One export call then covers the chosen and the related documents alike.
        Return GetDocumentsForExport(criteria)
    End Function

    ''' <summary>
    ''' 0 when the department or the document is not found.
    ''' </summary>
    Public Function GetDocumentIdByNumberAndDepartmentName(documentNumber As String, departmentName As String) As Long
        Dim departmentId As Integer
        Using context = _NewDataContext()
            ' The first department with this exact name is used. None gives the Integer default 0,
            ' which the next line treats as not found.
            departmentId = context.DepartmentEntities.Where(Function(d) d.DepartmentName = departmentName).Select(Function(d) d.DepartmentId).ToList.FirstOrDefault
        End Using
        ' This returns before the DAL is ever asked, so an unknown department costs one query.
        If departmentId = 0 Then Return 0
        Return _documentDal.Value.GetDocumentIdByNumberAndDepartment(documentNumber, departmentId)
    End Function

    ''' <summary>
    ''' The user who created the document.
    ''' </summary>
    Public Function GetUserForDocument(documentId As Integer) As UserEntity
        Using context = _NewDataContext()
            ' The join on CreatorId gives Nothing when the document does not exist, has no
            ' creator, or names a user that does not exist.
            Return (From d In context.DocumentEntities
                    Join u In context.UserEntities On d.CreatorId Equals u.UserId
                    Where d.DocumentId = documentId
                    Select u).ToList.FirstOrDefault
        End Using
    End Function

    Public Function IsDocumentRelatedToProtectedDocument(documentId As Integer) As Boolean
        Return _documentDal.Value.IsDocumentRelatedToProtectedDocument(documentId)
    End Function

    Public Function DoesPageExist(documentId As Integer, pageNumber As Integer?) As Boolean
        ' A missing page number is answered False without touching the database.
        If Not pageNumber.HasValue Then Return False
        Return _documentDal.Value.DoesPageExist(documentId, pageNumber.Value)
    End Function

    Public Function DoesPageExist(documentNumber As String, departmentId As Integer, pageNumber As Integer) As Boolean
        ' The DAL returns 0 when no document matches, which ends the check as False. CInt throws
        ' an OverflowException for an id above Integer.MaxValue.
        Dim documentId As Long = _documentDal.Value.GetDocumentIdByNumberAndDepartment(documentNumber, departmentId)
        If documentId = 0 Then Return False
        Return _documentDal.Value.DoesPageExist(CInt(documentId), pageNumber)
    End Function

    Public Function RemoveExistingImagesAndAddNew(documentId As Integer, resourcePath As String, imagesToAdd As List(Of DataIntegrationWizardImageToAdd)) As String
        Return _documentDal.Value.RemoveExistingImagesAndAddNew(documentId, resourcePath, imagesToAdd)
    End Function

    Public Sub AddMyDecDeclarationEntity(newDeclartion As MyDecDeclarationInfoEntity)
        Using context = _NewDataContext()
            ' The entity is inserted with whatever values the caller set. Nothing is looked up or
            ' checked first.
            context.MyDecDeclarationInfoEntities.Add(newDeclartion)
            context.SaveChanges()
        End Using
    End Sub

    ''' <summary>
    ''' Writes the declaration's values over the stored one with the same id.
    ''' </summary>
    Public Sub SaveMyDecDeclarationEntity(entity As MyDecDeclarationInfoEntity)
        Using context = _NewDataContext()
            ' Attach followed by Modified marks every property as changed, so every column is
            ' written, including properties the caller left unset. If no row has that key, Entity
            ' Framework reports a concurrency error from SaveChanges.
            context.MyDecDeclarationInfoEntities.Attach(entity)
            context.Entry(entity).State = System.Data.Entity.EntityState.Modified
            context.SaveChanges()
        End Using
    End Sub

    Public Function GetMyDecDeclarationInfoByDeclarationId(declarationId As String) As MyDecDeclarationInfoEntity
        Using context = _NewDataContext()
            ' The first declaration the database returns with this id is used. Nothing comes back
            ' when there is none.
            Return context.MyDecDeclarationInfoEntities.Where(Function(m) m.DeclarationId = declarationId).ToList.FirstOrDefault
        End Using
    End Function

    Public Function GetMyDecDeclarationInfoByDocumentId(documentId As Integer) As MyDecDeclarationInfoEntity
        Using context = _NewDataContext()
            Return context.MyDecDeclarationInfoEntities.Where(Function(m) m.DocumentId = documentId).ToList.FirstOrDefault
        End Using
    End Function

    Public Function GetMyDecDeclarationInfoByPaperDecStampNumber(stampNumber As String) As MyDecDeclarationInfoEntity
        Using context = _NewDataContext()
            ' Only paper declarations are searched, so an electronic declaration that carries the
            ' same stamp number is not returned.
            Return context.MyDecDeclarationInfoEntities.Where(Function(m) m.IsPaperDec AndAlso m.PaperDecStampNumber = stampNumber).ToList.FirstOrDefault
        End Using
    End Function

    ''' <summary>
    ''' The data integration wizard's save; the DAL already replaces the child records of a
    ''' document that exists, so removeChildRecords asks nothing more of it.
    ''' </summary>
    Public Function SaveDataIntegrationWizardDocumentAndChildRecords(documentEntity As DocumentEntity, parties As List(Of PartyWithAddressAndPt55Party), legalEntities As List(Of LegalEntity), relatedDocumentEntity As RelatedDocumentEntity, pt55Entity As Pt55Entity, birthAndDeathEntity As BirthAndDeathEntity, removeChildRecords As Boolean) As String
        Return _documentDal.Value.SaveDataIntegrationWizardDocumentAndChildRecords(documentEntity, parties, legalEntities, relatedDocumentEntity, pt55Entity, birthAndDeathEntity)
    End Function

    ''' <summary>
    ''' Records a new document of the instrument with the given images as its pages: each image is
    ''' named by the number and page in the chosen format (12345-0001.tif or 12345.0001.tif) under
    ''' department\year\month\day of the record date. Returns an empty string on success, else the
    ''' error, as RemoveExistingImagesAndAddNew does.
    ''' </summary>
    Public Function SaveNewDocumentWithImages(imagesToAdd As List(Of DataIntegrationWizardImageToAdd), documentNumber As String, departmentId As Integer, documentNotes As String, documentDate As Date?, dateRecorded As Date, instrumentId As Integer, imageNameFormat As ImageFileNameFormat, resourcePath As String) As String
        Dim documentId As Integer
        Dim departmentName As String
        Using context = _NewDataContext()
            ' The department name is read before anything is saved. An unknown department gives
            ' Nothing, which the path builder below turns into an empty folder name.
            departmentName = context.DepartmentEntities.Where(Function(d) d.DepartmentId = departmentId).Select(Function(d) d.DepartmentName).ToList.FirstOrDefault
            Dim document As New DocumentEntity With {.DocumentNumber = documentNumber,
                                                     .DepartmentId = departmentId,
                                                     .Notes = documentNotes,
                                                     .DocumentDate = documentDate,
                                                     .DateRecorded = dateRecorded,
                                                     .Pages = imagesToAdd.Count,
                                                     .CreateDateTime = Now,
                                                     .LastModifiedDateTime = Now}
            ' The first SaveChanges is needed to get the generated DocumentId, which both the
            ' instrument row and every image below point at.
            context.DocumentEntities.Add(document)
            context.SaveChanges()
            documentId = document.DocumentId
            ' The instrument row is flagged IsPrimary, because the search methods in this class
            ' only join primary instruments. Without the flag, the new document would never appear
            ' in a search.
            context.DocumentInstrumentEntities.Add(New DocumentInstrumentEntity With {.DocumentId = documentId, .InstrumentId = instrumentId, .IsPrimary = True})
            context.SaveChanges()
        End Using

        ' Every format other than DocNumberDotPageNumber uses the dash.
        Dim separator As String = If(imageNameFormat = ImageFileNameFormat.DocNumberDotPageNumber, ".", "-")
        ' Appending "" turns a missing department name into an empty string, so Path.Combine still
        ' works. MonthName with True gives the abbreviated month name of the current culture, and
        ' the day is always two digits, so day 5 gives the folder 05.
        Dim relativePath As String = IO.Path.Combine(departmentName & "", dateRecorded.Year.ToString, MonthName(dateRecorded.Month, True), dateRecorded.Day.ToString("00"))
        ' Pages are numbered from 1 in the order of the list, and each number is padded to four
        ' digits: the twelfth image gets 0012. Past 9999, PadLeft adds nothing, so the number
        ' simply grows to five digits.
        Dim pageNumber As Integer = 0
        For Each image In imagesToAdd
            pageNumber += 1
            ' The caller's image objects are changed in place. They now carry the new document id,
            ' page number, folder and file name that the DAL writes.
            image.ImageEntity.DocumentId = documentId
            image.ImageEntity.PageNumber = pageNumber
            image.ImageEntity.RelativePath = relativePath
            image.ImageEntity.Filename = String.Format("{0}{1}{2}.tif", documentNumber, separator, pageNumber.ToString.PadLeft(4, "0"c))
        Next
        ' The DAL's string is returned as it is. The document and its instrument row are already
        ' saved at this point.
        Return _documentDal.Value.RemoveExistingImagesAndAddNew(documentId, resourcePath, imagesToAdd)
    End Function

    ''' <summary>
    ''' The customer the document is returned to, found by the selection name on the document;
    ''' without one, the return-to name and address typed on the document.
    ''' </summary>
    Public Function GetReturnToCustomerByDocumentId(documentID As Integer) As CustomerInfo
        Using context = _NewDataContext()
            ' A missing document gives an empty CustomerInfo rather than Nothing, so callers can
            ' read its fields without a null check.
            Dim document = context.DocumentEntities.Where(Function(d) d.DocumentId = documentID).ToList.FirstOrDefault
            If document Is Nothing Then Return New CustomerInfo
            Dim selectionName As String = document.ReturnToSelectionName
            ' A blank selection name skips the customer lookup entirely. With several customers
            ' sharing a selection name, the first the database returns is used.
            Dim customer = If(String.IsNullOrWhiteSpace(selectionName), Nothing,
                              context.CustomerEntities.Where(Function(c) c.SelectionName = selectionName).ToList.FirstOrDefault)
            ' With no matching customer, the return-to fields typed on the document are used. The
            ' selection name is kept even when it matched nothing, while CustomerID, Email and
            ' Phone stay unset.
            If customer Is Nothing Then
                Return New CustomerInfo With {.CustomerName = document.ReturnTo, .Address1 = document.ReturnAddressLine1, .Address2 = document.ReturnAddressLine2,
                                              .City = document.ReturnCity, .State = document.ReturnState, .Zip = document.ReturnZip, .SelectionName = selectionName}
            End If
            ' The customer id is converted to text, and the e-mail settings come only from the
            ' customer record.
            Return New CustomerInfo With {.CustomerID = customer.CustomerId.ToString, .CustomerName = customer.Name, .Address1 = customer.AddressLine1,
                                          .Address2 = customer.AddressLine2, .City = customer.City, .State = customer.State, .Zip = customer.Zip,
                                          .Email = customer.EMail, .DefaultEmail = customer.EmailReceipts, .SelectionName = customer.SelectionName,
                                          .Phone = customer.Phone}
        End Using
    End Function

    ''' <summary>
    ''' The values a document label prints: the document, its primary instrument, book type and
    ''' department, the receipt it was recorded on, its first collateral and its MyDec declaration.
    ''' </summary>
    Public Function GetLabelFieldsForDocument(documentId As Integer) As LabelFieldsDTO
        Using context = _NewDataContext()
            ' A missing document gives Nothing here, unlike GetReturnToCustomerByDocumentId, which
            ' returns an empty object.
            Dim document = context.DocumentEntities.Where(Function(d) d.DocumentId = documentId).ToList.FirstOrDefault
            If document Is Nothing Then Return Nothing
            Dim fields As New LabelFieldsDTO With {.DocNumber = document.DocumentNumber, .RecordDateTime = document.DateRecorded, .Pages = document.Pages,
                                                   .FileNumber = document.FileNumber, .ReturnTo = document.ReturnTo, .ReturnAdd1 = document.ReturnAddressLine1,
                                                   .ReturnAdd2 = document.ReturnAddressLine2, .ReturnCity = document.ReturnCity, .ReturnState = document.ReturnState,
                                                   .ReturnZip = document.ReturnZip, .Consideration = document.Consideration, .MortgageAmount = document.MortgageAmount,
                                                   .Notes = document.Notes}
            ' Book, page, VolCert and the instrument's name, code and book type come from one
            ' joined row. If a document has more than one primary row, the first the database
            ' returns is used.
            Dim instrument = (From di In context.DocumentInstrumentEntities
                              Join i In context.InstrumentEntities On di.InstrumentId Equals i.InstrumentId
                              Where di.DocumentId = documentId AndAlso di.IsPrimary
                              Select di.Book, di.Page, di.VolCert, i.Name, i.Code, i.BookTypeId).ToList.FirstOrDefault
            If instrument IsNot Nothing Then
                fields.Book = instrument.Book
                fields.Page = instrument.Page
                fields.VolCert = instrument.VolCert
                fields.InstName = instrument.Name
                fields.InstCode = instrument.Code
                fields.BookTypeId = instrument.BookTypeId
                Dim bookTypeId = instrument.BookTypeId
                ' The book type name is a separate lookup. It stays Nothing when the instrument's
                ' book type id matches no book type.
                fields.BookType = context.BookTypeEntities.Where(Function(b) b.BookTypeId = bookTypeId).Select(Function(b) b.TypeName).ToList.FirstOrDefault
            End If
            Dim department = context.DepartmentEntities.Where(Function(d) d.DepartmentId = document.DepartmentId).ToList.FirstOrDefault
            If department IsNot Nothing Then
                fields.DeptName = department.DepartmentName
                fields.DeptCode = department.DepartmentCode
            End If
            ' A document whose ReceiptId matches no receipt leaves every receipt and customer
            ' field unset.
            Dim receipt = context.ReceiptEntities.Where(Function(r) r.ReceiptId = document.ReceiptId).ToList.FirstOrDefault
            If receipt IsNot Nothing Then
                fields.ReceiptNumber = receipt.ReceiptNumber
                fields.CustomerName = receipt.CustomerName
                fields.CustomerAdd1 = receipt.CustomerAddressLine1
                fields.CustomerAdd2 = receipt.CustomerAddressLine2
                fields.CustomerCity = receipt.CustomerCity
                fields.CustomerState = receipt.CustomerState
                fields.CustomerZip = receipt.CustomerZip
                fields.ReceiptReturnName = receipt.ReturnName
                fields.ReceiptReturnAdd1 = receipt.ReturnAddressLine1
                fields.ReceiptReturnAdd2 = receipt.ReturnAddressLine2
                fields.ReceiptReturnCity = receipt.ReturnCity
                fields.ReceiptReturnState = receipt.ReturnState
                fields.ReceiptReturnZip = receipt.ReturnZip
            End If
            ' Only one collateral is printed. With several, there is no ordering, so it is
            ' whichever the database returns first.
            Dim collateral = context.CollateralEntities.Where(Function(c) c.DocumentId = documentId).ToList.FirstOrDefault
            If collateral IsNot Nothing Then
                fields.Year = collateral.Year
                fields.Make = collateral.Make
                fields.VIN = collateral.VIN
            End If
            ' The declaration id and the paper stamp number are copied from the same row,
            ' whichever kind of declaration it is.
            Dim declaration = context.MyDecDeclarationInfoEntities.Where(Function(m) m.DocumentId = documentId).ToList.FirstOrDefault
            If declaration IsNot Nothing Then
                fields.MyDecDeclarationId = declaration.DeclarationId
                fields.PaperDecStampNumber = declaration.PaperDecStampNumber
            End If
            Return fields
        End Using
    End Function

    ''' <summary>
    ''' The document, its related documents and extended fields for the search side bar. A
    ''' document of a protected instrument shows no notes or extended fields to a user who may
    ''' not see protected information.
    ''' </summary>
    Public Function GetDocumentSearchSideBarInformation(documentId As Integer, canViewProtectedFields As Boolean) As DocumentSearchSideBarInformation
        Dim information As New DocumentSearchSideBarInformation
        Dim isProtected As Boolean
        Using context = _NewDataContext()
            ' The inner joins demand a primary instrument, so a document without one gets
            ' DocDetails of Nothing even though it exists.
            information.DocDetails = (From d In context.DocumentEntities
                                      Join di In context.DocumentInstrumentEntities On d.DocumentId Equals di.DocumentId
                                      Join i In context.InstrumentEntities On di.InstrumentId Equals i.InstrumentId
                                      Where d.DocumentId = documentId AndAlso di.IsPrimary
                                      Select New DocumentSearchSidebarDocumentDetails With {.DocumentId = d.DocumentId, .DocumentNumber = d.DocumentNumber,
                                                                                            .DepartmentId = d.DepartmentId, .InstrumentName = i.Name,
                                                                                            .RecordDate = d.DateRecorded, .Book = di.Book, .Page = di.Page,
                                                                                            .Notes = d.Notes}).ToList.FirstOrDefault
            ' Like GetClassesForDocuments, any protected instrument on the document counts,
            ' primary or not.
            isProtected = (From di In context.DocumentInstrumentEntities
                           Join i In context.InstrumentEntities On di.InstrumentId Equals i.InstrumentId
                           Where di.DocumentId = documentId AndAlso i.IsProtected).Any
        End Using
        ' Related documents are always loaded, whatever the user's rights. The DAL call uses its
        ' own connection, outside the context above.
        information.RelatedDocs = _relatedDocumentDal.Value.GetRelatedDetailsForDocument(documentId)
        ' For a protected document seen without the right, the notes are blanked and
        ' ExtendedFields is never filled, so it keeps its default value.
        If isProtected AndAlso Not canViewProtectedFields Then
            If information.DocDetails IsNot Nothing Then information.DocDetails.Notes = String.Empty
        Else
            information.ExtendedFields = _documentDal.Value.GetExtendedFieldsDateForDocument(documentId)
        End If
        Return information
    End Function

    ''' <summary>
    ''' One row per legal of each document (one row when it has none) with the county number,
    ''' instrument, grantors, grantees, customer, return-to and first parcel number.
    ''' </summary>
    Public Function GetHomelandSecurityDocuments(documentIds As List(Of Integer)) As List(Of HomelandSecurityExportResult)
        Dim results As New List(Of HomelandSecurityExportResult)
        ' The county number is read once and copied into every row.
        Dim countyNumber As String = _optionsDal.Value.GetOptionValue(New OptionCriteria("county_number"))
        Using context = _NewDataContext()
            ' Each document costs several queries: the document, its instrument, parties,
            ' customer, parcel and legals. The run time grows with the number of ids.
            For Each documentId As Integer In documentIds
                Dim id = documentId
                Dim document = context.DocumentEntities.Where(Function(d) d.DocumentId = id).ToList.FirstOrDefault
                ' Ids with no document are skipped silently, so the result can hold fewer
                ' documents than were asked for.
                If document Is Nothing Then Continue For
                Dim instrumentName = (From di In context.DocumentInstrumentEntities
                                      Join i In context.InstrumentEntities On di.InstrumentId Equals i.InstrumentId
                                      Where di.DocumentId = id AndAlso di.IsPrimary Select i.Name).ToList.FirstOrDefault
                ' Parties are sorted by SortOrder, so the joined names keep that order. Party type
                ' 1 fills Grantor and type 2 fills Grantee; any other type appears in neither.
                Dim parties = context.PartyEntities.Where(Function(p) p.DocumentId = id).OrderBy(Function(p) p.SortOrder).ToList
                Dim customer = context.ReceiptEntities.Where(Function(r) r.ReceiptId = document.ReceiptId).Select(Function(r) r.CustomerName).ToList.FirstOrDefault
                ' Only the assessor number with the lowest Sort value is exported as the parcel
                ' number.
                Dim parcel = context.AssessorNumberEntities.Where(Function(a) a.DocumentId = id).OrderBy(Function(a) a.Sort).Select(Function(a) a.AssessorNumber1).ToList.FirstOrDefault
                Dim legals = (From l In context.LegalEntities
                              Where l.DocumentId = id
                              Order By l.SortOrder
                              Select l, CityName = l.CityEntity.CityName, SubdivisionName = l.SubdivisionEntity.Name).ToList
                ' A lambda is used so that each call builds a new row object. The per-legal rows
                ' below share the document values but not the instance.
                Dim newRow = Function() New HomelandSecurityExportResult With {
                    .DocumentId = id, .CountyNumber = countyNumber, .DocumentNumber = document.DocumentNumber,
                    .RecordDate = document.DateRecorded, .InstrumentType = instrumentName,
                    .Grantor = String.Join(", ", parties.Where(Function(p) p.PartyType = 1).Select(Function(p) p.PartyName)),
                    .Grantee = String.Join(", ", parties.Where(Function(p) p.PartyType = 2).Select(Function(p) p.PartyName)),
                    .Customer = customer, .ReturnTo = document.ReturnTo, .ParcelNumber = parcel,
                    .MortgageAmount = document.MortgageAmount.ToString, .Consideration = document.Consideration.ToString}
                ' A document without legals still gets one row, with the legal columns left empty.
                If legals.Count = 0 Then
                    results.Add(newRow())
                End If
                ' A document with three legals gives three rows that repeat the same document,
                ' party and parcel values, each carrying its own legal.
                For Each legal In legals
                    Dim row = newRow()
                    row.City = legal.CityName
                    row.Subdivision = legal.SubdivisionName
                    row.Lot = legal.l.Lot
                    row.Block = legal.l.Block
                    row.Section = legal.l.Section
                    row.Township = legal.l.Township
                    row.Range = legal.l.Range
                    row.LegalDescription = legal.l.Legal
                    row.CustomLegal1 = legal.l.Custom1
                    row.CustomLegal2 = legal.l.Custom2
                    row.CustomLegal3 = legal.l.Custom3
                    ' A legal with no SortOrder is exported with 0.
                    row.LegalSort = If(legal.l.SortOrder, 0)
                    results.Add(row)
                Next
            Next
        End Using
        Return results
    End Function

    ''' <summary>
    ''' The document search: the primary instrument of each document narrowed by every filter the
    ''' criteria give. Party names match by their search type (contains when none fits).
    ''' </summary>
    Public Function GetDocumentsForDocumentSearch(criteria As DocSearchEngineCriteria) As BrateNo.Common.DocumentSearchResult
        Dim result As New BrateNo.Common.DocumentSearchResult
        Using context = _NewDataContext()
            ' Every filter below adds an AND to this joined query of documents, their primary
            ' instrument rows and instruments. The query only runs at the final ToList.
            Dim found = From d In context.DocumentEntities
                        Join di In context.DocumentInstrumentEntities On d.DocumentId Equals di.DocumentId
                        Join i In context.InstrumentEntities On di.InstrumentId Equals i.InstrumentId
                        Where di.IsPrimary
                        Select d, di, i
            If criteria.DepartmentFilters IsNot Nothing AndAlso criteria.DepartmentFilters.Count > 0 Then
                Dim departments = criteria.DepartmentFilters
                found = found.Where(Function(x) departments.Contains(x.d.DepartmentId))
            End If
            If criteria.InstrumentId > 0 Then found = found.Where(Function(x) x.i.InstrumentId = criteria.InstrumentId)
            If criteria.BookTypeId > 0 Then found = found.Where(Function(x) x.i.BookTypeId = criteria.BookTypeId)
            If criteria.InstrumentGroupId > 0 Then
                found = found.Where(Function(x) context.InstrumentGroupInstrumentEntities.Any(Function(g) g.InstrumentGroupId = criteria.InstrumentGroupId AndAlso g.InstrumentId = x.i.InstrumentId))
            End If
            ' A range is only applied when StartNumber is given. An EndNumber on its own is
            ' ignored, and a blank EndNumber means an exact match.
            If criteria.DocumentNumbers IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(criteria.DocumentNumbers.StartNumber) Then
                Dim first = criteria.DocumentNumbers.StartNumber
                Dim last = criteria.DocumentNumbers.EndNumber
                If String.IsNullOrWhiteSpace(last) Then
                    found = found.Where(Function(x) x.d.DocumentNumber = first)
                Else
                    ' Document numbers are compared as text, not as numbers. A range from "1000"
                    ' to "1010" therefore also takes in "10000", because "1000..." sorts between
                    ' the two as text.
                    found = found.Where(Function(x) x.d.DocumentNumber.CompareTo(first) >= 0 AndAlso x.d.DocumentNumber.CompareTo(last) <= 0)
                End If
            End If
            If criteria.RecordDates IsNot Nothing Then
                If criteria.RecordDates.StartDate.HasValue Then
                    Dim startDate = criteria.RecordDates.StartDate.Value
                    ' Both date bounds are inclusive and compare the full DateRecorded value. An
                    ' end date with no time part leaves out documents recorded later on that day.
                    found = found.Where(Function(x) x.d.DateRecorded >= startDate)
                End If
                If criteria.RecordDates.EndDate.HasValue Then
                    Dim endDate = criteria.RecordDates.EndDate.Value
                    found = found.Where(Function(x) x.d.DateRecorded <= endDate)
                End If
            End If
            If criteria.BookPage IsNot Nothing Then
                Dim bookPage = criteria.BookPage
                If Not String.IsNullOrWhiteSpace(bookPage.VolCert) Then found = found.Where(Function(x) x.di.VolCert = bookPage.VolCert)
                If Not String.IsNullOrWhiteSpace(bookPage.Book) Then found = found.Where(Function(x) x.di.Book = bookPage.Book)
                If Not String.IsNullOrWhiteSpace(bookPage.Page) Then found = found.Where(Function(x) x.di.Page = bookPage.Page)
            End If
            ' Each party criterion adds its own existence test, so a document must meet all of
            ' them, possibly through different parties. Nothing means no party filter.
            For Each party In If(criteria.Parties, New List(Of DocSearchPartyCriteria))
                Dim name = If(party.PartyName, String.Empty)
                Dim partyType = party.PartyType
                ' A party type of 0 accepts parties of any type.
                Dim parties = context.PartyEntities.Where(Function(p) partyType = 0 OrElse p.PartyType = partyType)
                Select Case party.SearchType
                    Case SearchTypes.Equals
                        parties = parties.Where(Function(p) p.PartyName = name)
                    Case SearchTypes.BeginsWith
                        parties = parties.Where(Function(p) p.PartyName.StartsWith(name))
                    Case SearchTypes.EndsWith
                        parties = parties.Where(Function(p) p.PartyName.EndsWith(name))
                    Case Else
                        ' Any other search type means contains. An empty name with contains
                        ' matches every party, which only requires the document to have a party of
                        ' that type.
                        parties = parties.Where(Function(p) p.PartyName.Contains(name))
                End Select
                found = found.Where(Function(x) parties.Any(Function(p) p.DocumentId = x.d.DocumentId))
            Next
            If criteria.CityLegal IsNot Nothing Then
                Dim cityLegal = criteria.CityLegal
                Dim legals = context.LegalEntities.AsQueryable()
                If cityLegal.CityID.HasValue Then legals = legals.Where(Function(l) l.CityId = cityLegal.CityID)
                If cityLegal.SubdivisionID.HasValue Then legals = legals.Where(Function(l) l.SubdivisionId = cityLegal.SubdivisionID)
                If Not String.IsNullOrWhiteSpace(cityLegal.Block) Then legals = legals.Where(Function(l) l.Block = cityLegal.Block)
                If Not String.IsNullOrWhiteSpace(cityLegal.Lot) Then legals = legals.Where(Function(l) l.Lot = cityLegal.Lot)
                ' All of the city, subdivision, block and lot conditions must be met by the same
                ' legal row.
                found = found.Where(Function(x) legals.Any(Function(l) l.DocumentId = x.d.DocumentId))
            End If
            If criteria.TRS IsNot Nothing Then
                Dim trs = criteria.TRS
                Dim legals = context.LegalEntities.AsQueryable()
                If Not String.IsNullOrWhiteSpace(trs.Township) Then legals = legals.Where(Function(l) l.Township = trs.Township)
                If Not String.IsNullOrWhiteSpace(trs.Range) Then legals = legals.Where(Function(l) l.Range = trs.Range)
                If Not String.IsNullOrWhiteSpace(trs.Section) Then legals = legals.Where(Function(l) l.Section = trs.Section)
                If Not String.IsNullOrWhiteSpace(trs.Lot) Then legals = legals.Where(Function(l) l.Lot = trs.Lot)
                ' Township, range, section and lot must be met by one legal. This test is separate
                ' from the city test above, so the two may be met by different legals of the
                ' document.
                found = found.Where(Function(x) legals.Any(Function(l) l.DocumentId = x.d.DocumentId))
            End If
            If criteria.Related IsNot Nothing Then
                Dim related = criteria.Related
                Dim relations = context.RelatedDocumentEntities.AsQueryable()
                If Not String.IsNullOrWhiteSpace(related.DocNumber) Then relations = relations.Where(Function(r) r.RelatedDocumentNumber = related.DocNumber)
                If Not String.IsNullOrWhiteSpace(related.Book) Then relations = relations.Where(Function(r) r.RelatedBook = related.Book)
                If Not String.IsNullOrWhiteSpace(related.Page) Then relations = relations.Where(Function(r) r.RelatedPage = related.Page)
                If Not String.IsNullOrWhiteSpace(related.VolCert) Then relations = relations.Where(Function(r) r.RelatedVolCert = related.VolCert)
                ' The match is on the related document's number, book, page and VolCert as stored
                ' on the relation row itself.
                found = found.Where(Function(x) relations.Any(Function(r) r.DocumentId = x.d.DocumentId))
            End If
            If criteria.ExtendedField IsNot Nothing AndAlso criteria.ExtendedField.ID > 0 Then
                Dim fieldId = criteria.ExtendedField.ID
                Dim value = If(criteria.ExtendedField.Value, String.Empty)
                ' The field value is matched as a substring. A Nothing or empty value matches any
                ' stored value of that field, so the filter then only requires the field to be
                ' set.
                found = found.Where(Function(x) context.CustomFieldValueEntities.Any(Function(v) v.DocumentId = x.d.DocumentId AndAlso v.FieldId = fieldId AndAlso v.FieldValue.Contains(value)))
            End If

            ' Results are ordered by record date and then by document number as text. A missing
            ' creator is reported as 0.
            result.Documents = (From x In found
                                Order By x.d.DateRecorded, x.d.DocumentNumber
                                Select New MinimalDocumentSearchResult With {
                                    .DocumentId = x.d.DocumentId, .DocumentNumber = x.d.DocumentNumber, .DocumentNumberPadded = x.d.DocumentNumberPadded,
                                    .DepartmentId = x.d.DepartmentId, .CreatorId = If(x.d.CreatorId, 0), .FileNumber = x.d.FileNumber,
                                    .RecordedDate = x.d.DateRecorded, .ValidationDate = x.d.ValidatedDate, .InstrumentCode = x.i.Code,
                                    .RestrictedInstrument = x.i.Restricted, .Book = x.di.Book, .VolCert = x.di.VolCert, .Page = x.di.Page}).ToList
            Dim documentIds = result.Documents.Select(Function(r) r.DocumentId).ToList
            ' Instrument groups and assessor numbers are fetched in one query each for the whole
            ' result, not once per document, and are then shared out in memory below.
            Dim groups = (From di In context.DocumentInstrumentEntities
                          Join g In context.InstrumentGroupInstrumentEntities On di.InstrumentId Equals g.InstrumentId
                          Where documentIds.Contains(di.DocumentId) AndAlso di.IsPrimary
                          Select di.DocumentId, g.InstrumentGroupId).ToList
            Dim assessorNumbers = context.AssessorNumberEntities.Where(Function(a) documentIds.Contains(a.DocumentId)) _
                .Select(Function(a) New With {a.DocumentId, a.AssessorNumber1}).ToList
            ' Each document gets its own lists, which are empty when it has no group or assessor
            ' number.
            For Each document In result.Documents
                Dim id = document.DocumentId
                document.InstrumentGroupIds = groups.Where(Function(g) g.DocumentId = id).Select(Function(g) g.InstrumentGroupId).ToList
                document.AssesorNumbers = assessorNumbers.Where(Function(a) a.DocumentId = id).Select(Function(a) a.AssessorNumber1).ToList
            Next
        End Using
        Return result
    End Function

    ''' <summary>
    ''' A context on this processor's database; a blank connection string means the default one, as
    ''' the DAL loaders do.
    ''' </summary>
    Private Function _NewDataContext() As BrateNoDataContext
        ' A blank connection string falls back to the context's parameterless constructor.
        If String.IsNullOrWhiteSpace(_connectionString) Then Return New BrateNoDataContext()
        Return New BrateNoDataContext(_connectionString)
    End Function

End Class
