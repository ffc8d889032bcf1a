Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.Common.Reports.Criteria
Imports BrateNo.Common.Reports.POCO
Imports BrateNo.DataAccess.DAL

''' <summary>
''' The report data the services ask for: report definitions and layouts, the fee and reception
''' report's documents and parties, adjustment summaries and the auto-index and death-record
''' look-ups. Each DAL is built on its first use.
''' </summary>
Public Class ReportsProcessor
    ''' <summary>
    ''' Assigned in _InitializeDals. The DAL itself is built on the first read of Value, so a
    ''' processor that is never queried creates no DAL.
    ''' </summary>
    Private _reportsDal As Lazy(Of ReportsDal)
    Private _partyDal As Lazy(Of PartyDal)
    ''' <summary>
    ''' A value of Nothing or whitespace makes each DAL use its parameterless constructor.
    ''' </summary>
    Private ReadOnly _connectionString As String

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.LoadOperation)>
    Public Sub New()
        ' Leaves _connectionString as Nothing, so both DALs will use their default constructors.
        _InitializeDals()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.LoadOperation)>
    Public Sub New(connectionString As String)
        ' Set before _InitializeDals. The lambdas there read this field only when a DAL is first
        ' used, and because it is ReadOnly it cannot change afterwards.
        _connectionString = connectionString
        _InitializeDals()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.LoadOperation)>
    Private Sub _InitializeDals()
        ' A Lazy(Of T) given only a factory is thread-safe by default, so concurrent first calls
        ' still share one ReportsDal.
        _reportsDal = New Lazy(Of ReportsDal)(Function() If(String.IsNullOrWhiteSpace(_connectionString), New ReportsDal(), New ReportsDal(_connectionString)))
        _partyDal = New Lazy(Of PartyDal)(Function() If(String.IsNullOrWhiteSpace(_connectionString), New PartyDal(), New PartyDal(_connectionString)))
    End Sub

#Region "Report definitions"

    Public Function GetReportDefinitionComboBoxItemsByReportType(reportType As ReportTypes) As List(Of StandardComboBoxItem)
        Return _reportsDal.Value.GetReportDefinitionComboBoxItemsByReportType(reportType)
    End Function

    Public Function GetCustomDocumentReports() As List(Of StandardComboBoxItem)
        Return _reportsDal.Value.GetCustomDocumentReports()
    End Function

    Public Function GetReportLayoutData(reportDefinitionId As Integer) As String
        Return _reportsDal.Value.GetReportLayoutData(reportDefinitionId)
    End Function

    Public Function GetReportName(reportDefinitionId As Integer) As String
        Return _reportsDal.Value.GetReportName(reportDefinitionId)
    End Function

    Public Function GetReportTypeForReportDefinition(reportDefinitionId As Integer) As ReportTypes
        Return _reportsDal.Value.GetReportTypeForReportDefinition(reportDefinitionId)
    End Function

    Public Function GetAdditionalDocumentReport(reportDefinitionId As Integer) As AdditionalDocumentReportEntity
        Return _reportsDal.Value.GetAdditionalDocumentReport(reportDefinitionId)
    End Function

    ''' <summary>
    ''' Removes the given subdefinition records through the reports DAL; the list is passed on as
    ''' is.
    ''' </summary>
    Public Sub RemoveSubdefinitionRecordsForReport(subDefinitionIdsToRemove As List(Of Integer))
        _reportsDal.Value.RemoveSubdefinitionRecordsForReport(subDefinitionIdsToRemove)
    End Sub

#End Region

#Region "Fee and reception report"

    Public Function GetFeeAndReceptionReportDocumentIds(criteria As FeeAndReceptionReportCriteria(Of FeeAndReceptionReportIntermediateItem)) As List(Of Integer)
        Return _reportsDal.Value.GetFeeAndReceptionReportDocumentIds(criteria)
    End Function

    ''' <summary>
    ''' The report's documents: those the criteria select.
    ''' </summary>
    Public Function GetFeeAndReceptionReportDocuments(criteria As FeeAndReceptionReportCriteria(Of FeeAndReceptionReportIntermediateItem)) As List(Of FeeAndReceptionReportIntermediateItem)
        ' Fetches the document IDs with the same criteria and passes them along with it. Each call
        ' therefore runs the ID query again, even when the caller already has the IDs from
        ' GetFeeAndReceptionReportDocumentIds.
        Return _reportsDal.Value.GetFeeAndReceptionReportDocuments(criteria, _reportsDal.Value.GetFeeAndReceptionReportDocumentIds(criteria))
    End Function

    ''' <summary>
    ''' The grantors or grantees (by the filter's party type) of the report's documents.
    ''' </summary>
    Public Function GetFeeAndReceptioniReportParties(partyFilter As PartyCriteria) As List(Of Party)
        ' The only member in either part of this class that uses the party DAL, so its first call
        ' is what builds PartyDal.
        Return _partyDal.Value.GetPartiesByDocumentId(partyFilter)
    End Function

#End Region

#Region "Other reports"

    ''' <summary>
    ''' A Nothing affectsCash is passed on unchanged, so the DAL decides how an unset flag filters
    ''' the summary.
    ''' </summary>
    Public Function GetReceiptAdjustmentSummaryItems(adjustmentTransactionIds As List(Of String), affectsCash As Boolean?) As List(Of AdjustmentSummaryItem)
        Return _reportsDal.Value.GetReceiptAdjustmentSummaryItems(adjustmentTransactionIds, affectsCash)
    End Function

    Public Function GetDocumentIdsForDocumentReport(criteria As GetDocumentsByDateOrNumberRangeCriteria) As List(Of Integer)
        Return _reportsDal.Value.GetDocumentIdsForDocumentReport(criteria)
    End Function

    Public Function GetRecordedDocumentCount(criteria As AutoIndexAuditReportCriteria) As Integer
        Return _reportsDal.Value.GetRecordedDocumentCount(criteria)
    End Function

    Public Function GetAutoIndexedLegalItemIds(documentId As Long) As List(Of Integer?)
        Return _reportsDal.Value.GetAutoIndexedLegalItemIds(documentId)
    End Function

    ''' <summary>
    ''' The PT-55 rows of the documents recorded between the criteria's dates.
    ''' </summary>
    Public Function GetPT55ReportData(criteria As PT55ReportArgs) As PT55AllReportsResult
        ' Delegates to the DAL's GetPT55ReportResults, whose name differs from this method's.
        Return _reportsDal.Value.GetPT55ReportResults(criteria)
    End Function

    Public Function DeathNumberExists(documentNumber As String) As Boolean
        Return _reportsDal.Value.DeathNumberExists(documentNumber)
    End Function

#End Region

End Class
