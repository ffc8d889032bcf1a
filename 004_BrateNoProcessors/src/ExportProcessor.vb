' Builds the rows of a grantor/grantee CSV export. It loads document rows from ExportDal, fetches
' the grantor and grantee parties of those documents from PartyDal in two calls, and emits one row
' per party that carries its document's fields. Both DAL objects are created lazily on first use,
' with the connection string when one is set and their parameterless constructors otherwise.
#Region " Imports "

Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.DAL

Imports Atalasoft.dotImage.PdfEncode
Imports Atalasoft.Imaging.ImageProcessing
Imports BrateNo.Totals.Core

Imports BrateNo.Common.Extensions
Imports BrateNo.Common.Validation

#End Region

Public Class ExportProcessor

#Region " Private Members "

  ''' <summary>
  ''' Stays Nothing when the parameterless constructor is used, which sends both loaders down their
  ''' default-constructor branch.
  ''' </summary>
  Private ReadOnly _connectionString As String

  Private _exportDal As Lazy(Of ExportDal)
  Private _partyDal As Lazy(Of PartyDal)

#End Region

#Region " Constructors "

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DependencyInjection)> Public Sub New()
    _InitializeDals()
  End Sub

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DependencyInjection)> Public Sub New(connectionString As String)
    _connectionString = connectionString
    _InitializeDals()
  End Sub

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DependencyInjection)>
  Private Sub _InitializeDals()
    ' Lazy defers building each DAL until its first .Value access, so constructing the processor
    ' does no data access.
    _exportDal = New Lazy(Of ExportDal)(Function() _LoadExportDal())
    _partyDal = New Lazy(Of PartyDal)(Function() _LoadPartyDal())
  End Sub

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DependencyInjection)>
  Private Function _LoadExportDal() As ExportDal
    ' Null, empty and whitespace-only strings all take this branch.
    If String.IsNullOrWhiteSpace(_connectionString) Then
      Return New ExportDal()
    End If

    Return New ExportDal(_connectionString)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DependencyInjection)>
  Private Function _LoadPartyDal() As PartyDal
    If String.IsNullOrWhiteSpace(_connectionString) Then
      Return New PartyDal()
    End If

    Return New PartyDal(_connectionString)
  End Function

#End Region
  ''' <summary>
  ''' Yields one row per party rather than per document; for example, a document with two grantors
  ''' and one grantee gives three rows, and a document without parties gives none.
  ''' </summary>
  Public Function GetDataForGrantorGranteeCSVExport(documentIds As List(Of Integer)) As List(Of GrantorGranteeExport)
    Dim result As New List(Of GrantorGranteeExport)
    Dim docTypes As List(Of GrantorGranteeExport)

    docTypes = _exportDal.Value.GetDataForGrantorGranteeCSVExport(documentIds)

    Dim partyCriteria As New PartyCriteria

    ' Step 1: Extract DocumentIds as List(Of Integer)
    documentIds = docTypes.Select(Function(item) item.DocumentId).ToList()

    ' Step 2: Retrieve the Grantor and Grantee parties from the database
    partyCriteria.PartyType = PartyTypes.Grantor
    ' The party query uses the ids of the rows the export query returned, not the caller's list,
    ' so parties are requested only for documents that came back.
    partyCriteria.DocumentIds = documentIds
    ' With both flags False, primary and non-primary parties are both returned.
    partyCriteria.ExcludePrimary = False
    partyCriteria.OnlyPrimary = False

    'First call gets the grantors 
    Dim grantorList As List(Of Party) = _partyDal.Value.GetPartiesByDocumentId(partyCriteria)

    ' Reuses the same criteria object, so the second call keeps the document ids and flags and
    ' changes only the party type.
    partyCriteria.PartyType = PartyTypes.Grantee

    'Second call gets the grantees 
    Dim granteeList As List(Of Party) = _partyDal.Value.GetPartiesByDocumentId(partyCriteria)

    ' Step 3: Process Grantors
    For Each grantor In grantorList
      ' SingleOrDefault throws if docTypes holds two rows with this DocumentId; when there is
      ' none, the party is skipped.
      Dim matchingDocType = docTypes.SingleOrDefault(Function(item) item.DocumentId = grantor.DocumentId)
      If matchingDocType IsNot Nothing Then
        Dim newRecord As New GrantorGranteeExport()
        newRecord.DocumentId = matchingDocType.DocumentId
        newRecord.DocumentNumber = matchingDocType.DocumentNumber
        newRecord.InstrumentName = matchingDocType.InstrumentName
        newRecord.RecordDateTime = matchingDocType.RecordDateTime
        newRecord.PartyName = grantor.PartyName
        newRecord.PartyType = PartyTypes.Grantor.ToString()

        result.Add(newRecord)
      End If
    Next

    ' Step 4: Process Grantees
    For Each grantee In granteeList
      Dim matchingDocType = docTypes.SingleOrDefault(Function(item) item.DocumentId = grantee.DocumentId)
      If matchingDocType IsNot Nothing Then
        Dim newRecord As New GrantorGranteeExport()
        newRecord.DocumentId = matchingDocType.DocumentId
        newRecord.DocumentNumber = matchingDocType.DocumentNumber
        newRecord.InstrumentName = matchingDocType.InstrumentName
        newRecord.RecordDateTime = matchingDocType.RecordDateTime
        newRecord.PartyName = grantee.PartyName
        newRecord.PartyType = PartyTypes.Grantee.ToString()

        ' All grantor rows come before all grantee rows here; the final sort interleaves them and
        ' reads RecordDateTime.Value, so every row needs a record date.
        result.Add(newRecord)
      End If
    Next
    ' Step 5: Sort the result by DocumentNumber and RecordDateTime
    Return result.OrderBy(Function(item) item.DocumentNumber).ThenBy(Function(item) item.RecordDateTime.Value).ToList()

  End Function

End Class
