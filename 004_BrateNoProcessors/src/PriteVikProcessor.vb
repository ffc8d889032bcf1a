' Wraps a PriteVikDal for one database and adds small rules on top of its calls. Several save
' methods choose between insert and update, either from an entity id of 0 or from an existence
' query run first. The log query merges two log sources and sorts them by start time.
' `SaveCountyIDMStats` resolves a customer id once and then writes one product-utilization row per
' iDoc product, creating or updating each row. Every data call goes through `_priteVikDal.Value`,
' so the first call creates the DAL and the rest share it.
Imports System.Data.SqlClient
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Models
Imports Atalasoft.dotImage.Lib
Imports BrateNo.Common.Entities.iDocMaster

''' <summary>
''' All data access goes through one PriteVikDal. It is built lazily from the connection
''' string given to the constructor, so an unusable string only surfaces on the first data call.
''' </summary>
Public Class PriteVikProcessor
    ''' <summary>
    ''' The field is not ReadOnly because it is assigned in `_InitializeDals` rather than directly
    ''' in the constructor.
    ''' </summary>
    Private _priteVikDal As Lazy(Of DataAccess.DAL.PriteVikDal)
    ''' <summary>
    ''' This value is read when the lazy factory first runs, not when the constructor runs.
    ''' </summary>
    Private _priteVikConnectionString As String

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.LoadOperation)>
    Public Sub New(priteVikConnectionString As String)
        _priteVikConnectionString = priteVikConnectionString
        _InitializeDals()
    End Sub

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.LoadOperation)>
    Private Sub _InitializeDals()
        _priteVikDal = New Lazy(Of DataAccess.DAL.PriteVikDal)(Function() _
            _LoadPriteVikDal())
    End Sub

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.LoadOperation)>
    Private Function _LoadPriteVikDal() As DataAccess.DAL.PriteVikDal
        ' The string is passed through with no empty or whitespace check, so any problem with it
        ' shows up inside the DAL on the first data call.
        Return New DataAccess.DAL.PriteVikDal(_priteVikConnectionString)
    End Function

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.DataOperation)>
    Public Function DoesCustomerHaveiDocSyncHistory(customerId As Integer, debugMode As Boolean) As Boolean
        ' The processor is created with an empty string only so its `WriteToDebugLog` can be used.
        ' `debugMode` is forwarded with every message.
        Dim processor As New iDocExportProcessor(String.Empty)
        processor.WriteToDebugLog("Entering DoesCustomerHaveiDocSyncHistory", debugMode)
        Return _priteVikDal.Value.DoesCustomerHaveiDocSyncHistory(customerId)
    End Function

    Public Function SaveIDocSyncNotification(notification As Common.Entities.PriteVik.IDocSyncNotificationEntity, debugMode As Boolean) As Long
        Dim processor As New iDocExportProcessor(String.Empty)
        processor.WriteToDebugLog("Entering SaveIDocSyncNotification", debugMode)
        ' An Id of 0 marks a new notification. Add inserts it and its return value becomes the
        ' result, for example 57. Any other Id, for example 12, is updated and returned unchanged.
        Dim notificationId As Long = notification.Id
        If notification.Id = 0 Then
            notificationId = _priteVikDal.Value.AddIDocSyncNotification(notification)
        Else
            _priteVikDal.Value.UpdateIDocSyncNotification(notification)
        End If
        ' If the DAL call throws, this exit log line is not written.
        processor.WriteToDebugLog("Leaving SaveIDocSyncNotification", debugMode)

        Return notificationId
    End Function

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.DataOperation)>
    Public Function PostBrateNoUserCredentialChangeLogEntry(customerKey As String, encryptedPassword As String) As Long
        Return _priteVikDal.Value.PostBrateNoUserCredentialChangeLogEntry(customerKey, encryptedPassword)
    End Function

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.DataOperation)>
    Public Function SaveDocumentAlertNotification(entity As Common.Entities.PriteVik.DocumentAlertNotificationEntity) As Integer
        Return _priteVikDal.Value.SaveDocumentAlertNotification(entity)
    End Function

    Public Function SaveiDocExportNotification(entity As Common.Entities.PriteVik.IDocSyncNotificationEntity) As Long
        Return _priteVikDal.Value.SaveiDocExportNotification(entity)
    End Function

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.DataOperation)>
    Public Function SaveiDocSyncHistory(historyItem As Common.Entities.PriteVik.iDocSyncHistoryEntity) As Integer
        Return _priteVikDal.Value.SaveiDocSyncHistory(historyItem)
    End Function

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.DataOperation)>
    Public Function SaveHistoricalIndexSyncHistory(historyItem As Common.Entities.PriteVik.HistoricalIndexSyncHistoryEntity) As Integer
        Return _priteVikDal.Value.SaveHistoricalIndexSyncHistory(historyItem)
    End Function

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.DataOperation)>
    Public Function SaveiDocSyncDocumentHistoryItem(iDocSyncDocumentHistoryItem As Common.POCO.PriteVik.iDocSyncDocumentHistoryItem) As String
        Return _priteVikDal.Value.SaveiDocSyncDocumentHistoryItem(iDocSyncDocumentHistoryItem)
    End Function

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.DataOperation)>
    Public Function SaveiDocSyncImageHistoryItem(iDocSyncImageHistoryItem As Common.POCO.PriteVik.iDocSyncImageHistoryItem) As String
        Return _priteVikDal.Value.SaveiDocSyncImageHistoryItem(iDocSyncImageHistoryItem)
    End Function

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.DataOperation)>
    Public Function GetAssignedMelriBexVersion(customerKey As String) As String
        Return _priteVikDal.Value.GetAssignedMelriBexVersion(customerKey)
    End Function

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.DataOperation)>
    Public Function GetCustomerIdFromCustomerKey(customerKey As String) As Long
        Return _priteVikDal.Value.GetCustomerIdFromCustomerKey(customerKey)
    End Function

    ''' <summary>
    ''' This lookup is Private and is only used as the fallback in `SaveCountyIDMStats` when the
    ''' customer key lookup returns 0.
    ''' </summary>
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.DataOperation)>
    Private Function GetCustomerIdFromNameAndState(countyName As String, stateAbbreviation As String) As Long
        Return _priteVikDal.Value.GetCustomerIdFromNameAndState(countyName, stateAbbreviation)
    End Function

    Public Function GetiDocSyncLogs(criteria As Common.Criteria.PriteVik.iDocSyncLogCriteria) As List(Of Common.POCO.PriteVik.iDocSyncLogEntry)
        ' If both flags are False, no query runs and an empty list is returned.
        Dim logs As New List(Of Common.POCO.PriteVik.iDocSyncLogEntry)
        If criteria.ShowDocumentSyncLogs Then
            logs.AddRange(_priteVikDal.Value.GetiDocDocumentSyncLogs(criteria))
        End If
        If criteria.ShowHistoricalIndexSyncLogs Then
            logs.AddRange(_priteVikDal.Value.GetiDocHistoricalIndexSyncLogs(criteria))
        End If

        ' Both sources are merged and sorted newest first by StartTime. OrderByDescending is
        ' stable, so entries with equal times keep their source order.
        Return logs.OrderByDescending(Function(log) log.StartTime).ToList()
    End Function

    Public Function GetIDocSyncImageHistoryItems(iDocSyncHistoryId As Integer, actionId As Integer) As List(Of Common.POCO.PriteVik.iDocSyncImageHistoryItem)
        Return _priteVikDal.Value.GetIDocSyncImageHistoryItems(iDocSyncHistoryId, actionId)
    End Function

    Public Function GetIDocSyncDocumentHistoryItems(iDocSyncHistoryId As Integer, actionId As Integer) As List(Of Common.POCO.PriteVik.iDocSyncDocumentHistoryItem)
        Return _priteVikDal.Value.GetIDocSyncDocumentHistoryItems(iDocSyncHistoryId, actionId)
    End Function

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.DataOperation)>
    Public Function GetServerInfo(countyId As Integer) As List(Of Common.Entities.PriteVik.CountyServerInfoEntity)
        Return _priteVikDal.Value.GetServerInfo(countyId)
    End Function

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.DataOperation)>
    Public Function GetWorkstationDetails(countyId As Integer) As List(Of Common.Entities.PriteVik.CountyWorkstationDetailEntity)
        Return _priteVikDal.Value.GetWorkstationDetails(countyId)
    End Function

    Public Sub UpdateServerInformation(args As Common.Arguments.DPServerInfoArgs)
        ' This is an upsert keyed on CountyID plus ServerName. The existence check and the write
        ' are two separate DAL calls.
        Dim bRecordExists As Boolean = _priteVikDal.Value.DoesServerInformationRecordExist(args.CountyID, args.ServerName)
        If bRecordExists Then
            _priteVikDal.Value.UpdateBrateNoServerInfo(args)
        Else
            _priteVikDal.Value.AddBrateNoServerInfo(args)
        End If
    End Sub

    Public Sub UpdateWorkstationDetails(args As Common.Arguments.UpdateWorkstationDetailsArgs)
        ' This is an upsert keyed on CustomerId, WindowsUser and WorkstationName.
        Dim bRecordExists As Boolean = _priteVikDal.Value.DoesWorkstationDetailRecordExist(args.CustomerId, args.WindowsUser, args.WorkstationName)
        If bRecordExists Then
            _priteVikDal.Value.UpdateWorkstationDetails(args)
        Else
            _priteVikDal.Value.AddWorkstationDetails(args)
        End If
    End Sub

    Public Sub SaveCountyIDMStats(iDocStatResult As Common.POCO.iDocMaster.iDocStatResult)
        ' The flag stays False unless the key lookup fails. It then decides whether the IDM county
        ' key is stored on each utilization row.
        Dim bSaveIDMCustomerKey As Boolean
        Dim iCustomerId As Long = GetCustomerIdFromCustomerKey(iDocStatResult.IDMCountyKey)
        ' A result of 0 means the IDM county key matched no customer, so the county name and state
        ' are tried next. If that also returns 0, `_SaveCountyIDMStat` looks rows up by IDM county
        ' key instead.
        If iCustomerId = 0 Then
            iCustomerId = GetCustomerIdFromNameAndState(iDocStatResult.IDMCounty, iDocStatResult.IDMState)
            bSaveIDMCustomerKey = True
        End If

        ' One utilization row is written per product, six in all, each with the same customer id
        ' and key flag.
        _SaveCountyIDMStat(iDocStatResult, iCustomerId, iDocProducts.IDocMaster, bSaveIDMCustomerKey)
        _SaveCountyIDMStat(iDocStatResult, iCustomerId, iDocProducts.StandardApi, bSaveIDMCustomerKey)
        _SaveCountyIDMStat(iDocStatResult, iCustomerId, iDocProducts.GisApi, bSaveIDMCustomerKey)
        _SaveCountyIDMStat(iDocStatResult, iCustomerId, iDocProducts.DocumentAlerts, bSaveIDMCustomerKey)
        _SaveCountyIDMStat(iDocStatResult, iCustomerId, iDocProducts.ElectronicCertifiedCopies, bSaveIDMCustomerKey)
        _SaveCountyIDMStat(iDocStatResult, iCustomerId, iDocProducts.BasicSearch, bSaveIDMCustomerKey)
    End Sub

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.DataOperation)>
    Public Function ValidateLogin(username As String, password As String) As Boolean
        Return _priteVikDal.Value.ValidateLogin(username, password)
    End Function

    Private Sub _SaveCountyIDMStat(iDocStatResult As Common.POCO.iDocMaster.iDocStatResult,
                                   customerId As Long,
                                   product As iDocProducts,
                                   saveIDMCustomerKey As Boolean)
        Dim utilizationEntity As Common.Entities.PriteVik.IDocProductUtilizationEntity
        ' An existing row is found by customer id when one was resolved, otherwise by IDM county
        ' key. Both lookups are also filtered by product and source.
        If customerId > 0 Then
            utilizationEntity = _priteVikDal.Value.GetIdocProductUtilizationByCustomerId(customerId, product, iDocStatResult.Source)
        Else
            utilizationEntity = _priteVikDal.Value.GetIdocProductUtilizationByIDMCountyKey(iDocStatResult.IDMCountyKey, product, iDocStatResult.Source)
        End If

        ' If the product matches none of the branches below, hasProduct keeps its default of
        ' False.
        Dim hasProduct As Boolean
        If product = iDocProducts.StandardApi Then
            hasProduct = iDocStatResult.StandardAPI
        ElseIf product = iDocProducts.GisApi Then
            hasProduct = iDocStatResult.GISAPI
        ElseIf product = iDocProducts.DocumentAlerts Then
            hasProduct = iDocStatResult.DocumentAlerts
        ElseIf product = iDocProducts.ElectronicCertifiedCopies Then
            hasProduct = iDocStatResult.ElectronicCertifiedCopies
        ElseIf product = iDocProducts.BasicSearch Then
            hasProduct = iDocStatResult.BasicSearch
        ElseIf product = iDocProducts.IDocMaster Then
            ' For the iDocMaster product, the feature flag comes from IDMIsActive rather than from
            ' a product-specific field.
            hasProduct = iDocStatResult.IDMIsActive
        End If

        If utilizationEntity IsNot Nothing Then
            If customerId > 0 Then
                ' CInt narrows the Long id, and throws OverflowException for ids above
                ' Integer.MaxValue.
                utilizationEntity.CustomerId = CInt(customerId)
            Else
                utilizationEntity.CustomerId = Nothing
            End If
            ' The key is stored only when the flag is set. For example, if the key lookup returns
            ' 0 and the name lookup returns 42, the row gets CustomerId 42 plus the county key.
            ' Otherwise String.Empty overwrites any key already on the row.
            utilizationEntity.IDMCustomerKey = If(saveIDMCustomerKey, iDocStatResult.IDMCountyKey, String.Empty)
            utilizationEntity.SourceId = iDocStatResult.Source
            utilizationEntity.HasFeature = hasProduct
            ' An existing row keeps its iDocProductId. Only customer, key, source and feature are
            ' rewritten.
            _priteVikDal.Value.UpdateIDocProductUtilization(utilizationEntity)
        Else
            Dim newEntity As New Common.Entities.PriteVik.IDocProductUtilizationEntity
            If customerId > 0 Then
                newEntity.CustomerId = CInt(customerId)
            Else
                newEntity.CustomerId = Nothing
            End If
            newEntity.IDMCustomerKey = If(saveIDMCustomerKey, iDocStatResult.IDMCountyKey, String.Empty)
            newEntity.SourceId = iDocStatResult.Source
            ' Only new rows set the product id, because existing rows were already fetched for
            ' this product.
            newEntity.iDocProductId = product
            newEntity.HasFeature = hasProduct
            _priteVikDal.Value.AddIDocProductUtilization(newEntity)
        End If
    End Sub
End Class
