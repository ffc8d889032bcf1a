Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.Processors

''' <summary>Service class for handling parties</summary>
Public Class PartyService
    'Lazy instantiation of Processors
    Private _partyProcessor As Lazy(Of PartyProcessor)
    ''' <summary>
    ''' Empty unless set by the connection-string constructor. A whitespace value counts as
    ''' empty when the processor is built.
    ''' </summary>
    Private ReadOnly _connectionString As String = String.Empty
#Region "Initialization"

    ''' <summary>Default constructor, for creating in tests or where stipulating _connectionString could cause a second connection to be created in a test.</summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MinimalLogic)>
    Public Sub New()
        _InitializeProcessors()
    End Sub

    ''' <summary>Constructor that stipulates the _connectionString.  Used in the UI.</summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MinimalLogic)>
    Public Sub New(connectionString As String)
        _connectionString = connectionString
        _InitializeProcessors()
    End Sub

    ''' <summary>Sets all processors which could be loaded but to lazy load so they aren't for every item (e.g. At class ctor level if used for lookup items in a credit card system)</summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MinimalLogic)>
    Private Sub _InitializeProcessors()
        ' The processor is built on the first Value read and shared by every member. A
        ' constructor exception is cached by Lazy and rethrown on each later call.
        _partyProcessor = New Lazy(Of PartyProcessor)(Function() _LoadPartyProcessor())
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MinimalLogic)>
    Private Function _LoadPartyProcessor() As PartyProcessor
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New PartyProcessor()
        End If
        Return New PartyProcessor(_connectionString)
    End Function

#End Region
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetPartiesByDocumentId(criteria As PartyCriteria) As List(Of Party)
        Return _partyProcessor.Value.GetPartiesByDocumentId(criteria)
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetRaceEntitiesForParty(partyId As Integer) As List(Of MarriagePartyRacesEntity)
        Return _partyProcessor.Value.GetRaceEntitiesForParty(partyId)
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetRacesForParty(partyId As Integer) As List(Of Integer)
        Return _partyProcessor.Value.GetRacesForParty(partyId)
    End Function
    ''' <summary>
    ''' Neither partyId nor the races list is checked here; both reach the processor as given.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Sub SaveRaces(partyId As Integer, races As List(Of MarriagePartyRacesEntity))
        _partyProcessor.Value.SaveRaces(partyId, races)
    End Sub
    ''' <summary>
    ''' The document id range goes through unchecked. This method and CorrectLegalSorts take the
    ''' same start and end pair.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function CorrectPartySorts(startingDocumentId As Long, endingDocumentId As Long) As Integer
        Return _partyProcessor.Value.CorrectPartySorts(startingDocumentId, endingDocumentId)
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetAllNames() As List(Of String)
        Return _partyProcessor.Value.GetAllNames()
    End Function
    ''' <summary>
    ''' partyAddress is passed as given, with no Nothing check at this level.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Sub SavePartyAddress(partyAddress As PartyAddressEntity)
        _partyProcessor.Value.SavePartyAddress(partyAddress)
    End Sub

End Class
