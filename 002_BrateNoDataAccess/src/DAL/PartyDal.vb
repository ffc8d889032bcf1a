' Reads and writes party records, their addresses and their race links through an Entity Framework
' context built from a stored connection string. The add, get and update methods either open and
' dispose their own context or use one the caller passes in, so several calls can share one unit
' of work; private helpers do the work against whichever context was chosen. Every write calls
' SaveChanges at once, so each call commits on its own. CorrectPartySorts renumbers sort orders in
' raw SQL, which keeps the document, party type and sort order lookup used by GetPartyEntity to at
' most one row.
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.DataAccess.Data
Imports BrateNo.Common.POCO
Imports System.Data.Entity

Namespace DAL
Public Class PartyDal


#Region "Members"

  ''' <summary>
  ''' Used for every context this class creates; it is set once by a constructor and never changed.
  ''' </summary>
  Private ReadOnly _connectionString As String

#End Region


#Region "Constructors"

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Unspecified)>
  Public Sub New()

    _connectionString = My.Settings.PrimaryConnectionString

  End Sub

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Unspecified)>
  Public Sub New(ByVal connectionString As String)

    _connectionString = connectionString

  End Sub

#End Region


#Region "Public Methods"

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.GeneratedCode)>
  Public Sub AddPartyEntity(ByVal partyEntity As PartyEntity, Optional outsideContext As BrateNoDataContext = Nothing)
    '//////////////////////////////////////////////////////////////////////////////
    ' Inserts a new Party Entity object into the data model
    '//////////////////////////////////////////////////////////////////////////////

    If outsideContext Is Nothing Then
      ' With no context supplied, one is created here and disposed after the insert is saved.
      Using context As BrateNoDataContext = New BrateNoDataContext(_connectionString)
        _AddPartyEntity(partyEntity, context)
      End Using
    Else
      ' The caller owns this context's lifetime, and the SaveChanges inside _AddPartyEntity also
      ' commits anything else already pending in it.
      _AddPartyEntity(partyEntity, outsideContext)
    End If

  End Sub

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.GeneratedCode)>
  Public Sub AddPartyAddressEntity(ByVal partyAddressEntity As PartyAddressEntity)

    Using context As BrateNoDataContext = New BrateNoDataContext(_connectionString)
      context.PartyAddressEntities.Add(partyAddressEntity)
      context.SaveChanges()
    End Using

  End Sub

  ''' <summary>
  ''' The context parameter is not optional here; callers pass Nothing to get a private context.
  ''' </summary>
  Public Function GetPartyEntity(documentId As Integer, partyType As PartyTypes, sortOrder As Integer, outsideContext As BrateNoDataContext) As PartyEntity
    '//////////////////////////////////////////////////////////////////////////////
    ' Gets a single party by document id, party type and sort order order
    '//////////////////////////////////////////////////////////////////////////////

    If outsideContext Is Nothing Then
      Using context As BrateNoDataContext = New BrateNoDataContext(_connectionString)
        Return _GetPartyEntity(documentId, partyType, sortOrder, context)
      End Using
    Else
      Return _GetPartyEntity(documentId, partyType, sortOrder, outsideContext)
    End If

  End Function

  Public Function GetRaceEntitiesForParty(partyId As Integer) As List(Of MarriagePartyRacesEntity)
    '//////////////////////////////////////////////////////////////////////////////
    ' Gets the race entities of a party
    '//////////////////////////////////////////////////////////////////////////////

    Using context As BrateNoDataContext = New BrateNoDataContext(_connectionString)

      ' The query is deferred and runs at ToList, which must happen before the context is
      ' disposed.
      Dim mpre = From pre In context.MarriagePartyRaceEntities Where pre.PartyID = partyId Select pre
      Return mpre.ToList

    End Using

  End Function

  Public Function GetRacesForParty(partyId As Integer) As List(Of Integer)
    '//////////////////////////////////////////////////////////////////////////////
    ' Gets the race ids of a party
    '//////////////////////////////////////////////////////////////////////////////

    Using context As BrateNoDataContext = New BrateNoDataContext(_connectionString)

      Dim mpre = From pre In context.MarriagePartyRaceEntities Where pre.PartyID = partyId Select pre.RaceID
      Return mpre.ToList

    End Using

  End Function

  ''' <summary>
  ''' An endingId of zero or less means no upper bound; for example startingId 100 and endingId 0
  ''' returns every party whose DocumentId is 100 or more.
  ''' </summary>
  Public Function GetPartiesByDocumentIdRange(startingId As Long, endingId As Long) As List(Of PartyEntity)
    '//////////////////////////////////////////////////////////////////////////////
    ' Gets Parties by document id range
    '//////////////////////////////////////////////////////////////////////////////
    Dim partiesEntities As New List(Of PartyEntity)
    Using context As BrateNoDataContext = New BrateNoDataContext(_connectionString)
      Dim myParties = From p In context.PartyEntities
                      Where CLng(p.DocumentId) >= startingId
                      Order By p.DocumentId, p.PartyType, p.SortOrder
      If endingId > 0 Then
        ' Adds the upper bound to the same query before it runs, so one statement still goes to
        ' the database.
        myParties = From p In myParties Where CLng(p.DocumentId) <= endingId
      End If

      partiesEntities = myParties.ToList

    End Using

    Return partiesEntities

  End Function

  ''' <summary>
  ''' Replaces the whole set of race rows for a party: old rows are removed and the given list is
  ''' inserted. Each race must already carry its PartyID, since partyId is only used to find the
  ''' rows to delete.
  ''' </summary>
  Public Sub SaveRaces(partyId As Integer, races As List(Of MarriagePartyRacesEntity))
    Using context As BrateNoDataContext = New BrateNoDataContext(_connectionString)
      Dim existingRaces = (From mpre In context.MarriagePartyRaceEntities Where mpre.PartyID = partyId Select mpre)
      If (existingRaces.Any()) Then
        ' Removal is only staged here, so deletes and inserts are committed together by the single
        ' SaveChanges below.
        context.MarriagePartyRaceEntities.RemoveRange(existingRaces.ToList)
      End If

      For Each race As MarriagePartyRacesEntity In races
        ' Clearing navigation properties stops AddRange from also adding the related race and
        ' party objects as new rows; only the foreign keys are kept.
        race.RaceEntity = Nothing
        race.PartyEntity = Nothing
      Next

      ' An empty list leaves the party with no race rows at all.
      context.MarriagePartyRaceEntities.AddRange(races)
      context.SaveChanges()

    End Using
  End Sub

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TODO)>
  Public Sub UpdateParty(ByRef currentParty As PartyEntity, Optional outsideContext As BrateNoDataContext = Nothing)
    '//////////////////////////////////////////////////////////////////////////////
    ' Updates a specific party in the data model
    '//////////////////////////////////////////////////////////////////////////////

    If outsideContext Is Nothing Then
      Using context As BrateNoDataContext = New BrateNoDataContext(_connectionString)
        _UpdateParty(currentParty, context)
      End Using
    Else
      _UpdateParty(currentParty, outsideContext)
    End If

  End Sub

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Unspecified)>
  Public Function CorrectPartySorts(startingId As Long, endingId As Long) As Long
    '//////////////////////////////////////////////////////////////////////////////
    ' Corrects the Party Sorts
    '//////////////////////////////////////////////////////////////////////////////

    Using dbContext As BrateNoDataContext = New BrateNoDataContext(_connectionString)

      ' ROW_NUMBER restarts for each DocID and PartyType and numbers rows by their current
      ' SortOrder, so orders 2, 5 and 9 become 1, 2 and 3; updating through the CTE writes those
      ' numbers back to Parties.
      Dim strSql As String = "WITH myPartySorts AS (SELECT PartyID, DocID, PartyType, SortOrder, ROW_NUMBER() OVER " &
                             "(PARTITION BY DocID, PartyType ORDER BY DocID, PartyType, SortOrder) AS SortOrderCandidate FROM Parties WHERE " &
                             "DocID >= {0}"
      ' The second placeholder is added only when there is an upper bound; endingId is still
      ' passed below but unused otherwise.
      If endingId > 0 Then
        strSql &= " AND DocID <= {1}"
      End If
      strSql &= ") UPDATE myPartySorts SET SortOrder = SortOrderCandidate"

      ' ExecuteSqlCommand turns the placeholders into parameters and returns the number of rows
      ' updated.
      Return dbContext.Database.ExecuteSqlCommand(strSql, startingId, endingId)

    End Using

  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NotImplemented)>
  Public Function GetAllNames() As List(Of String)
    '////////////////////////////////////////////////////////////////////////////////////////
    ' Gets all party names back
    '////////////////////////////////////////////////////////////////////////////////////////

    Using db As New BrateNoDataContext(_connectionString)

      Dim partyLookupEntities = From parties In db.PartyLookupEntities Select parties
      ' Names are made distinct and sorted alphabetically.
      Return (From x In partyLookupEntities Select x.PartyName).Distinct().OrderBy(Function(x) x).ToList

    End Using

  End Function
#End Region


#Region "Private Methods"

  Private Sub _AddPartyEntity(partyEntity As PartyEntity, dbContext As BrateNoDataContext)
    '//////////////////////////////////////////////////////////////////////////////
    ' Adds the party entity
    '//////////////////////////////////////////////////////////////////////////////

    dbContext.PartyEntities.Add(partyEntity)
    ' Saves every pending change in the context, not only this insert.
    dbContext.SaveChanges()

  End Sub

  ''' <summary>
  ''' SingleOrDefault returns Nothing when no party matches and throws when more than one does.
  ''' </summary>
  Private Function _GetPartyEntity(documentId As Integer, partyType As PartyTypes, sortOrder As Integer, dbContext As BrateNoDataContext) As PartyEntity
    '//////////////////////////////////////////////////////////////////////////////
    ' Gets a single party by document id, party type and sort order order
    '//////////////////////////////////////////////////////////////////////////////

    Return (From p In dbContext.PartyEntities Where p.DocumentId = documentId And
                p.PartyType = partyType And p.SortOrder = sortOrder Select p).SingleOrDefault()

  End Function

  Private Sub _UpdateParty(partyEntity As PartyEntity, dbContext As BrateNoDataContext)
    '//////////////////////////////////////////////////////////////////////////////
    ' Updates the individual party in the database
    '//////////////////////////////////////////////////////////////////////////////

    dbContext.PartyEntities.Attach(partyEntity)
    ' Marking the entity Modified makes every mapped column be written, so the passed entity must
    ' be fully populated; Attach fails if a shared context already tracks another instance with
    ' the same key.
    dbContext.Entry(partyEntity).State = EntityState.Modified
    dbContext.SaveChanges()

  End Sub

#End Region


End Class
End Namespace
