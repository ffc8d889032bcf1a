' Passes party lookups, race lookups and saves, a sort repair over a document-ID range, and a name
' list straight through to PartyDal. Both constructors only set up a Lazy wrapper, so no DAL
' exists until a public method first reads _partyDal.Value. Every later call reuses that instance.
' The connection string given to the constructor decides which PartyDal constructor that first
' read uses.
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.DAL

Public Class PartyProcessor

#Region " Class Level Methods and Properties "

    ''' <summary>
    ''' The Lazy builds PartyDal on the first .Value read and returns the same instance after that.
    ''' </summary>
    Private _partyDal As Lazy(Of PartyDal)
    ''' <summary>
    ''' This stays Nothing under the parameterless constructor, which sends _LoadPartyDal to the
    ''' parameterless PartyDal constructor.
    ''' </summary>
    ReadOnly _connectionString As String


    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Configuration)>
    Public Sub New()

        _InitializeDals()

    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Configuration)>
    Public Sub New(connectionString As String)

        _connectionString = connectionString
        _InitializeDals()

    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Configuration)>
    Private Sub _InitializeDals()

        _partyDal = New Lazy(Of PartyDal)(
            Function()
                Return _LoadPartyDal()
            End Function)

    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Configuration)>
    Private Function _LoadPartyDal() As PartyDal

        ' A string that is Nothing, empty or whitespace-only counts as absent, so a blank string
        ' is never handed on to PartyDal.
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New PartyDal()
        Else
            Return New PartyDal(_connectionString)
        End If

    End Function

#End Region

#Region " Data Retrieval Methods "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleDataAccess)>
    Public Function GetPartiesByDocumentId(criteria As PartyCriteria) As List(Of Common.POCO.Party)

        Return _partyDal.Value.GetPartiesByDocumentId(criteria)

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleDataAccess)>
    Public Function GetRaceEntitiesForParty(partyId As Integer) As List(Of MarriagePartyRacesEntity)

        Return _partyDal.Value.GetRaceEntitiesForParty(partyId)

    End Function

    ''' <summary>
    ''' Get a list of LookUpId Races for the party
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleDataAccess)>
    Public Function GetRacesForParty(partyId As Integer) As List(Of Integer)

        Return _partyDal.Value.GetRacesForParty(partyId)

    End Function

#End Region

#Region " Data Save Methods "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleDataAccess)>
    Public Sub SaveRaces(partyId As Integer, races As List(Of MarriagePartyRacesEntity))

        _partyDal.Value.SaveRaces(partyId, races)

    End Sub

#End Region

#Region " Data Repair Methods "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleDataAccess)>
    Public Function CorrectPartySorts(startingDocumentId As Long, endingDocumentId As Long) As Integer

        ' CInt narrows the DAL's result to Integer, so a value outside the Integer range raises an
        ' OverflowException here instead of being truncated.
        Return CInt(_partyDal.Value.CorrectPartySorts(startingDocumentId, endingDocumentId))

    End Function

#End Region

#Region " ETLs "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleDataAccess)>
    Public Function GetAllNames() As List(Of String)

        Return _partyDal.Value.GetAllNames()

    End Function

#End Region

End Class
