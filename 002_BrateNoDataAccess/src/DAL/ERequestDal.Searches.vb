Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO.Results
Imports BrateNo.DataAccess.Data

Namespace DAL
Partial Public Class ERequestDal

    ''' <summary>
    ''' Recorded births (BirthAndDeath rows of type Birth) born within the dates given, of the city,
    ''' county and gender given, whose names and parents match by their search types.
    ''' </summary>
    Public Function PerformBirthSearch(criteria As ERequestBirthSearchCriteria) As List(Of ERequestDocumentSearchBirthResult)
        ' The context stays open until End Using, so the per-row document lookups at the Return
        ' must run before it closes; the ToList there forces them to run in time.
        Using dataContext = New BrateNoDataContext(_connectionString)
            ' Only the record type and the optional date bounds go to the database; everything
            ' else is tested on the loaded rows.
            Dim query = dataContext.BirthAndDeathEntities.Where(Function(b) b.RecordType = "Birth")
            If criteria.BirthDateFrom.HasValue Then
                ' Taking .Date drops any time of day, so the lower bound starts at midnight of the
                ' From day.
                Dim fromDate = criteria.BirthDateFrom.Value.Date
                query = query.Where(Function(b) b.BirthDate >= fromDate)
            End If
            If criteria.BirthDateTo.HasValue Then
                ' The upper bound is exclusive and set to midnight of the next day, so every time
                ' on the To day is included: a To value of noon on some day becomes midnight
                ' starting the following day, and a row at 23:59 on the To day still passes.
                Dim toDate = criteria.BirthDateTo.Value.Date.AddDays(1)
                query = query.Where(Function(b) b.BirthDate < toDate)
            End If
            ' ToList loads the candidate rows first, so the name, parent, city, county and gender
            ' tests run in memory through _NameMatches rather than in SQL.
            Dim rows = query.ToList().Where(Function(b)
                                                ' Parent1 is tested against Mother and Parent2
                                                ' against Father; city, county and gender always use
                                                ' SearchTypes.Equals whatever search types the
                                                ' criteria carry.
                                                Return _NameMatches(b.FirstName, criteria.FirstName, criteria.FirstNameSearchType) AndAlso
                                                    _NameMatches(b.MiddleName, criteria.MiddleName, criteria.MiddleNameSearchType) AndAlso
                                                    _NameMatches(b.LastName, criteria.LastName, criteria.LastNameSearchType) AndAlso
                                                    _NameMatches(b.Mother, criteria.Parent1, criteria.Parent1SearchType) AndAlso
                                                    _NameMatches(b.Father, criteria.Parent2, criteria.Parent2SearchType) AndAlso
                                                    _NameMatches(b.CityBirth, criteria.BirthCity, SearchTypes.Equals) AndAlso
                                                    _NameMatches(b.CountyBirth, criteria.BirthCounty, SearchTypes.Equals) AndAlso
                                                    _NameMatches(b.Gender, criteria.Gender, SearchTypes.Equals)
                                            End Function).ToList()
            ' Each result calls _DocumentResult, which makes its own database queries, so the
            ' number of queries grows with the number of matching rows.
            Return rows.Select(Function(b) _BirthResult(dataContext, b)).ToList()
        End Using
    End Function

    ''' <summary>
    ''' Recorded deaths (BirthAndDeath rows of type Death) within the dates given, of the gender and
    ''' SSN given (the SSN as stored, encrypted), whose names match by their search types.
    ''' </summary>
    Public Function PerformDeathSearch(criteria As ERequestDeathSearchCriteria) As List(Of ERequestDocumentSearchDeathResult)
        ' Works like PerformBirthSearch but on Death rows, with DeathDate bounds and an optional
        ' SSN filter applied in the database.
        Using dataContext = New BrateNoDataContext(_connectionString)
            Dim query = dataContext.BirthAndDeathEntities.Where(Function(b) b.RecordType = "Death")
            If criteria.DeathDateFrom.HasValue Then
                Dim fromDate = criteria.DeathDateFrom.Value.Date
                query = query.Where(Function(b) b.DeathDate >= fromDate)
            End If
            ' As with the birth search, the To bound becomes midnight after the To day and is
            ' exclusive.
            If criteria.DeathDateTo.HasValue Then
                Dim toDate = criteria.DeathDateTo.Value.Date.AddDays(1)
                query = query.Where(Function(b) b.DeathDate < toDate)
            End If
            ' A null, empty or whitespace SSN adds no filter; otherwise the stored SSN must equal
            ' the given string exactly.
            If Not String.IsNullOrWhiteSpace(criteria.SSN) Then
                ' Copied to a local so the query expression captures a plain string rather than
                ' the criteria object.
                Dim ssn = criteria.SSN
                query = query.Where(Function(b) b.SSN = ssn)
            End If
            ' Only the three names and gender are tested in memory here; there are no parent or
            ' place checks as in the birth search.
            Dim rows = query.ToList().Where(Function(b)
                                                Return _NameMatches(b.FirstName, criteria.FirstName, criteria.FirstNameSearchType) AndAlso
                                                    _NameMatches(b.MiddleName, criteria.MiddleName, criteria.MiddleNameSearchType) AndAlso
                                                    _NameMatches(b.LastName, criteria.LastName, criteria.LastNameSearchType) AndAlso
                                                    _NameMatches(b.Gender, criteria.Gender, SearchTypes.Equals)
                                            End Function).ToList()
            Return rows.Select(Function(b) _DeathResult(dataContext, b)).ToList()
        End Using
    End Function

    ''' <summary>
    ''' Marriage licences applied for and married within the dates given whose two parties (by party
    ''' type 1 and 2) match the names and dates of birth given.
    ''' </summary>
    Public Function PerformMarriageSearch(criteria As eRequestMarriageSearchCriteria) As List(Of ERequestMarriageSearchResult)
        Using dataContext = New BrateNoDataContext(_connectionString)
            ' AsQueryable gives the variable an IQueryable type, so the Where calls below can be
            ' reassigned to it and still run in the database.
            Dim query = dataContext.MarriageLicenseEntities.AsQueryable()
            If criteria.ApplicationDateFrom.HasValue Then
                Dim fromDate = criteria.ApplicationDateFrom.Value.Date
                query = query.Where(Function(l) l.ApplicationDate >= fromDate)
            End If
            If criteria.ApplicationDateTo.HasValue Then
                Dim toDate = criteria.ApplicationDateTo.Value.Date.AddDays(1)
                query = query.Where(Function(l) l.ApplicationDate < toDate)
            End If
            ' The ceremony bounds filter on MarriageDate, while the application bounds above
            ' filter on ApplicationDate; both pairs can be combined.
            If criteria.CeremonyDateFrom.HasValue Then
                Dim fromDate = criteria.CeremonyDateFrom.Value.Date
                query = query.Where(Function(l) l.MarriageDate >= fromDate)
            End If
            If criteria.CeremonyDateTo.HasValue Then
                Dim toDate = criteria.CeremonyDateTo.Value.Date.AddDays(1)
                query = query.Where(Function(l) l.MarriageDate < toDate)
            End If
            ' The licences are loaded before their parties, because the party filter needs their
            ' IDs.
            Dim licenses = query.ToList()
            ' Each ID is cast to Integer? so the list can be used in the Contains test against the
            ' party's LicenseId.
            Dim licenseIds = licenses.Select(Function(l) CType(l.LicenseID, Integer?)).ToList()
            ' All parties for all candidate licences are fetched in one query instead of one query
            ' per licence.
            Dim parties = dataContext.MarriagePartyEntities.Where(Function(p) licenseIds.Contains(p.LicenseId)).ToList()

            Dim results As New List(Of ERequestMarriageSearchResult)
            For Each license In licenses
                Dim licenseId = license.LicenseID
                ' Party type 1 and type 2 are the licence's two sides; if several parties share a
                ' type, the first one found is used, and a missing one gives Nothing.
                Dim party1 = parties.FirstOrDefault(Function(p) p.LicenseId = licenseId AndAlso p.Type = 1)
                Dim party2 = parties.FirstOrDefault(Function(p) p.LicenseId = licenseId AndAlso p.Type = 2)
                ' A licence is skipped if either side fails _PartyMatches; a missing party still
                ' passes when every criterion for that side is blank.
                If Not _PartyMatches(party1, criteria.Party1FirstName, criteria.Party1MiddleName, criteria.Party1LastName, criteria.Party1DOB) OrElse
                    Not _PartyMatches(party2, criteria.Party2FirstName, criteria.Party2MiddleName, criteria.Party2LastName, criteria.Party2DOB) Then
                    Continue For
                End If
                ' The document comes from RecordedDocID when it has a value, otherwise from
                ' DocumentID; a missing party shows as an empty name.
                results.Add(New ERequestMarriageSearchResult With {
                    .LicenseId = license.LicenseID,
                    .LicenseNumber = license.LicenseNumber,
                    .ApplicationDate = license.ApplicationDate,
                    .CeremonyDate = license.MarriageDate,
                    .IssuedByCounty = license.IssuedByCounty,
                    .IssuedBy = license.IssuedByTitle,
                    .Party1 = _FullName(party1),
                    .Party2 = _FullName(party2),
                    .Document = _DocumentResult(dataContext, If(license.RecordedDocID, license.DocumentID))})
            Next
            ' No ordering is applied, so results keep the order in which the licences were loaded.
            Return results
        End Using
    End Function

    ''' <summary>
    ''' The recorded births that an eRequest's form data names: the document given, else the birth
    ''' whose names, date of birth, parents and gender equal the ones given.
    ''' </summary>
    Public Function PerformBirthCertificateAutoSearch(criteria As ERequestAutoSearchCriteria) As List(Of ERequestDocumentSearchBirthResult)
        ' A single criteria object serves all three auto searches; each method reads only the
        ' fields that belong to its record type.
        Using dataContext = New BrateNoDataContext(_connectionString)
            ' _AutoSearchRows has already applied the document ID and exact first, middle and last
            ' names; this lambda adds the date of birth, parents and gender.
            Dim rows = _AutoSearchRows(dataContext, "Birth", criteria).Where(Function(b)
                                                                               ' The date of birth is compared by its date part
                                                                               ' only, and a row with no BirthDate fails whenever a
                                                                               ' date of birth is given.
                                                                               Return (Not criteria.DateOfBirth.HasValue OrElse (b.BirthDate.HasValue AndAlso b.BirthDate.Value.Date = criteria.DateOfBirth.Value.Date)) AndAlso
                                                                                   _NameMatches(b.Mother, criteria.Parent1FullName, SearchTypes.Equals) AndAlso
                                                                                   _NameMatches(b.Father, criteria.Parent2FullName, SearchTypes.Equals) AndAlso
                                                                                   _NameMatches(b.Gender, criteria.Gender, SearchTypes.Equals)
                                                                           End Function).ToList()
            ' Results are built while the context is still open, as in PerformBirthSearch.
            Return rows.Select(Function(b) _BirthResult(dataContext, b)).ToList()
        End Using
    End Function

    ''' <summary>
    ''' The recorded deaths that an eRequest's form data names: the document given, else the death
    ''' whose names, date, place, cemetery and plot equal the ones given.
    ''' </summary>
    Public Function PerformDeathCertificateAutoSearch(criteria As ERequestAutoSearchCriteria) As List(Of ERequestDocumentSearchDeathResult)
        Using dataContext = New BrateNoDataContext(_connectionString)
            ' Same pipeline as the birth auto search, with death-specific fields tested in memory.
            Dim rows = _AutoSearchRows(dataContext, "Death", criteria).Where(Function(b)
                                                                               ' The death date test mirrors the birth date test:
                                                                               ' it is skipped when no date is given and fails on
                                                                               ' rows without a DeathDate.
                                                                               Return (Not criteria.DeathDate.HasValue OrElse (b.DeathDate.HasValue AndAlso b.DeathDate.Value.Date = criteria.DeathDate.Value.Date)) AndAlso
                                                                                   _NameMatches(b.PlaceOfDeath, criteria.PlaceOfDeath, SearchTypes.Equals) AndAlso
                                                                                   _NameMatches(b.Cemetery, criteria.Cemetery, SearchTypes.Equals) AndAlso
                                                                                   _NameMatches(b.Plot, criteria.Plot, SearchTypes.Equals) AndAlso
                                                                                   _NameMatches(b.Gender, criteria.Gender, SearchTypes.Equals)
                                                                           End Function).ToList()
            Return rows.Select(Function(b) _DeathResult(dataContext, b)).ToList()
        End Using
    End Function

    ''' <summary>
    ''' The recorded marriages that an eRequest's form data names: the licence whose parties' first and
    ''' last names and street, and ceremony date, equal the ones given; as documents with their first
    ''' grantor and grantee.
    ''' </summary>
    Public Function PerformMarriageAutoSearch(criteria As ERequestAutoSearchCriteria) As List(Of ERequestDocumentSearchMarriageResult)
        Using dataContext = New BrateNoDataContext(_connectionString)
            ' Every marriage licence is loaded into memory before any filter, unlike
            ' PerformMarriageSearch, which filters dates in the database.
            Dim licenses = dataContext.MarriageLicenseEntities.ToList()
            If criteria.DocumentId.HasValue Then
                Dim documentId = criteria.DocumentId.Value
                ' The document ID is compared with RecordedDocID when present, else DocumentID,
                ' the same choice used to build the result's document.
                licenses = licenses.Where(Function(l) If(l.RecordedDocID, l.DocumentID) = documentId).ToList()
            End If
            If criteria.MarriageCeremonyDate.HasValue Then
                ' The ceremony date is compared by its date part; licences with no MarriageDate
                ' are dropped when a ceremony date is given.
                licenses = licenses.Where(Function(l) l.MarriageDate.HasValue AndAlso l.MarriageDate.Value.Date = criteria.MarriageCeremonyDate.Value.Date).ToList()
            End If
            ' The same Integer? cast and single party query as in PerformMarriageSearch.
            Dim licenseIds = licenses.Select(Function(l) CType(l.LicenseID, Integer?)).ToList()
            Dim parties = dataContext.MarriagePartyEntities.Where(Function(p) licenseIds.Contains(p.LicenseId)).ToList()

            Dim results As New List(Of ERequestDocumentSearchMarriageResult)
            For Each license In licenses
                Dim licenseId = license.LicenseID
                Dim party1 = parties.FirstOrDefault(Function(p) p.LicenseId = licenseId AndAlso p.Type = 1)
                Dim party2 = parties.FirstOrDefault(Function(p) p.LicenseId = licenseId AndAlso p.Type = 2)
                ' Unlike PerformMarriageSearch, both parties must exist, and names and street are
                ' compared with Equals rather than BeginsWith.
                If party1 Is Nothing OrElse party2 Is Nothing OrElse
                    Not _NameMatches(party1.FirstName, criteria.MarriageParty1FirstName, SearchTypes.Equals) OrElse
                    Not _NameMatches(party1.LastName, criteria.MarriageParty1LastName, SearchTypes.Equals) OrElse
                    Not _NameMatches(party1.Street, criteria.MarriageParty1StreetAddressLine1, SearchTypes.Equals) OrElse
                    Not _NameMatches(party2.FirstName, criteria.MarriageParty2FirstName, SearchTypes.Equals) OrElse
                    Not _NameMatches(party2.LastName, criteria.MarriageParty2LastName, SearchTypes.Equals) OrElse
                    Not _NameMatches(party2.Street, criteria.MarriageParty2StreetAddressLine1, SearchTypes.Equals) Then
                    Continue For
                End If
                ' This is an empty ERequestSearchResult when the licence has no document ID or the
                ' document row is missing, so the fields below take their defaults.
                Dim document = _DocumentResult(dataContext, If(license.RecordedDocID, license.DocumentID))
                ' Party 1's full name is reported as FirstGrantor and party 2's as FirstGrantee.
                results.Add(New ERequestDocumentSearchMarriageResult With {
                    .DocumentId = document.DocumentId,
                    .DocumentNumber = document.DocumentNumber,
                    .InstrumentName = document.InstrumentName,
                    .RecordDate = document.RecordDate,
                    .DocumentDate = document.DocumentDate,
                    .NumberOfPages = document.NumberOfPages,
                    .FirstGrantor = _FullName(party1),
                    .FirstGrantee = _FullName(party2)})
            Next
            Return results
        End Using
    End Function

    ''' <summary>The birth or death rows of the document given, else those whose three names equal the ones given.</summary>
    Private Function _AutoSearchRows(dataContext As BrateNoDataContext, recordType As String, criteria As ERequestAutoSearchCriteria) As List(Of BirthAndDeathEntity)
        ' recordType is the literal "Birth" or "Death" that the callers pass, compared with
        ' RecordType in the database.
        Dim query = dataContext.BirthAndDeathEntities.Where(Function(b) b.RecordType = recordType)
        ' With a document ID, only that document's rows remain; the name checks below still apply
        ' to them.
        If criteria.DocumentId.HasValue Then
            Dim documentId = criteria.DocumentId.Value
            query = query.Where(Function(b) b.DocumentID = documentId)
        End If
        ' The rows are loaded before the name checks, which always use SearchTypes.Equals.
        Return query.ToList().Where(Function(b) _NameMatches(b.FirstName, criteria.FirstName, SearchTypes.Equals) AndAlso
                                        _NameMatches(b.MiddleName, criteria.MiddleName, SearchTypes.Equals) AndAlso
                                        _NameMatches(b.LastName, criteria.LastName, SearchTypes.Equals)).ToList()
    End Function

    ''' <summary>
    ''' Decides whether one licence party satisfies one side's criteria in PerformMarriageSearch.
    ''' </summary>
    Private Shared Function _PartyMatches(party As MarriagePartyEntity, firstName As String, middleName As String, lastName As String, dateOfBirth As Date?) As Boolean
        If party Is Nothing Then
            ' With no party on the licence, the side matches only when its three names are blank
            ' and no date of birth is given.
            Return String.IsNullOrWhiteSpace(firstName) AndAlso String.IsNullOrWhiteSpace(middleName) AndAlso String.IsNullOrWhiteSpace(lastName) AndAlso Not dateOfBirth.HasValue
        End If
        ' Names use SearchTypes.BeginsWith, and the date of birth, when given, must equal the
        ' party's Dob by date part; a party without a Dob then fails.
        Return _NameMatches(party.FirstName, firstName, SearchTypes.BeginsWith) AndAlso
            _NameMatches(party.MiddleName, middleName, SearchTypes.BeginsWith) AndAlso
            _NameMatches(party.LastName, lastName, SearchTypes.BeginsWith) AndAlso
            (Not dateOfBirth.HasValue OrElse (party.Dob.HasValue AndAlso party.Dob.Value.Date = dateOfBirth.Value.Date))
    End Function

    ''' <summary>
    ''' Builds the display name shown in the marriage results.
    ''' </summary>
    Private Shared Function _FullName(party As MarriagePartyEntity) As String
        If party Is Nothing Then
            Return String.Empty
        End If
        ' Null or blank name parts are dropped before joining with single spaces: first name X, no
        ' middle name and last name Y give "X Y", not "X  Y".
        Return String.Join(" ", {party.FirstName, party.MiddleName, party.LastName}.Where(Function(n) Not String.IsNullOrWhiteSpace(n)))
    End Function

    ''' <summary>The document's number, primary instrument, dates and pages (an empty result when there is none).</summary>
    Private Function _DocumentResult(dataContext As BrateNoDataContext, documentId As Integer?) As ERequestSearchResult
        ' Callers always get an object back, so they can copy its fields without checking for
        ' Nothing.
        Dim result As New ERequestSearchResult
        If Not documentId.HasValue Then
            Return result
        End If
        Dim id = documentId.Value
        ' SingleOrDefault returns Nothing when no row has this ID and throws if more than one
        ' does.
        Dim document = dataContext.DocumentEntities.SingleOrDefault(Function(d) d.DocumentId = id)
        If document Is Nothing Then
            Return result
        End If
        result.DocumentId = document.DocumentId
        result.DocumentNumber = document.DocumentNumber
        result.RecordDate = document.DateRecorded
        result.DocumentDate = document.DocumentDate
        ' A null page count is reported as 0.
        result.NumberOfPages = If(document.Pages, 0)
        ' Only a DocumentInstrument marked IsPrimary supplies the name; FirstOrDefault leaves
        ' InstrumentName as Nothing when there is none.
        result.InstrumentName = (From di In dataContext.DocumentInstrumentEntities
                                 Where di.DocumentId = id AndAlso di.IsPrimary
                                 Select di.InstrumentEntity.Name).FirstOrDefault()
        Return result
    End Function

    ''' <summary>
    ''' Merges the row's document details with its birth fields; Mother and Father become
    ''' ParentName1 and ParentName2, matching the parent order used in the searches.
    ''' </summary>
    Private Function _BirthResult(dataContext As BrateNoDataContext, b As BirthAndDeathEntity) As ERequestDocumentSearchBirthResult
        Dim document = _DocumentResult(dataContext, b.DocumentID)
        Return New ERequestDocumentSearchBirthResult With {
            .DocumentId = document.DocumentId, .DocumentNumber = document.DocumentNumber, .InstrumentName = document.InstrumentName,
            .RecordDate = document.RecordDate, .DocumentDate = document.DocumentDate, .NumberOfPages = document.NumberOfPages,
            .SSN = b.SSN, .BirthDeathId = b.BirthDeathID,
            .FirstName = b.FirstName, .MiddleName = b.MiddleName, .LastName = b.LastName, .Suffix = b.Suffix, .Gender = b.Gender,
            .ParentName1 = b.Mother, .ParentName2 = b.Father, .BirthDate = b.BirthDate, .BirthCity = b.CityBirth, .BirthCounty = b.CountyBirth}
    End Function

    ''' <summary>
    ''' Same document merge as _BirthResult, with the death date, place of death, cemetery and plot
    ''' in place of the birth fields.
    ''' </summary>
    Private Function _DeathResult(dataContext As BrateNoDataContext, b As BirthAndDeathEntity) As ERequestDocumentSearchDeathResult
        Dim document = _DocumentResult(dataContext, b.DocumentID)
        Return New ERequestDocumentSearchDeathResult With {
            .DocumentId = document.DocumentId, .DocumentNumber = document.DocumentNumber, .InstrumentName = document.InstrumentName,
            .RecordDate = document.RecordDate, .DocumentDate = document.DocumentDate, .NumberOfPages = document.NumberOfPages,
            .SSN = b.SSN, .BirthDeathId = b.BirthDeathID,
            .FirstName = b.FirstName, .MiddleName = b.MiddleName, .LastName = b.LastName, .Suffix = b.Suffix, .Gender = b.Gender,
            .DeathDate = b.DeathDate, .PlaceOfDeath = b.PlaceOfDeath, .Cemetery = b.Cemetery, .Plot = b.Plot}
    End Function

End Class
End Namespace
