Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.Data

Namespace DAL
Partial Public Class DocumentDal

#Region " Documents "

    ''' <summary>
    ''' True when the documents hold images and every one of them is of a private image type.
    ''' </summary>
    Public Function DoDocumentsContainOnlyPrivateImages(ByVal documentIds As List(Of Integer)) As Boolean
        ' Each entry is nullable because an image may have no type; a null entry later counts as
        ' not private.
        Dim imageTypeIds As List(Of Integer?)
        ' The private type ids are fetched before this method opens its own context, so the two
        ' lookups do not share one.
        Dim privateImageTypeIds = GetPrivateImageTypeIds()

        Using uow = New BrateNoDataContext(_connectionString)
            ' The in-memory documentIds list becomes a filter of the query; an empty list matches
            ' no images, which leads to False below.
            imageTypeIds = (From imageEntity In uow.ImageEntities
                            Where documentIds.Contains(imageEntity.DocumentId)
                            Select imageEntity.ImageTypeId).ToList
        End Using

        ' Any is needed because All on an empty list is True, so with no images the answer is
        ' False. With private ids {3, 4}, types {3, 4} give True, while {3, 5} or {3, Nothing}
        ' give False.
        Return imageTypeIds.Any AndAlso imageTypeIds.All(Function(imageTypeId) imageTypeId.HasValue AndAlso privateImageTypeIds.Contains(imageTypeId.Value))
    End Function

    ''' <summary>
    ''' The customer on the document, or an empty CustomerInfo when it has none.
    ''' </summary>
    Public Function GetCustomerInfo(documentID As Integer) As CustomerInfo
        Using context = New BrateNoDataContext(_connectionString)
            ' This is an inner join, so no row comes back for a document without a CustomerId, for
            ' one whose customer row is gone, or for an unknown documentID.
            Dim customer = (From document In context.DocumentEntities
                            Join customerEntity In context.CustomerEntities On document.CustomerId Equals customerEntity.CustomerId
                            Where document.DocumentId = documentID
                            Select customerEntity).FirstOrDefault()
            ' Callers always get an object, never Nothing; in this case its fields stay at their
            ' defaults.
            If customer Is Nothing Then Return New CustomerInfo
            ' CustomerId becomes a string and DefaultEmail is taken from EmailReceipts; the other
            ' fields are copied one to one.
            Return New CustomerInfo With {.CustomerID = customer.CustomerId.ToString, .CustomerName = customer.Name, .Address1 = customer.AddressLine1,
                                          .Address2 = customer.AddressLine2, .City = customer.City, .State = customer.State, .Zip = customer.Zip,
                                          .Email = customer.EMail, .DefaultEmail = customer.EmailReceipts, .SelectionName = customer.SelectionName,
                                          .Phone = customer.Phone}
        End Using
    End Function

    ''' <summary>
    ''' Each of the four single-value getters below opens a context of its own per call, so reading
    ''' several fields runs one query each.
    ''' </summary>
    Public Function GetDocumentDate(documentID As Integer) As Date?
        Using context = New BrateNoDataContext(_connectionString)
            ' FirstOrDefault gives Nothing both for an unknown documentID and for a document whose
            ' column is null, so the caller cannot tell the two cases apart.
            Return context.DocumentEntities.Where(Function(de) de.DocumentId = documentID).Select(Function(de) de.DocumentDate).FirstOrDefault()
        End Using
    End Function

    Public Function GetReceivedDate(documentID As Integer) As Date?
        Using context = New BrateNoDataContext(_connectionString)
            Return context.DocumentEntities.Where(Function(de) de.DocumentId = documentID).Select(Function(de) de.ReceivedDate).FirstOrDefault()
        End Using
    End Function

    Public Function GetReceivedFrom(documentID As Integer) As String
        Using context = New BrateNoDataContext(_connectionString)
            Return context.DocumentEntities.Where(Function(de) de.DocumentId = documentID).Select(Function(de) de.ReceivedFrom).FirstOrDefault()
        End Using
    End Function

    Public Function GetReturnTo(documentID As Integer) As String
        Using context = New BrateNoDataContext(_connectionString)
            Return context.DocumentEntities.Where(Function(de) de.DocumentId = documentID).Select(Function(de) de.ReturnTo).FirstOrDefault()
        End Using
    End Function

    ''' <summary>
    ''' The ids of the documents recorded on the receipt.
    ''' </summary>
    Public Function GetDocumentIdsForReceipt(receiptID As Integer) As List(Of Integer)
        Using context = New BrateNoDataContext(_connectionString)
            ' Ids come back in ascending order; an unknown receipt gives an empty list rather than
            ' Nothing.
            Return context.DocumentEntities.Where(Function(de) de.ReceiptId = receiptID).OrderBy(Function(de) de.DocumentId).Select(Function(de) de.DocumentId).ToList()
        End Using
    End Function

    ''' <summary>
    ''' The page count of the department's document with this number; 0 when there is none.
    ''' </summary>
    Public Function GetPagesInDocument(docNumber As String, departmentId As Integer) As Integer
        Dim document = GetDocument(docNumber, departmentId)
        If document Is Nothing Then Return 0
        ' A document found with a null Pages also gives 0, so 0 does not prove the document is
        ' missing.
        Return If(document.Pages, 0)
    End Function

    ''' <summary>
    ''' The stored DateRecorded equal to the given date on a document of the receipt, or Nothing.
    ''' </summary>
    Public Function GetRecordDateTimeByReceiptId(recordDate As Date, receiptId As Integer) As Date?
        Using context = New BrateNoDataContext(_connectionString)
            ' The match is on the full DateRecorded, time included, so a recordDate that differs
            ' by a second returns Nothing; when found, the result equals recordDate itself.
            Return context.DocumentEntities.Where(Function(de) de.ReceiptId = receiptId AndAlso de.DateRecorded = recordDate).Select(Function(de) de.DateRecorded).FirstOrDefault()
        End Using
    End Function

    ''' <summary>
    ''' The number of documents recorded between the dates (both inclusive, by day) that pass
    ''' the criteria's department, book type, instrument, instrument group and source filters;
    ''' the instrument filters look at each document's primary instrument.
    ''' </summary>
    Public Function GetDocumentsRecordedCount(criteria As DocumentsRecordedCriteria) As Integer
        Dim beginDate As Date = criteria.BeginDate.Date
        ' The end becomes midnight after Enddate and is used exclusively below. A BeginDate at
        ' 10:00 on one day and an Enddate at 08:00 two days later cover all three whole days.
        Dim endDate As Date = criteria.Enddate.Date.AddDays(1)
        Using context = New BrateNoDataContext(_connectionString)
            ' Only documents joined to a primary instrument row are counted, so a document without
            ' one is left out even when every filter passes.
            Dim query = From document In context.DocumentEntities
                        Join documentInstrument In context.DocumentInstrumentEntities On document.DocumentId Equals documentInstrument.DocumentId
                        Where documentInstrument.IsPrimary AndAlso document.DateRecorded >= beginDate AndAlso document.DateRecorded < endDate
                        Select document, documentInstrument
            If criteria.DepartmentFilter.HasValue Then
                ' Each filter value is copied into a local so the lambda captures a plain value,
                ' not the criteria object.
                Dim departmentId = criteria.DepartmentFilter.Value
                query = query.Where(Function(item) item.document.DepartmentId = departmentId)
            End If
            If criteria.InstrumentFilter.HasValue Then
                Dim instrumentId = criteria.InstrumentFilter.Value
                query = query.Where(Function(item) item.documentInstrument.InstrumentId = instrumentId)
            End If
            If criteria.BookTypeFilter.HasValue Then
                Dim bookTypeId = criteria.BookTypeFilter.Value
                ' The book type is read through the primary instrument's InstrumentEntity
                ' navigation.
                query = query.Where(Function(item) item.documentInstrument.InstrumentEntity.BookTypeId = bookTypeId)
            End If
            If criteria.InstrumentGroupFilter.HasValue Then
                Dim instrumentGroupId = criteria.InstrumentGroupFilter.Value
                ' A document is kept when its primary instrument is a member of the group; this
                ' becomes a correlated subquery in the database.
                query = query.Where(Function(item) context.InstrumentGroupInstrumentEntities.Any(Function(member) member.InstrumentGroupId = instrumentGroupId AndAlso member.InstrumentId = item.documentInstrument.InstrumentId))
            End If
            ' Any other SourceFilter value adds no filter, so both sources are counted.
            Select Case criteria.SourceFilter
                Case DocumentsRecordedDocumentSourceFilters.eRecorded
                    query = query.Where(Function(item) item.document.IsERecorded = True)
                Case DocumentsRecordedDocumentSourceFilters.paper
                    ' Paper takes documents whose IsERecorded is null as well as False.
                    query = query.Where(Function(item) Not item.document.IsERecorded.HasValue OrElse item.document.IsERecorded = False)
            End Select
            ' Distinct stops a document from being counted twice when it joins to more than one
            ' primary instrument row.
            Return query.Select(Function(item) item.document.DocumentId).Distinct().Count()
        End Using
    End Function

#End Region

End Class
End Namespace
