' Persists and queries title-related reference data (brands, models, lookup tables, protected
' VINs) and title event log entries through a BrateNoDataContext. Each public method opens its own
' short-lived context from the stored connection string, does its work and, for writes, commits
' everything with a single SaveChanges before the context is disposed. No state is shared between
' calls beyond the connection string, so callers can invoke the methods in any order. Edits attach
' detached entities instead of reloading them. Bulk activation methods load each row by key first.
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Interfaces
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Enums
Imports BrateNo.DataAccess.Data
Imports System.Data.Entity

Namespace DAL

    Partial Public Class TitlesDal
#Region "Constants"

        Private Const VALIDATED_LOG_TITLE As String = "Validated"

#End Region

#Region "Attributes"

        ''' <summary>
        ''' Chosen once at construction and reused for every context this instance opens.
        ''' </summary>
        Private ReadOnly _connectionString As String

#End Region

#Region "Constructors"

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.AutoImplementedConstructor)>
        Public Sub New()
            ' The parameterless constructor reads the connection string from application settings.
            _connectionString = My.Settings.PrimaryConnectionString
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.AutoImplementedConstructor)>
        Public Sub New(connectionString As String)
            _connectionString = connectionString
        End Sub

#End Region


        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NotFaultTolerant)>
        Public Sub ActivateBrands(brands As List(Of TitleBrandEntity), active As Boolean)
            Using dbContext As New BrateNoDataContext(_connectionString)
                For Each brand In brands
                    Dim dataBrand As TitleBrandEntity = dbContext.TitleBrandEntities.Find(brand.Id)
                    dataBrand.Active = active
                Next

                dbContext.SaveChanges()
            End Using
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NotFaultTolerant)>
        Public Sub ActivateLookUps(lookUps As List(Of ITitleLookup), active As Boolean)
            Using dbContext As New BrateNoDataContext(_connectionString)
                ' The entity set is picked from the runtime type of the first item, so the list
                ' must be non-empty and every item must belong to that same entity type; an empty
                ' list makes FirstOrDefault return Nothing and GetType fail.
                Dim set1 = dbContext.Set(lookUps.FirstOrDefault().[GetType]())

                For Each lookup In lookUps
                    ' Find looks up the tracked or stored row with that key, and changing Active
                    ' on it is what SaveChanges later writes.
                    Dim dataLookup As ITitleLookup = set1.Find(lookup.Id)
                    dataLookup.Active = active
                Next

                dbContext.SaveChanges()
            End Using
        End Sub

        Public Sub AddEventLog(eventLogArgs As TitleEventLogArgs)
            Using dbContext As New BrateNoDataContext(_connectionString)
                Dim eventLogEntity As New TitleEventLogEntity()

                ' A user name is resolved to an id only when no usable id came in; an id of 0
                ' counts as missing.
                If Not String.IsNullOrWhiteSpace(eventLogArgs.UserName) AndAlso (eventLogArgs.UserId Is Nothing OrElse eventLogArgs.UserId = 0) Then
                    ' The resolved id is written back into the caller's args object. Matching is
                    ' case-insensitive through ToUpper; no match yields the default value and more
                    ' than one match throws.
                    eventLogArgs.UserId = dbContext.UserEntities.Where(Function(user) user.UserName.ToUpper = eventLogArgs.UserName.ToUpper).Select(Function(user) user.UserId).SingleOrDefault
                End If

                With eventLogEntity
                    .ActionType = eventLogArgs.ActionType
                    .Details = eventLogArgs.Details
                    ' EntryDateTime records when the row was written, separate from EventDateTime,
                    ' which is when the caller says the event happened.
                    .EntryDateTime = Date.Now
                    .EventDateTime = eventLogArgs.EventDateTime
                    .Title = eventLogArgs.Title
                    .TitleId = eventLogArgs.TitleId
                    .UserId = eventLogArgs.UserId
                    .Workstation = eventLogArgs.Workstation
                End With


                dbContext.TitlesEventLogEntities.Add(eventLogEntity)

                dbContext.SaveChanges()
            End Using
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NotFaultTolerant)>
        Public Sub AddBrand(brand As TitleBrandEntity)
            Using dbContext As New BrateNoDataContext(_connectionString)
                dbContext.TitleBrandEntities.Add(brand)

                dbContext.SaveChanges()
            End Using
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NotFaultTolerant)>
        Public Sub AddModel(newModel As TitleModelEntity)
            Using dbContext As New BrateNoDataContext(_connectionString)
                dbContext.TitleModelEntities.Add(newModel)

                dbContext.SaveChanges()
            End Using
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NotFaultTolerant)>
        Public Sub AddLookup(lookup As ITitleLookup)
            Using dbContext As New BrateNoDataContext(_connectionString)
                ' Set(Type) resolves the matching entity set at run time, so one method serves
                ' every lookup entity type.
                Dim set1 = dbContext.[Set](lookup.[GetType]())
                set1.Add(lookup)

                dbContext.SaveChanges()
            End Using
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NotFaultTolerant)>
        Public Sub AddProtectedVIN(VIN As ProtectedVinEntity)
            Using dbContext As New BrateNoDataContext(_connectionString)
                dbContext.ProtectedVinEntities.Add(VIN)

                dbContext.SaveChanges()
            End Using
        End Sub

        Public Function DoesTitleNumberExist(titleNumberToCheck As String, titleIdToIgnore As Integer) As Boolean
            Using dbContext As New BrateNoDataContext(_connectionString)
                ' Excluding titleIdToIgnore lets an existing title keep its own number. For
                ' example, renumbering title 5 to a number only title 5 has returns False, while
                ' one held by title 8 returns True.
                Return dbContext.TitleEntities.Where(Function(titleEntity) titleEntity.Number = titleNumberToCheck And
                                                         titleEntity.TitleId <> titleIdToIgnore).Select(Function(titleEntity) titleEntity.TitleId).Any
            End Using
        End Function

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NotFaultTolerant)>
        Public Sub EditBrand(brand As TitleBrandEntity)
            Using dbContext As New BrateNoDataContext(_connectionString)
                dbContext.TitleBrandEntities.Attach(brand)

                ' Marking the attached entity Modified makes SaveChanges update every mapped
                ' column from the passed object, so properties the caller left unset overwrite the
                ' stored values.
                dbContext.Entry(brand).State = EntityState.Modified

                dbContext.SaveChanges()
            End Using
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NotFaultTolerant)>
        Public Sub EditLookup(lookup As ITitleLookup)
            Using dbContext As New BrateNoDataContext(_connectionString)
                Dim set1 = dbContext.[Set](lookup.[GetType]())
                set1.Attach(lookup)

                dbContext.Entry(lookup).State = EntityState.Modified

                dbContext.SaveChanges()
            End Using
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NotFaultTolerant)>
        Public Sub EditProtectedVIN(VIN As ProtectedVinEntity)
            Using dbContext As New BrateNoDataContext(_connectionString)
                dbContext.ProtectedVinEntities.Attach(VIN)

                dbContext.Entry(VIN).State = EntityState.Modified

                dbContext.SaveChanges()
            End Using
        End Sub

        Public Function DoesBrandCodeExist(code As Integer, idToExclude As Integer) As Boolean
            Using dbContext As New BrateNoDataContext(_connectionString)
                ' As with title numbers, the brand with id idToExclude is skipped. Checking code
                ' 12 with id 7 ignores brand 7's own code 12.
                Return dbContext.TitleBrandEntities.Where(Function(brand) brand.Code = code And Not brand.Id = idToExclude).Any
            End Using
        End Function

        Public Function GetActiveBrands() As List(Of TitleBrandEntity)
            Using dbContext As New BrateNoDataContext(_connectionString)
                Dim activeBrands = From tbe In dbContext.TitleBrandEntities
                                   Where tbe.Active.HasValue AndAlso tbe.Active.Value
                                   Select tbe

                ' ToList runs the query while the context is still open; returning the deferred
                ' query would fail once Using disposes the context.
                Return activeBrands.ToList()
            End Using
        End Function
    End Class

End Namespace
