Imports System.Data.Entity
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.Data

Namespace DAL
Partial Public Class ERequestDal

    ''' <summary>
    ''' The eRequests of the status given (none for all), submitted and processed within the ranges
    ''' given, with the customer, payment confirmation and vitals request number filters, newest first.
    ''' </summary>
    Public Function GetERequestsForGrid(searchCriteria As ERequestsSearchCriteria) As List(Of ERequestGridItem)
        ' Each optional filter adds another Where to the same query. Nothing reaches the database
        ' until ToList below, so all the filters become a single SQL statement. The context stays
        ' open until then because the Any and Count subqueries refer to it.
        Using dataContext = New BrateNoDataContext(_connectionString)
            Dim query = dataContext.ERequestEntities.AsQueryable()
            If searchCriteria.Status <> 0 Then
                ' The status is cast to a local Integer so the comparison with StatusId is sent to
                ' SQL as a plain integer parameter.
                Dim statusId = CInt(searchCriteria.Status)
                query = query.Where(Function(r) r.StatusId = statusId)
            End If
            If searchCriteria.DateSubmittedFrom.HasValue Then
                ' Date drops the time of day, so the lower bound is inclusive from midnight of the
                ' chosen day.
                Dim fromDate = searchCriteria.DateSubmittedFrom.Value.Date
                query = query.Where(Function(r) r.SubmittedDate >= fromDate)
            End If
            If searchCriteria.DateSubmittedTo.HasValue Then
                ' The upper bound moves to midnight of the following day and is compared with a
                ' strict less-than, so the whole chosen day is included. For example, a To value
                ' of 15:30 on some day becomes 00:00 of the next day: a request at 23:59 that day
                ' is kept, and one at 00:00 the next day is left out.
                Dim toDate = searchCriteria.DateSubmittedTo.Value.Date.AddDays(1)
                query = query.Where(Function(r) r.SubmittedDate < toDate)
            End If
            If searchCriteria.DateProcessedFrom.HasValue Then
                ' The processed range works the same way as the submitted range, on DateProcessed.
                Dim fromDate = searchCriteria.DateProcessedFrom.Value.Date
                query = query.Where(Function(r) r.DateProcessed >= fromDate)
            End If
            If searchCriteria.DateProcessedTo.HasValue Then
                Dim toDate = searchCriteria.DateProcessedTo.Value.Date.AddDays(1)
                query = query.Where(Function(r) r.DateProcessed < toDate)
            End If
            If Not String.IsNullOrWhiteSpace(searchCriteria.PaymentConfirmationNumber) Then
                ' The input is trimmed and then has to equal the stored number exactly; there is
                ' no partial match.
                Dim confirmation = searchCriteria.PaymentConfirmationNumber.Trim
                query = query.Where(Function(r) r.PaymentConfirmationNumber = confirmation)
            End If
            If Not String.IsNullOrWhiteSpace(searchCriteria.VitalsRequestNumber) Then
                ' The request is kept when any of its documents carries this vitals order id.
                ' Because this is an Any subquery rather than a join, a request with several
                ' matching documents still appears once.
                Dim vitalsNumber = searchCriteria.VitalsRequestNumber.Trim
                query = query.Where(Function(r) dataContext.ERequestDocumentEntities.Any(Function(d) d.ERequestId = r.ERequestID AndAlso d.VitalsOrderRequestId = vitalsNumber))
            End If
            ' True keeps only requests with at least one eCertify document. False adds no filter;
            ' it does not limit the results to requests without eCertify documents.
            If searchCriteria.ECertifyEnabled Then
                query = query.Where(Function(r) dataContext.ERequestDocumentEntities.Any(Function(d) d.ERequestId = r.ERequestID AndAlso d.ECertify))
            End If

            ' DocumentCount is a correlated count worked out per row inside the same SQL
            ' statement. Rows come back newest submitted first.
            Dim items = (From r In query
                         Order By r.SubmittedDate Descending
                         Select New ERequestGridItem With {
                             .ERequestId = r.ERequestID,
                             .RequestNumber = r.RequestNumber,
                             .Customer = r.Customer,
                             .CustomerEmail = r.CustomerEmail,
                             .SubmittedDate = r.SubmittedDate,
                             .StatusId = r.StatusId,
                             .Status = r.ERequestStatusEntity.Name,
                             .PaymentConfirmationNumber = r.PaymentConfirmationNumber,
                             .DateProcessed = r.DateProcessed,
                             .DocumentCount = dataContext.ERequestDocumentEntities.Count(Function(d) d.ERequestId = r.ERequestID)
                         }).ToList()

            ' The customer filter runs in memory after the query because _NameMatches is a .NET
            ' method that LINQ to Entities cannot translate. Every row passing the other filters
            ' is loaded first.
            If Not String.IsNullOrWhiteSpace(searchCriteria.CustomerName) Then
                items = items.Where(Function(item) _NameMatches(item.Customer, searchCriteria.CustomerName, searchCriteria.CustomerSearchType)).ToList()
            End If
            Return items
        End Using
    End Function

    ''' <summary>
    ''' The eRequest with its documents (form, status, receipting instrument, rejection reasons), or
    ''' Nothing when no eRequest has this id.
    ''' </summary>
    Public Function GetERequestDTO(requestId As Integer) As ERequestDTO
        Using dataContext = New BrateNoDataContext(_connectionString)
            ' SingleOrDefault throws if two requests share the id.
            Dim request = dataContext.ERequestEntities.Include(Function(r) r.ERequestStatusEntity).SingleOrDefault(Function(r) r.ERequestID = requestId)
            If request Is Nothing Then
                Return Nothing
            End If

            ' The header is filled first. Status falls back to an empty string when the status row
            ' is not loaded.
            Dim result As New ERequestDTO With {
                .ERequestId = request.ERequestID,
                .RequestNumber = request.RequestNumber,
                .Customer = request.Customer,
                .CustomerEmail = request.CustomerEmail,
                .SubmittedDate = request.SubmittedDate,
                .StatusId = request.StatusId,
                .Status = If(request.ERequestStatusEntity Is Nothing, String.Empty, request.ERequestStatusEntity.Name),
                .ShippingDescription = request.ShippingDescription,
                .ShippingAmount = request.ShippingAmount,
                .PaymentConfirmationNumber = request.PaymentConfirmationNumber,
                .ReceiptId = request.ReceiptId,
                .DateProcessed = request.DateProcessed,
                .PackageRejectionReason = request.PackageRejectionReason}

            ' Documents are ordered by id, so the DocumentSequence numbers given below follow id
            ' order.
            Dim documents = dataContext.ERequestDocumentEntities.
                Include(Function(d) d.ERequestFormEntity).
                Include(Function(d) d.ERequestDocumentStatusEntity).
                Include(Function(d) d.RejectionReasons).
                Where(Function(d) d.ERequestId = requestId).
                OrderBy(Function(d) d.ERequestDocumentId).ToList()
            ' Instrument names are fetched in one query for all the distinct instrument ids, not
            ' one query per document; Contains becomes an SQL IN list.
            Dim instrumentIds = documents.Where(Function(d) d.ERequestFormEntity IsNot Nothing).Select(Function(d) d.ERequestFormEntity.ReceiptInstrumentId).Distinct().ToList()
            Dim instrumentNames = dataContext.InstrumentEntities.Where(Function(i) instrumentIds.Contains(i.InstrumentId)).ToDictionary(Function(i) i.InstrumentId, Function(i) i.Name)
            ' Documents with no DocumentId are skipped here and later get an empty DocumentNumber.
            Dim documentIds = documents.Where(Function(d) d.DocumentId.HasValue).Select(Function(d) d.DocumentId.Value).ToList()
            Dim documentNumbers = dataContext.DocumentEntities.Where(Function(d) documentIds.Contains(d.DocumentId)).ToDictionary(Function(d) d.DocumentId, Function(d) d.DocumentNumber)

            ' The sequence is not stored; it is the 1-based position in id order. For example,
            ' documents with ids 40, 17 and 52 get sequences 2, 1 and 3.
            Dim sequence As Integer = 0
            For Each document In documents
                sequence += 1
                Dim form = document.ERequestFormEntity
                ' A null SourceId or ReturnMethodId becomes 0. UpdateRequestDocumentFromUser turns
                ' 0 back into null, so a round trip keeps nulls.
                Dim item As New ERequestDocumentDTO With {
                    .ERequestItemId = document.ERequestDocumentId,
                    .DocumentData = document.DocumentData,
                    .StatusId = document.ERequestDocumentStatusId,
                    .Status = If(document.ERequestDocumentStatusEntity Is Nothing, String.Empty, document.ERequestDocumentStatusEntity.Name),
                    .DocumentSourceId = document.DocumentSourceId,
                    .DocumentId = document.DocumentId,
                    .DocumentNumber = If(document.DocumentId.HasValue AndAlso documentNumbers.ContainsKey(document.DocumentId.Value), documentNumbers(document.DocumentId.Value), String.Empty),
                    .ERequestFormId = document.ERequestFormId,
                    .IdMeVerifiedName = document.IdMeVerifiedName,
                    .RequestedByName = document.RequestedByName,
                    .RequestedByStreetAddress1 = document.RequestedByStreetAddress1,
                    .RequestedByStreetAddress2 = document.RequestedByStreetAddress2,
                    .RequestedByCity = document.RequestedByCity,
                    .RequestedByState = document.RequestedByState,
                    .RequestedByZip = document.RequestedByZip,
                    .RequestedByPhone = document.RequestedByPhone,
                    .RequestedByEmail = document.RequestedByEmail,
                    .NumberOfCopies = document.NumberOfCopies,
                    .Notes = document.Notes,
                    .ReturnTo = document.ReturnTo,
                    .DateProcessed = document.DateProcessed,
                    .SourceId = If(document.SourceId, 0),
                    .ReturnMethodId = If(document.ReturnMethodId, 0),
                    .VitalsOrderRequestId = document.VitalsOrderRequestId,
                    .ECertify = document.ECertify,
                    .ECertifyProcessed = document.ECertifyProcessed,
                    .PaperCertifiedCopy = document.PaperCertifiedCopy,
                    .PageCount = document.ReturnDocumentPageCount,
                    .DocumentSequence = sequence}
                ' Without a form, the form fields keep their defaults. The instrument name is
                ' empty when the lookup has no entry for the id.
                If form IsNot Nothing Then
                    item.ERequestFormName = form.Name
                    item.FormPDFPath = form.PDFPath
                    item.ERequestTypeId = form.ERequestTypeId
                    item.ReceiptingInstrumentId = form.ReceiptInstrumentId
                    item.ReceiptingDepartmentId = form.ReceiptDepartmentId
                    item.ReceiptingInstrumentName = If(instrumentNames.ContainsKey(form.ReceiptInstrumentId), instrumentNames(form.ReceiptInstrumentId), String.Empty)
                End If
                ' Every stored rejection reason is shown as checked, and a null collection is
                ' treated as empty.
                For Each reason In If(document.RejectionReasons, New List(Of ERequestDocumentRejectionReasonsEntity))
                    item.RejectionReasons.Add(New Common.Bindings.ERequests.RejectionBinding With {.Reason = reason.Reason, .IsChecked = True})
                Next
                result.Documents.Add(item)
            Next
            Return result
        End Using
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleDataAccess)>
    Public Function GetERequestStatuses() As List(Of ERequestStatusEntity)
        Using dataContext = New BrateNoDataContext(_connectionString)
            ' Statuses come back in id order, not by name.
            Return dataContext.ERequestStatusEntities.OrderBy(Function(s) s.ERequestStatusId).ToList()
        End Using
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleDataAccess)>
    Public Function GetERequestTypeListing() As List(Of StringIntegerContainer)
        Using dataContext = New BrateNoDataContext(_connectionString)
            ' ToList runs the query before the projection because LINQ to Entities cannot call the
            ' StringIntegerContainer constructor inside a query.
            Return dataContext.ERequestTypeEntities.OrderBy(Function(t) t.Name).ToList().
                Select(Function(t) New StringIntegerContainer(t.Name, t.ERequestTypeId)).ToList()
        End Using
    End Function

    ''' <summary>
    ''' How many eRequests wait in the status given (an ERequestOrderStatuses value), as the pending
    ''' eRequests task counts them.
    ''' </summary>
    Public Function GetPendingeRequestTasks(optionSetId As Integer) As Integer
        Using dataContext = New BrateNoDataContext(_connectionString)
            ' Counts the requests whose StatusId equals the value passed in.
            Return dataContext.ERequestEntities.Count(Function(r) r.StatusId = optionSetId)
        End Using
    End Function

    ''' <summary>How many eRequests are received and not yet processed.</summary>
    Public Function GetRecievedPackageCount() As Integer
        Using dataContext = New BrateNoDataContext(_connectionString)
            ' The enum is cast to a local Integer so the count compares integers in SQL.
            Dim received = CInt(ERequestOrderStatuses.Received)
            Return dataContext.ERequestEntities.Count(Function(r) r.StatusId = received)
        End Using
    End Function

    ''' <summary>Adds a new eRequest, or stores the changes to one that has an id.</summary>
    Public Sub SaveERequest(eRequestEntity As ERequestEntity)
        Using dataContext = New BrateNoDataContext(_connectionString)
            ' Id 0 is treated as a new row. Otherwise the entity is attached as Modified, which
            ' writes every scalar column from the object passed in, including any the caller left
            ' unset.
            If eRequestEntity.ERequestID = 0 Then
                dataContext.ERequestEntities.Add(eRequestEntity)
            Else
                dataContext.Entry(eRequestEntity).State = EntityState.Modified
            End If
            dataContext.SaveChanges()
        End Using
    End Sub

    ''' <summary>Adds a new eRequest document, or stores the changes to one that has an id.</summary>
    Public Sub SaveeRequestDocument(eRequestDocumentEntity As ERequestDocumentEntity)
        Using dataContext = New BrateNoDataContext(_connectionString)
            ' Same add-or-update rule as SaveERequest: id 0 adds a document, any other id
            ' overwrites every column.
            If eRequestDocumentEntity.ERequestDocumentId = 0 Then
                dataContext.ERequestDocumentEntities.Add(eRequestDocumentEntity)
            Else
                dataContext.Entry(eRequestDocumentEntity).State = EntityState.Modified
            End If
            dataContext.SaveChanges()
        End Using
    End Sub

    ''' <summary>
    ''' Stores what the user changed on an eRequest document: status, document, requester, copies,
    ''' return details, certification, and its rejection reasons (the checked ones replace the stored).
    ''' </summary>
    Public Sub UpdateRequestDocumentFromUser(requestDocument As ERequestDocumentDTO)
        Using dataContext = New BrateNoDataContext(_connectionString)
            ' Single throws when the id is unknown. The reasons are loaded eagerly so they can be
            ' removed below.
            Dim stored = dataContext.ERequestDocumentEntities.Include(Function(d) d.RejectionReasons).Single(Function(d) d.ERequestDocumentId = requestDocument.ERequestItemId)
            stored.ERequestDocumentStatusId = requestDocument.StatusId
            stored.DocumentId = requestDocument.DocumentId
            stored.DocumentData = requestDocument.DocumentData
            stored.ERequestFormId = requestDocument.ERequestFormId
            stored.DocumentSourceId = requestDocument.DocumentSourceId
            stored.RequestedByName = requestDocument.RequestedByName
            stored.RequestedByStreetAddress1 = requestDocument.RequestedByStreetAddress1
            stored.RequestedByStreetAddress2 = requestDocument.RequestedByStreetAddress2
            stored.RequestedByCity = requestDocument.RequestedByCity
            stored.RequestedByState = requestDocument.RequestedByState
            stored.RequestedByZip = requestDocument.RequestedByZip
            stored.RequestedByPhone = requestDocument.RequestedByPhone
            stored.RequestedByEmail = requestDocument.RequestedByEmail
            stored.NumberOfCopies = requestDocument.NumberOfCopies
            stored.Notes = requestDocument.Notes
            stored.ReturnTo = requestDocument.ReturnTo
            stored.DateProcessed = requestDocument.DateProcessed
            ' 0 is stored as null, the reverse of the mapping in GetERequestDTO.
            stored.SourceId = If(requestDocument.SourceId = 0, CType(Nothing, Integer?), requestDocument.SourceId)
            stored.ReturnMethodId = If(requestDocument.ReturnMethodId = 0, CType(Nothing, Integer?), requestDocument.ReturnMethodId)
            stored.ECertify = requestDocument.ECertify
            stored.PaperCertifiedCopy = requestDocument.PaperCertifiedCopy
            ' IdMeVerifiedName, VitalsOrderRequestId and ECertifyProcessed are not copied, so they
            ' keep their stored values. ECertifyProcessed is set only by
            ' SetCertifyProcessedForERequestDocument.
            stored.ReturnDocumentPageCount = requestDocument.PageCount

            ' The reasons are replaced, not merged. All stored rows are deleted and one row is
            ' added for each checked binding, so an unchecked reason disappears. ToList copies the
            ' collection first so removing rows does not change the collection being looped over.
            For Each reason In stored.RejectionReasons.ToList()
                dataContext.ERequestDocumentRejectionReasonsEntities.Remove(reason)
            Next
            For Each reason In requestDocument.RejectionReasons.Where(Function(r) r.IsChecked)
                dataContext.ERequestDocumentRejectionReasonsEntities.Add(New ERequestDocumentRejectionReasonsEntity With {
                    .ERequestDocumentId = stored.ERequestDocumentId, .Reason = reason.Reason})
            Next
            ' A single SaveChanges writes the field updates and the reason replacement together in
            ' one transaction.
            dataContext.SaveChanges()
        End Using
    End Sub

    ''' <summary>Stores what the user changed on an eRequest: status, shipping, processing and rejection.</summary>
    Public Sub UpdateRequestFromUser(request As ERequestDTO)
        Using dataContext = New BrateNoDataContext(_connectionString)
            ' Single throws when the id is unknown. RequestNumber, SubmittedDate and
            ' PaymentConfirmationNumber are not copied and keep their stored values.
            Dim stored = dataContext.ERequestEntities.Single(Function(r) r.ERequestID = request.ERequestId)
            stored.StatusId = request.StatusId
            stored.Customer = request.Customer
            stored.CustomerEmail = request.CustomerEmail
            stored.ShippingDescription = request.ShippingDescription
            stored.ShippingAmount = request.ShippingAmount
            stored.ReceiptId = request.ReceiptId
            stored.DateProcessed = request.DateProcessed
            stored.PackageRejectionReason = request.PackageRejectionReason
            dataContext.SaveChanges()
        End Using
    End Sub

    ''' <summary>Marks the eRequest document's electronic certification as done.</summary>
    Public Sub SetCertifyProcessedForERequestDocument(eRequestDocumentId As Integer)
        Using dataContext = New BrateNoDataContext(_connectionString)
            ' Single throws for an unknown id. Calling this again on a document already marked
            ' changes nothing.
            Dim stored = dataContext.ERequestDocumentEntities.Single(Function(d) d.ERequestDocumentId = eRequestDocumentId)
            stored.ECertifyProcessed = True
            dataContext.SaveChanges()
        End Using
    End Sub

    ''' <summary>
    ''' Whether the name matches the value by the search type: begins with, ends with or equals for
    ''' those types, contains for the others; case is ignored.
    ''' </summary>
    Private Shared Function _NameMatches(name As String, value As String, searchType As SearchTypes) As Boolean
        ' A blank search value matches every name.
        If String.IsNullOrWhiteSpace(value) Then
            Return True
        End If
        ' A null name is treated as empty, so it fails every match against a non-blank value.
        Dim text = If(name, String.Empty)
        Dim wanted = value.Trim
        Select Case searchType
            Case SearchTypes.BeginsWith
                Return text.StartsWith(wanted, StringComparison.OrdinalIgnoreCase)
            Case SearchTypes.EndsWith
                Return text.EndsWith(wanted, StringComparison.OrdinalIgnoreCase)
            Case SearchTypes.Equals
                ' Only Equals trims the name. For example, a name "Ann Lee " with a trailing space
                ' fails EndsWith "lee" but passes Equals "ann lee".
                Return String.Equals(text.Trim, wanted, StringComparison.OrdinalIgnoreCase)
            Case Else
                ' Any search type other than the three above falls through to a contains match,
                ' done with IndexOf and a case-insensitive ordinal comparison.
                Return text.IndexOf(wanted, StringComparison.OrdinalIgnoreCase) >= 0
        End Select
    End Function

End Class
End Namespace
