' Client-side WCF contract and proxy for a remote client information service. The interface
' declares eight operations with fixed SOAP action names. ClientInformationServiceClient inherits
' ClientBase, and each of its methods forwards its arguments to the channel that ClientBase
' builds, either from configuration or from a binding passed in. Each call is synchronous and
' returns the service's reply. No retry, caching or error handling happens here, so communication
' faults reach the caller, and the owner of a proxy instance is responsible for closing or
' aborting it.
Imports System
Imports System.Diagnostics
Imports System.Xml.Serialization
Imports System.ServiceModel
Imports BrateNo.Common
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Entities.Torrens
Imports BrateNo.Common.Entities.OfficeTrack
Imports BrateNo.Common.Entities.PriteVik
Imports BrateNo.Common.POCO.PriteVik


''' <summary>
''' ConfigurationName is the contract name that client endpoint entries in the application's
''' configuration must use to be matched to this interface.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.ServiceModel.ServiceContractAttribute(ConfigurationName:="IClientInformationService")>  _
Public Interface IClientInformationService
    
    ''' <summary>
    ''' Each Action and ReplyAction pair is what the proxy sends and expects on the wire, so these
    ''' strings must agree with the service's contract. Renaming the .NET method does not change
    ''' them.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IClientInformationService/GetCustomerIdFromCustomerKey", ReplyAction:="http://tempuri.org/IClientInformationService/GetCustomerIdFromCustomerKeyResponse")>  _
    Function GetCustomerIdFromCustomerKey(ByVal customerKey As String) As Integer
    
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IClientInformationService/SaveiDocSyncHistory", ReplyAction:="http://tempuri.org/IClientInformationService/SaveiDocSyncHistoryResponse")>  _
    Function SaveiDocSyncHistory(ByVal historyItem As iDocSyncHistoryEntity) As Integer
    
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IClientInformationService/SaveiDocSyncDocumentHistoryItem", ReplyAction:="http://tempuri.org/IClientInformationService/SaveiDocSyncDocumentHistoryItemResponse")>  _
    Function SaveiDocSyncDocumentHistoryItem(ByVal historyItem As iDocSyncDocumentHistoryItem) As String
    
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IClientInformationService/SaveiDocSyncImageHistoryItem", ReplyAction:="http://tempuri.org/IClientInformationService/SaveiDocSyncImageHistoryItemResponse")>  _
    Function SaveiDocSyncImageHistoryItem(ByVal historyItem As iDocSyncImageHistoryItem) As String
    
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IClientInformationService/SaveHistoricalIndexSyncHistory", ReplyAction:="http://tempuri.org/IClientInformationService/SaveHistoricalIndexSyncHistoryResponse")>  _
    Function SaveHistoricalIndexSyncHistory(ByVal historyItem As HistoricalIndexSyncHistoryEntity) As Integer
    
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IClientInformationService/SaveDocumentAlertEmailHistory", ReplyAction:="http://tempuri.org/IClientInformationService/SaveDocumentAlertEmailHistoryResponse")>  _
    Function SaveDocumentAlertEmailHistory(ByVal historyItem As DocumentAlertNotificationEntity) As Integer
    
    ''' <summary>
    ''' Because the parameter is ByRef, WCF treats it as in/out. The notification sent to the
    ''' service comes back in the reply and replaces the caller's reference, alongside the Integer
    ''' result.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IClientInformationService/SaveiDocExportNotification", ReplyAction:="http://tempuri.org/IClientInformationService/SaveiDocExportNotificationResponse")>  _
    Function SaveiDocExportNotification(ByRef notification As PriteVik.IDocSyncNotificationEntity) As Integer
    
    ''' <summary>
    ''' The password travels already encrypted as a string. The proxy does not alter it and returns
    ''' the service's Long result.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IClientInformationService/PostBrateNoUserCredentialChangeLogEntry", ReplyAction:="http://tempuri.org/IClientInformationService/PostBrateNoUserCredentialChangeLogEntryResponse")>  _
    Function PostBrateNoUserCredentialChangeLogEntry(ByVal customerKey As String, ByVal encryptedPassword As String) As Long
End Interface

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
Public Class ClientInformationServiceClient
    Inherits System.ServiceModel.ClientBase(Of BrateNo.DataAccess.IClientInformationService)
    Implements BrateNo.DataAccess.IClientInformationService
    
    ''' <summary>
    ''' Uses the endpoint for this contract from configuration. ClientBase throws if the
    ''' configuration defines no such endpoint or more than one.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub
    
    ''' <summary>
    ''' Selects a named endpoint entry from configuration.
    ''' </summary>
    Public Sub New(ByVal endpointConfigurationName As String)
        MyBase.New(endpointConfigurationName)
    End Sub
    
    ''' <summary>
    ''' Takes the binding and behaviors from the named configuration entry but sends to the given
    ''' address instead of the configured one.
    ''' </summary>
    Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
        MyBase.New(endpointConfigurationName, remoteAddress)
    End Sub
    
    Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
        MyBase.New(endpointConfigurationName, remoteAddress)
    End Sub
    
    ''' <summary>
    ''' Builds the client entirely in code, so no configuration entry is needed.
    ''' </summary>
    Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
        MyBase.New(binding, remoteAddress)
    End Sub
    
    ''' <summary>
    ''' This method and the ones below pass their arguments unchanged to the channel and return the
    ''' service's reply.
    ''' </summary>
    Public Function GetCustomerIdFromCustomerKey(ByVal customerKey As String) As Integer Implements BrateNo.DataAccess.IClientInformationService.GetCustomerIdFromCustomerKey
        Return MyBase.Channel.GetCustomerIdFromCustomerKey(customerKey)
    End Function
    
    Public Function SaveiDocSyncHistory(ByVal historyItem As iDocSyncHistoryEntity) As Integer Implements BrateNo.DataAccess.IClientInformationService.SaveiDocSyncHistory
        Return MyBase.Channel.SaveiDocSyncHistory(historyItem)
    End Function
    
    Public Function SaveiDocSyncDocumentHistoryItem(ByVal historyItem As iDocSyncDocumentHistoryItem) As String Implements BrateNo.DataAccess.IClientInformationService.SaveiDocSyncDocumentHistoryItem
        Return MyBase.Channel.SaveiDocSyncDocumentHistoryItem(historyItem)
    End Function
    
    Public Function SaveiDocSyncImageHistoryItem(ByVal historyItem As iDocSyncImageHistoryItem) As String Implements BrateNo.DataAccess.IClientInformationService.SaveiDocSyncImageHistoryItem
        Return MyBase.Channel.SaveiDocSyncImageHistoryItem(historyItem)
    End Function
    
    Public Function SaveHistoricalIndexSyncHistory(ByVal historyItem As HistoricalIndexSyncHistoryEntity) As Integer Implements BrateNo.DataAccess.IClientInformationService.SaveHistoricalIndexSyncHistory
        Return MyBase.Channel.SaveHistoricalIndexSyncHistory(historyItem)
    End Function
    
    Public Function SaveDocumentAlertEmailHistory(ByVal historyItem As DocumentAlertNotificationEntity) As Integer Implements BrateNo.DataAccess.IClientInformationService.SaveDocumentAlertEmailHistory
        Return MyBase.Channel.SaveDocumentAlertEmailHistory(historyItem)
    End Function
    
    ''' <summary>
    ''' notification is passed on ByRef, so the value the channel writes back reaches the caller's
    ''' variable.
    ''' </summary>
    Public Function SaveiDocExportNotification(ByRef notification As PriteVik.IDocSyncNotificationEntity) As Integer Implements BrateNo.DataAccess.IClientInformationService.SaveiDocExportNotification
        Return MyBase.Channel.SaveiDocExportNotification(notification)
    End Function
    
    Public Function PostBrateNoUserCredentialChangeLogEntry(ByVal customerKey As String, ByVal encryptedPassword As String) As Long Implements BrateNo.DataAccess.IClientInformationService.PostBrateNoUserCredentialChangeLogEntry
        Return MyBase.Channel.PostBrateNoUserCredentialChangeLogEntry(customerKey, encryptedPassword)
    End Function
End Class
