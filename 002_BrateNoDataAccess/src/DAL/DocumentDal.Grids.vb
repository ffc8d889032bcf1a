Imports BrateNo.Common.Criteria
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.Data

Namespace DAL
Partial Public Class DocumentDal

#Region " Documents grid "

    ''' <summary>
    ''' Runs the documents grid query for the criteria (one batch of document ids at most) and adds
    ''' its rows to the results: each document with its primary instrument, filtered by the
    ''' criteria's expression, in document order, at most MaxRecords rows when that is set.
    ''' </summary>
    Private Sub _RunDocumentsForDocumentsGridQuery(criteria As DocumentSearchCriteria(Of DocumentsGridDocumentQueryableItem), results As List(Of Object))
        ' A new context is opened for each call and disposed at End Using, so the deferred query
        ' built below has to run, through the ToList call further down, before this block ends.
        Using uow = New BrateNoDataContext(_connectionString)
            ' The inner From over DocumentInstruments with the IsPrimary filter drops documents
            ' that have no primary instrument, and gives one row for each primary instrument a
            ' document has. Null numeric and flag columns become 0, 0D or False here.
            ' InstrumentGroupIds, AssesorNumbers, CreatorId, DocumentNumberPadded and
            ' RestrictedInstrument are not copied into the grid row, but the criteria expression
            ' can test them. Assessor numbers are lower-cased, so any expression on them sees
            ' lower-case text.
            Dim query = From documentEntity In uow.DocumentEntities
                        From documentInstrumentEntity In documentEntity.DocumentInstruments
                        Where documentInstrumentEntity.IsPrimary
                        Order By documentEntity.DocumentId
                        Select New DocumentsGridDocumentQueryableItem() With {
                            .DocumentId = documentEntity.DocumentId,
                            .DocumentNumber = documentEntity.DocumentNumber,
                            .DocumentNumberPadded = documentEntity.DocumentNumberPadded,
                            .DepartmentId = documentEntity.DepartmentId.Value,
                            .CreatorId = If(documentEntity.CreatorId, 0),
                            .DocumentDate = documentEntity.DocumentDate,
                            .RecordedDate = documentEntity.DateRecorded,
                            .ValidationDate = documentEntity.ValidatedDate,
                            .DateReturned = documentEntity.DateReturned,
                            .ExpirationDate = documentEntity.ExpirationDate,
                            .FileNumber = documentEntity.FileNumber,
                            .NumberOfPages = If(documentEntity.Pages, 0),
                            .Consideration = If(documentEntity.Consideration, 0D),
                            .MortgageAmount = If(documentEntity.MortgageAmount, 0D),
                            .DocumentNotes = documentEntity.Notes,
                            .InternalNotes = documentEntity.InternalNotes,
                            .ReleasedBy = documentEntity.ReleasedBy,
                            .UCCDescription = documentEntity.UCCDescription,
                            .IsERecorded = If(documentEntity.IsERecorded, False),
                            .ReturnMethod = documentEntity.ReturnMethod,
                            .Source = documentEntity.Source,
                            .ReceiptId = documentEntity.ReceiptId,
                            .InstrumentName = documentInstrumentEntity.InstrumentEntity.Name,
                            .InstrumentCode = documentInstrumentEntity.InstrumentEntity.Code,
                            .RestrictedInstrument = documentInstrumentEntity.InstrumentEntity.Restricted,
                            .InstrumentGroupIds = (From member In uow.InstrumentGroupInstrumentEntities
                                                   Where member.InstrumentId = documentInstrumentEntity.InstrumentId
                                                   Select member.InstrumentGroupId).ToList(),
                            .AssesorNumbers = (From assessorNumber In documentEntity.AssessorNumbers
                                               Select assessorNumber.AssessorNumber1.ToLower()).ToList(),
                            .Book = documentInstrumentEntity.Book,
                            .Page = documentInstrumentEntity.Page,
                            .VolCert = documentInstrumentEntity.VolCert
                        }

            ' The filter is added after the projection, so the criteria expression is written
            ' against DocumentsGridDocumentQueryableItem. It still becomes part of the SQL sent to
            ' the server, together with the ordering.
            If criteria.HasCriteria Then
                query = query.Where(criteria.ToExpression)
            End If
            ' Take comes after the ordering by DocumentId, so a limit keeps the lowest ids. For
            ' example, MaxRecords 500 with 1200 matches returns ids in ascending order up to the
            ' 500th. A value of 0 or less means no limit.
            If criteria.MaxRecords > 0 Then
                query = query.Take(criteria.MaxRecords)
            End If

            ' All department names are loaded into memory once per call and keyed by id. A
            ' document whose department is not in the table gets Nothing as its name instead of
            ' throwing.
            Dim departments = uow.DepartmentEntities.ToDictionary(Function(department) department.DepartmentId, Function(department) department.DepartmentName)
            ' ToList runs the SQL here. The rest of the mapping runs in memory with .NET
            ' formatting. "hh" is the 12-hour clock, so 14:05:09 becomes "02:05 PM", or "02:05:09
            ' PM" when UseLongTimeFormat is set, and a missing recorded date gives an empty
            ' string. Rows are appended to results, so repeated calls build up rows in one list.
            results.AddRange(query.ToList().Select(Function(item) New DocumentsGridDocument With {
                .DocumentId = item.DocumentId,
                .DocumentNumber = item.DocumentNumber,
                .DepartmentName = If(departments.ContainsKey(item.DepartmentId), departments(item.DepartmentId), Nothing),
                .DocumentDate = item.DocumentDate,
                .RecordedDate = item.RecordedDate,
                .RecordedTime = If(item.RecordedDate.HasValue, item.RecordedDate.Value.ToString(If(criteria.UseLongTimeFormat, "hh:mm:ss tt", "hh:mm tt")), String.Empty),
                .ValidatedDate = item.ValidationDate,
                .DateReturned = item.DateReturned,
                .ExpirationDate = item.ExpirationDate,
                .FileNumber = item.FileNumber,
                .NumberOfPages = item.NumberOfPages,
                .Consideration = item.Consideration.ToString(),
                .ConsiderationNumeric = item.Consideration,
                .MortgageAmount = item.MortgageAmount.ToString(),
                .MortgageAmountNumeric = item.MortgageAmount,
                .Notes = item.DocumentNotes,
                .InternalNotes = item.InternalNotes,
                .ReleasedBy = item.ReleasedBy,
                .UCCDescription = item.UCCDescription,
                .IsERecorded = item.IsERecorded,
                .ReturnMethod = item.ReturnMethod,
                .Source = item.Source,
                .ReceiptId = item.ReceiptId,
                .InstrumentName = item.InstrumentName,
                .InstrumentCode = item.InstrumentCode,
                .Book = item.Book,
                .Page = item.Page,
                .VolCert = item.VolCert
            }))
        End Using
    End Sub

#End Region

End Class
End Namespace
