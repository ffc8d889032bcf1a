' Reads and updates marriage license records and their lookup tables (genders, end reasons, races,
' states, field types and per-state field settings). Each public method opens its own
' BrateNoDataContext from the stored connection string, runs one LINQ query or one update loop,
' and disposes the context before returning, so calls share no state beyond that string and need
' no set order. Criteria lookups start from a whole table and add one Where for each criterion
' that is set, returning the single match or Nothing. Other methods fetch ordered lists, copy
' settings flags onto stored rows, or check whether a number is already taken.
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.DTOs
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.DataAccess.Data
Imports BrateNo.DataAccess.Util

Namespace DAL
    Public Class MarriageLicenseDal
        ''' <summary>
        ''' Fixed at construction; every method builds a fresh context from it, so one instance can
        ''' serve many calls in any order.
        ''' </summary>
        Private ReadOnly _connectionString As String

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Boilerplate)>
        Public Sub New()
            ' Without an argument, the connection comes from the application settings rather than
            ' from the caller.
            _connectionString = My.Settings.PrimaryConnectionString
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Boilerplate)>
        Public Sub New(ByVal connectionString As String)
            _connectionString = connectionString
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Boilerplate)>
        Public Function GetGenderEntities() As List(Of MarriageGenderEntity)
            Using brateNoDataContext = New BrateNoDataContext(_connectionString)
                ' The Select is an identity projection; rows come back ordered by gender id.
                Return brateNoDataContext.MarriageGenderEntities _
                    .OrderBy(Function(ge) ge.MarriageGenderId) _
                    .Select(Function(ge) ge) _
                    .ToList()
            End Using
        End Function

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Boilerplate)>
        Public Function GetLicenseEntity(licenseId As Integer) As MarriageLicenseEntity
            Using brateNoDataContext = New BrateNoDataContext(_connectionString)
                ' SingleOrDefault gives Nothing when no license has the id and throws if more than
                ' one does.
                Return brateNoDataContext.MarriageLicenseEntities _
                    .Where(Function(mle) mle.LicenseID = licenseId) _
                    .Select(Function(mle) mle) _
                    .SingleOrDefault()
            End Using
        End Function

        ''' <summary>
        ''' Criteria combine with AND: with both an id and a description set, a row must match both.
        ''' With neither set, the query covers the whole table, and SingleOrDefault then throws
        ''' unless the table holds at most one row.
        ''' </summary>
        Public Function GetMarriageEndReasonEntity(criteria As MarriageEndReasonCriteria) As MarriageEndReasonEntity
            Using brateNoDataContext = New BrateNoDataContext(_connectionString)
                Dim query = brateNoDataContext.MarriageEndReasonEntities _
                    .Select(Function(endReasonEntity) endReasonEntity)

                If criteria.EndReasonId.HasValue Then
                    query = query.Where(Function(result) result.ReasonID = criteria.EndReasonId.Value)
                End If

                ' A null, empty or whitespace description is ignored rather than matched.
                If Not String.IsNullOrWhiteSpace(criteria.EndReasonDescription) Then
                    query = query.Where(Function(result) result.Reason = criteria.EndReasonDescription)
                End If

                Return query _
                    .SingleOrDefault()
            End Using
        End Function

        ''' <summary>
        ''' Returns the field settings of one state, narrowed by the validation context to the
        ''' fields that matter there.
        ''' </summary>
        Public Function GetMarriageFieldsForState(
            marriageState As MarriageStates,
            context As FieldValidationContexts) As List(Of MarriageStateFieldEntity)

            Using brateNoDataContext = New BrateNoDataContext(_connectionString)
                Dim query = brateNoDataContext.MarriageStateFieldEntities _
                    .Where(Function(marriageStateFieldEntity) marriageStateFieldEntity.MarriageStateID = marriageState) _
                    .Select(Function(marriageStateFieldEntity) marriageStateFieldEntity)

                ' Process keeps fields that are required or warned for processing, and Record does
                ' the same for recording. Any other context adds no filter, so every field of the
                ' state is returned.
                Select Case context
                    Case FieldValidationContexts.Process
                        query = query.Where(Function(result) result.RequireProcess Or result.WarnProcess)

                    Case FieldValidationContexts.Record
                        query = query.Where(Function(result) result.RequireRecord Or result.WarnRecord)
                End Select

                ' All rows share one state after the first Where, so the first key makes no
                ' difference, and the order is in effect by field type, then SortOrder.
                Return query _
                    .OrderBy(Function(result) result.MarriageStateID) _
                    .ThenBy(Function(result) result.MarriageFieldTypeID) _
                    .ThenBy(Function(result) result.SortOrder) _
                    .ToList()
            End Using
        End Function

        Public Function GetMarriageFieldTypes() As List(Of MarriageFieldTypeEntity)
            Using brateNoDataContext = New BrateNoDataContext(_connectionString)
                Return brateNoDataContext.MarriageFieldTypeEntities _
                    .OrderBy(Function(marriageFieldTypeEntity) marriageFieldTypeEntity.MarriageFieldTypeID) _
                    .Select(Function(marriageFieldTypeEntity) marriageFieldTypeEntity) _
                    .ToList()
            End Using
        End Function

        ''' <summary>
        ''' Copies the four require and warn flags from each incoming item onto the stored row with
        ''' the same field id and state id. Only those flags change.
        ''' </summary>
        Public Sub UpdateMarriageLicenseSettings(marriageStateFieldEntities As List(Of MarriageStateFieldEntity))
            Using brateNoDataContext As New BrateNoDataContext(_connectionString)
                For Each stateField In marriageStateFieldEntities
                    ' A row is matched on field id and state id together. If two rows matched,
                    ' SingleOrDefault would throw partway through the loop.
                    Dim marriageStateFieldEntityInDatabase = brateNoDataContext.MarriageStateFieldEntities _
                        .Where(Function(marriageStateFieldEntity) _
                                   marriageStateFieldEntity.MarriageFieldID = stateField.MarriageFieldID _
                                       And marriageStateFieldEntity.MarriageStateID = stateField.MarriageStateID) _
                        .Select(Function(marriageStateFieldEntity) marriageStateFieldEntity) _
                        .SingleOrDefault()

                    ' Items with no stored row are skipped without error. If the list holds the
                    ' same field and state twice, the later item's flags are the ones left.
                    If Not marriageStateFieldEntityInDatabase Is Nothing Then
                        marriageStateFieldEntityInDatabase.RequireProcess = stateField.RequireProcess
                        marriageStateFieldEntityInDatabase.RequireRecord = stateField.RequireRecord
                        marriageStateFieldEntityInDatabase.WarnProcess = stateField.WarnProcess
                        marriageStateFieldEntityInDatabase.WarnRecord = stateField.WarnRecord

                        ' Saving inside the loop commits each row on its own, so when a later item
                        ' fails, rows already saved stay changed.
                        brateNoDataContext.SaveChanges()
                    End If
                Next
            End Using
        End Sub

        ''' <summary>
        ''' Same rule as the end reason lookup: a set id and a non-blank description must both
        ''' match, and with neither set the whole table is the candidate set.
        ''' </summary>
        Public Function GetMarriageRaceEntity(criteria As MarriageRaceCriteria) As MarriageRaceEntity
            Using brateNoDataContext = New BrateNoDataContext(_connectionString)
                Dim query = brateNoDataContext.MarriageRaceEntities _
                    .Select(Function(raceEntity) raceEntity)

                If criteria.MarriageRaceId.HasValue Then
                    query = query.Where(Function(result) result.RaceID = criteria.MarriageRaceId.Value)
                End If

                If Not String.IsNullOrWhiteSpace(criteria.RaceDescription) Then
                    query = query.Where(Function(result) result.Race = criteria.RaceDescription)
                End If

                Return query _
                    .SingleOrDefault()
            End Using
        End Function

        ''' <summary>
        ''' Looks up a state by id, abbreviation or both, under the same AND and single-result rules
        ''' as the other criteria lookups.
        ''' </summary>
        Public Function GetMarriageStateEntity(criteria As StateCriteria) As MarriageStateEntity
            Using brateNoDataContext = New BrateNoDataContext(_connectionString)
                Dim query = brateNoDataContext.MarriageStateEntities _
                    .Select(Function(stateEntity) stateEntity)

                If criteria.StateId.HasValue Then
                    query = query.Where(Function(result) result.MarriageStateID = criteria.StateId.Value)
                End If

                If Not String.IsNullOrWhiteSpace(criteria.StateAbbreviation) Then
                    query = query.Where(Function(result) result.StateAbbreviation = criteria.StateAbbreviation)
                End If

                Return query _
                    .SingleOrDefault()
            End Using
        End Function

        ''' <summary>
        ''' The two flags narrow the race list independently; with onlyRacesWithExportValue False
        ''' and includeInactive True, every race is returned.
        ''' </summary>
        Public Function GetRaces(onlyRacesWithExportValue As Boolean, includeInactive As Boolean) As List(Of MarriageRaceEntity)
            Using brateNoDataContext As New BrateNoDataContext(_connectionString)
                Dim query = brateNoDataContext.MarriageRaceEntities _
                    .OrderBy(Function(re) re.SortOrder) _
                    .Select(Function(re) re)

                If onlyRacesWithExportValue Then
                    query = query.Where(Function(item) item.ExportValue.HasValue)
                End If

                If Not includeInactive Then
                    ' A race whose Active is null counts as inactive and is dropped along with
                    ' those set to False.
                    query = query.Where(Function(item) item.Active.HasValue AndAlso item.Active.Value)
                End If

                Return query.ToList
            End Using
        End Function

        ''' <summary>
        ''' Nothing comes back both when no race has the id and when the race's ExportValue is null,
        ''' so callers cannot tell the two cases apart from the result.
        ''' </summary>
        Public Function GetRaceExportValue(raceID As Integer) As Nullable(Of Integer)
            Using brateNoDataContext As New BrateNoDataContext(_connectionString)
                Return brateNoDataContext.MarriageRaceEntities _
                    .Where(Function(race) race.RaceID = raceID) _
                    .Select(Function(race) race.ExportValue) _
                    .SingleOrDefault()
            End Using
        End Function

        ''' <summary>
        ''' Looks for the number on any license except the one being edited. For example, if license
        ''' 5 holds "A1", checking "A1" while ignoring 5 gives False, but if license 7 also holds
        ''' "A1", it gives True.
        ''' </summary>
        Public Function IsLicenseNumberUsed(licenseNumberToCheck As String, licenseIdToIgnore As Integer) As Boolean
            Using brateNoDataContext As New BrateNoDataContext(_connectionString)
                Dim result As List(Of Integer) = brateNoDataContext.MarriageLicenseEntities _
                    .Where(Function(marriageLicenseEntity) _
                               marriageLicenseEntity.LicenseNumber = licenseNumberToCheck And
                                   marriageLicenseEntity.LicenseID <> licenseIdToIgnore) _
                    .Select(Function(marriageLicenseEntity) marriageLicenseEntity.LicenseID) _
                    .ToList()

                ' The matching ids are loaded into a list before Any is tested, so every match is
                ' fetched rather than only the first.
                Return result.Any()
            End Using
        End Function

        ''' <summary>
        ''' There is no id to ignore here, so a license that already holds this number counts as a
        ''' use of it.
        ''' </summary>
        Public Function IsMasterControlNumberUsed(masterControlNumber As String) As Boolean
            Using brateNoDataContext As New BrateNoDataContext(_connectionString)
                Dim result As List(Of MarriageLicenseEntity) = brateNoDataContext.MarriageLicenseEntities _
                    .Where(Function(marriageLicenseEntity) marriageLicenseEntity.MasterControlNumber = masterControlNumber) _
                    .Select(Function(marriageLicenseEntity) marriageLicenseEntity) _
                    .ToList()

                Return result.Any()
            End Using
        End Function

        ''' <summary>
        ''' The license's number, documents and dates, or Nothing when no license has this id.
        ''' </summary>
        Public Function GetMinimalMarriageInfo(licenseId As Integer) As Common.POCO.MarriageInfoMinimal
            Using brateNoDataContext As New BrateNoDataContext(_connectionString)
                ' Only the six listed columns are projected into the result object, so the full
                ' license entity is not loaded.
                Return brateNoDataContext.MarriageLicenseEntities _
                    .Where(Function(marriageLicenseEntity) marriageLicenseEntity.LicenseID = licenseId) _
                    .Select(Function(marriageLicenseEntity) New Common.POCO.MarriageInfoMinimal With {
                                .LicenseId = marriageLicenseEntity.LicenseID,
                                .LicenseNumber = marriageLicenseEntity.LicenseNumber,
                                .DocumentId = marriageLicenseEntity.DocumentID,
                                .RecordedDocumentId = marriageLicenseEntity.RecordedDocID,
                                .IssueDate = marriageLicenseEntity.IssueDate,
                                .MarriageDate = marriageLicenseEntity.MarriageDate}) _
                    .FirstOrDefault()
            End Using
        End Function

    End Class
End Namespace
