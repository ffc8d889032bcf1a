Imports BrateNo.Common.ReportCriteriaForms
Imports BrateNo.Common.Reports.POCO
Imports BrateNo.DataAccess.Data

Namespace DAL

    Partial Public Class ReportsDal

#Region "Birth and death record reports"

        ''' <summary>
        ''' The birth and/or death records of the criteria's dates and document numbers, in the order
        ''' asked for; the detail fields hold the parents and place of birth, or the place of death and
        ''' burial.
        ''' </summary>
        Public Function GetBirthDeathRecords(criteria As BirthDeathRecordsReportCriteria) As List(Of BirthDeathRecordsData)
            Dim records As List(Of BirthDeathRecordsData)
            Using dataContext As New BrateNoDataContext(_connectionString)
                ' No criteria reach this query, so every birth or death record with a document is
                ' read. All filtering and sorting below runs in memory over that whole set. The
                ' document join is inner, so a record whose DocumentID matches no document is
                ' dropped. The primary instrument and its name are left joins, so InstrumentName
                ' may be Nothing.
                Dim rows = (From record In dataContext.BirthAndDeathEntities
                            Join document In dataContext.DocumentEntities On record.DocumentID Equals document.DocumentId
                            Group Join docInstrument In dataContext.DocumentInstrumentEntities.Where(Function(entity) entity.IsPrimary) On document.DocumentId Equals docInstrument.DocumentId Into foundDocInstruments = Group
                            From docInstrument In foundDocInstruments.DefaultIfEmpty()
                            Group Join instrument In dataContext.InstrumentEntities On docInstrument.InstrumentId Equals instrument.InstrumentId Into foundInstruments = Group
                            From instrument In foundInstruments.DefaultIfEmpty()
                            Select record, document.DocumentNumber, document.DocumentDate, document.DateRecorded, InstrumentName = instrument.Name).ToList()
                records = rows.Select(Function(row)
                                          ' A record counts as a birth only when RecordType is
                                          ' "Birth" in any letter case. Every other value,
                                          ' including Nothing or an empty string, makes it a
                                          ' death, so IsBirth and IsDeath are always opposite 1
                                          ' and 0 values.
                                          Dim isBirth = String.Equals(row.record.RecordType, "Birth", StringComparison.OrdinalIgnoreCase)
                                          ' The four detail fields take the same slots for both
                                          ' types, in this order: Mother/PlaceOfDeath,
                                          ' Father/Cemetery, CityBirth/Plot,
                                          ' CountyBirth/Informant. The SSN is decrypted only when
                                          ' the criteria ask for it and one is stored; otherwise
                                          ' it is an empty string.
                                          Return New BirthDeathRecordsData With {
                                              .DocumentNumber = row.DocumentNumber,
                                              .InstrumentName = row.InstrumentName,
                                              .DocumentDate = row.DocumentDate,
                                              .RecordDateTime = row.DateRecorded,
                                              .FirstName = row.record.FirstName,
                                              .MiddleName = row.record.MiddleName,
                                              .LastName = row.record.LastName,
                                              .Suffix = row.record.Suffix,
                                              .BirthDate = row.record.BirthDate,
                                              .DeathDate = row.record.DeathDate,
                                              .IsBirth = If(isBirth, 1, 0),
                                              .IsDeath = If(isBirth, 0, 1),
                                              .Sex = row.record.Gender,
                                              .SSN = If(criteria.IncludeSSN AndAlso Not String.IsNullOrWhiteSpace(row.record.SSN), DecryptSSN(row.record.SSN), String.Empty),
                                              .DetailField1 = If(isBirth, row.record.Mother, row.record.PlaceOfDeath),
                                              .DetailField2 = If(isBirth, row.record.Father, row.record.Cemetery),
                                              .DetailField3 = If(isBirth, row.record.CityBirth, row.record.Plot),
                                              .DetailField4 = If(isBirth, row.record.CountyBirth, row.record.Informant)}
                                      End Function).ToList()
            End Using

            ' Any record type other than BirthOnly or DeathOnly keeps both kinds.
            Select Case criteria.RecordType
                Case BirthDeathRecordsReportCriteria.RecordTypes.BirthOnly
                    records = records.Where(Function(record) record.IsBirth = 1).ToList()
                Case BirthDeathRecordsReportCriteria.RecordTypes.DeathOnly
                    records = records.Where(Function(record) record.IsDeath = 1).ToList()
            End Select
            ' A record must pass every condition. An unset date range passes everything, but a set
            ' one drops records that lack that date; setting BirthDateFrom drops every record
            ' without a BirthDate. Document number bounds compare as text, ordinal and ignoring
            ' case, not as numbers. With From "100" and To "200", "1500" passes ("15" > "10" and
            ' "1" < "2"), while "99" fails because "9" > "2".
            records = records.Where(Function(record) _InRange(record.BirthDate, criteria.BirthDateFrom, criteria.BirthDateTo) AndAlso
                                                     _InRange(record.DeathDate, criteria.DeathDateFrom, criteria.DeathDateTo) AndAlso
                                                     _InRange(record.RecordDateTime, criteria.RecordDateFrom, criteria.RecordDateTo) AndAlso
                                                     (String.IsNullOrWhiteSpace(criteria.DocumentNumberFrom) OrElse String.Compare(record.DocumentNumber, criteria.DocumentNumberFrom, StringComparison.OrdinalIgnoreCase) >= 0) AndAlso
                                                     (String.IsNullOrWhiteSpace(criteria.DocumentNumberTo) OrElse String.Compare(record.DocumentNumber, criteria.DocumentNumberTo, StringComparison.OrdinalIgnoreCase) <= 0)).ToList()

            ' OrderBy is stable, so ties keep the order the rows were read in. Records with no
            ' date sort before all dated ones when sorting by birth or death date.
            Select Case criteria.SortType
                Case BirthDeathRecordsReportCriteria.SortTypes.BirthDate
                    Return records.OrderBy(Function(record) record.BirthDate).ToList()
                Case BirthDeathRecordsReportCriteria.SortTypes.DeathDate
                    Return records.OrderBy(Function(record) record.DeathDate).ToList()
                Case BirthDeathRecordsReportCriteria.SortTypes.LastNameAlphabetical
                    Return records.OrderBy(Function(record) record.LastName).ThenBy(Function(record) record.FirstName).ToList()
                ' Sorting by document number, and any other sort type, orders the numbers as text,
                ' so "1500" comes before "200".
                Case Else
                    Return records.OrderBy(Function(record) record.DocumentNumber).ToList()
            End Select
        End Function

        ''' <summary>
        ''' A date with no value is outside every range that has a bound; dates compare by day.
        ''' </summary>
        Private Shared Function _InRange(value As Date?, fromDate As Date?, toDate As Date?) As Boolean
            ' With neither bound set, even a missing date passes. This is why death records
            ' survive when only a birth date range is given.
            If Not fromDate.HasValue AndAlso Not toDate.HasValue Then Return True
            If Not value.HasValue Then Return False
            ' Time of day is dropped on both sides, so the To bound covers its whole day: 5 May
            ' 23:59 passes a To of 5 May 00:00.
            Return (Not fromDate.HasValue OrElse value.Value.Date >= fromDate.Value.Date) AndAlso (Not toDate.HasValue OrElse value.Value.Date <= toDate.Value.Date)
        End Function

        ''' <summary>
        ''' The death record of the document with this number, with its book, page and volume and the
        ''' office, county and clerk the abstract names.
        ''' </summary>
        Public Function GetDeathAbstract(documentNumber As String) As AbstractOfDeath
            Using dataContext As New BrateNoDataContext(_connectionString)
                ' The document number must match exactly, and only records whose RecordType is
                ' "Death" qualify. The primary instrument is a left join, so a record without one
                ' is still found, with docInstrument set to Nothing.
                Dim row = (From record In dataContext.BirthAndDeathEntities
                           Join document In dataContext.DocumentEntities On record.DocumentID Equals document.DocumentId
                           Group Join docInstrument In dataContext.DocumentInstrumentEntities.Where(Function(entity) entity.IsPrimary) On document.DocumentId Equals docInstrument.DocumentId Into foundDocInstruments = Group
                           From docInstrument In foundDocInstruments.DefaultIfEmpty()
                           Where document.DocumentNumber = documentNumber AndAlso record.RecordType = "Death"
                           Select record, document, docInstrument).FirstOrDefault()
                ' Nothing is returned when no death record carries this document number; a birth
                ' record with the same number does not count.
                If row Is Nothing Then Return Nothing
                ' Only the four option keys the abstract needs are read, in one query while the
                ' context is still open. They are then looked up in memory.
                Dim options = dataContext.OptionEntities.Where(Function(entity) entity.OptionKey = "county_name" OrElse entity.OptionKey = "office_state" OrElse
                                                                   entity.OptionKey = "clerk_name" OrElse entity.OptionKey = "office_name").ToList()
                ' A key absent from the options gives an empty string. If a key is stored more
                ' than once, the first value read is used.
                Dim optionValue = Function(key As String) If(options.Where(Function(entity) entity.OptionKey = key).Select(Function(entity) entity.OptionValue).FirstOrDefault(), String.Empty)
                ' Book, Page and Volume fall back to empty strings when there is no primary
                ' instrument, and Volume is filled from VolCert. CurrentDate is the day the
                ' abstract is built, as a short date.
                Return New AbstractOfDeath With {
                    .FirstName = row.record.FirstName,
                    .MiddleName = row.record.MiddleName,
                    .LastName = row.record.LastName,
                    .Suffix = row.record.Suffix,
                    .DeathDate = row.record.DeathDate,
                    .BirthDate = row.record.BirthDate,
                    .PlaceOfDeath = row.record.PlaceOfDeath,
                    .Cemetery = row.record.Cemetery,
                    .Plot = row.record.Plot,
                    .Mother = row.record.Mother,
                    .Father = row.record.Father,
                    .Gender = row.record.Gender,
                    .RecordDateTime = row.document.DateRecorded,
                    .DocumentDate = row.document.DocumentDate,
                    .FileNumber = row.document.FileNumber,
                    .Book = If(row.docInstrument Is Nothing, String.Empty, row.docInstrument.Book),
                    .Page = If(row.docInstrument Is Nothing, String.Empty, row.docInstrument.Page),
                    .Volume = If(row.docInstrument Is Nothing, String.Empty, row.docInstrument.VolCert),
                    .County = optionValue("county_name"),
                    .State = optionValue("office_state"),
                    .Clerk = optionValue("clerk_name"),
                    .OfficeName = optionValue("office_name"),
                    .CurrentDate = Now.ToShortDateString()}
            End Using
        End Function

#End Region

    End Class

End Namespace
