' Forwards customer, iDoc sync log, server, workstation, global option and e-vendor credential
' calls to a single PriteVikProcessor and returns its results unchanged. The connection string
' given at construction, or Nothing from the parameterless constructor, is handed to that
' processor as it is, with no whitespace check. A second lazily built processor, an
' iDocExportProcessor, is created without any connection string. Each factory runs at most once
' per instance, on the first access to its Value.
Imports BrateNo.Common.Criteria.PriteVik
Imports BrateNo.Common.Entities.PriteVik
Imports BrateNo.Common.POCO.PriteVik
Imports BrateNo.Processors

''' <summary>
''' Thin facade over PriteVikProcessor and iDocExportProcessor. Each processor is built on
''' the first call that needs it, so constructing the service opens nothing.
''' </summary>
Public Class PriteVikService
#Region " Properties "
    Private _priteVikProcessor As Lazy(Of PriteVikProcessor)
    Private _iDocSyncProcessor As Lazy(Of iDocExportProcessor)
    ''' <summary>
    ''' This field is not ReadOnly and has no initializer, so it is Nothing after the parameterless
    ''' constructor. Only the constructors assign it, and they do so before any factory can read it.
    ''' </summary>
    Private _connectionString As String
#End Region

#Region " Constructors "
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBFunctionWrapper)>
    Public Sub New()
        _InitializeProcessors()
    End Sub

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBFunctionWrapper)>
    Public Sub New(connectionString As String)
        _connectionString = connectionString
        _InitializeProcessors()
    End Sub
#End Region

#Region " _InitializeProcessors "
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBFunctionWrapper)>
    Private Sub _InitializeProcessors()
        ' The lambdas capture this instance and read _connectionString when Value is first used,
        ' not at this point.
        _priteVikProcessor = New Lazy(Of PriteVikProcessor)(Function() _LoadPriteVikProcessor())
        _iDocSyncProcessor = New Lazy(Of iDocExportProcessor)(Function() _LoadIDocSyncProcessor())
    End Sub
#End Region

#Region " _LoadPriteVikProcessor "
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBFunctionWrapper)>
    Private Function _LoadPriteVikProcessor() As PriteVikProcessor
        ' There is no fallback to a parameterless constructor here, unlike BookVaultService. An
        ' empty or Nothing connection string is passed straight through, and the processor decides
        ' what it means.
        Return New PriteVikProcessor(_connectionString)
    End Function
#End Region

#Region " _LoadIDocSyncProcessor "
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBFunctionWrapper)>
    Private Function _LoadIDocSyncProcessor() As iDocExportProcessor
        ' This processor takes no connection string, so the value given to this service has no
        ' effect on it.
        Return New iDocExportProcessor()
    End Function
#End Region

#Region " DoesCustomerHaveEVndorChangeLogs "
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBMethodWrapper)>
    Public Function DoesCustomerHaveEVndorChangeLogs(customerId As Integer) As Boolean
        ' Every public method below has the same shape: whichever is called first builds the
        ' PriteVikProcessor, and later calls reuse it.
        Return _priteVikProcessor.Value.DoesCustomerHaveEVndorChangeLogs(customerId)
    End Function
#End Region

#Region " GetAssignedMelriBexVersion "
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBMethodWrapper)>
    Public Function GetAssignedMelriBexVersion(customerKey As String) As String
        Return _priteVikProcessor.Value.GetAssignedMelriBexVersion(customerKey)
    End Function
#End Region

#Region " GetiDocSyncLogs "
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBMethodWrapper)>
    Public Function GetiDocSyncLogs(criteria As iDocSyncLogCriteria) As List(Of iDocSyncLogEntry)
        Return _priteVikProcessor.Value.GetiDocSyncLogs(criteria)
    End Function
#End Region

#Region " GetIDocSyncImageHistoryItems "
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBMethodWrapper)>
    Public Function GetIDocSyncImageHistoryItems(iDocSyncHistoryId As Integer, actionId As Integer) As List(Of iDocSyncImageHistoryItem)
        Return _priteVikProcessor.Value.GetIDocSyncImageHistoryItems(iDocSyncHistoryId, actionId)
    End Function
#End Region

#Region " GetGlobalOption "
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBMethodWrapper)>
    Public Function GetGlobalOption(optionKey As String) As String
        ' Served by PriteVikProcessor, which was built with this service's connection string.
        ' BookVaultService reads its options from a UtilitiesProcessor instead.
        Return _priteVikProcessor.Value.GetGlobalOption(optionKey)
    End Function
#End Region

#Region " GetIDocSyncDocumentHistoryItems "
    ''' <summary>
    ''' Unlike the neighbouring forwarding methods, this one carries no coverage-exclusion
    ''' attribute, so coverage tools count it.
    ''' </summary>
    Public Function GetIDocSyncDocumentHistoryItems(iDocSyncHistoryId As Integer, actionId As Integer) As List(Of iDocSyncDocumentHistoryItem)
        Return _priteVikProcessor.Value.GetIDocSyncDocumentHistoryItems(iDocSyncHistoryId, actionId)
    End Function
#End Region

#Region " GetServerInfo "
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBMethodWrapper)>
    Public Function GetServerInfo(countyId As Integer) As List(Of CountyServerInfoEntity)
        ' countyId is passed through without validation, and any filtering or empty-list handling
        ' belongs to the processor.
        Return _priteVikProcessor.Value.GetServerInfo(countyId)
    End Function
#End Region

#Region " GetWorkstationDetails "
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBMethodWrapper)>
    Public Function GetWorkstationDetails(countyId As Integer) As List(Of CountyWorkstationDetailEntity)
        Return _priteVikProcessor.Value.GetWorkstationDetails(countyId)
    End Function
#End Region

#Region " PostEVendorCredentialChangeLogEntry "
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBMethodWrapper)>
    Public Function PostEVendorCredentialChangeLogEntry(customerKey As String,
                                                        eVendorName As String,
                                                        changedByUsername As String,
                                                        encryptedPassword As String,
                                                        vendorCode As String,
                                                        vendorUsername As String) As Long
        ' All six strings are forwarded in their declared order, and the Long result is returned
        ' unchanged. The service does no encryption of its own, so encryptedPassword reaches the
        ' processor exactly as supplied.
        Return _priteVikProcessor.Value.PostEVendorCredentialChangeLogEntry(customerKey,
                                                                                eVendorName,
                                                                                changedByUsername,
                                                                                encryptedPassword,
                                                                                vendorCode,
                                                                                vendorUsername)
    End Function
#End Region

End Class
