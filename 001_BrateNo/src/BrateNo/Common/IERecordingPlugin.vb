' Declares a WCF service contract for an electronic recording plugin. Through it a caller can
' submit a package, query its status, fetch recorded or rejected results, list document types and
' pass database connection details. Every operation exchanges plain strings and takes credentials
' on each call, so the contract implies no session state. The Action and ReplyAction values fix
' the SOAP action URIs that client and service must share.
Imports System.CodeDom.Compiler
Imports System.ServiceModel
Namespace BrateNo.Common
    <GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>
    <ServiceContractAttribute([Namespace]:="http://services.recording.example", ConfigurationName:="IERecordingPlugin")>
    Public Interface IERecordingPlugin
        <OperationContractAttribute(Action:="http://services.recording.example/IERecordingPlugin/SubmitPackage", ReplyAction:="http://services.recording.example/IERecordingPlugin/SubmitPackageResponse")>
        Function SubmitPackage(ByVal PRIA_Package As String, ByVal userName As String, ByVal password As String) As String

        <OperationContractAttribute(Action:="http://services.recording.example/IERecordingPlugin/GetStatus", ReplyAction:="http://services.recording.example/IERecordingPlugin/GetStatusResponse")>
        Function GetStatus(ByVal packageId As String, ByVal username As String, ByVal password As String) As String

        <OperationContractAttribute(Action:="http://services.recording.example/IERecordingPlugin/RetrieveRecordedPackage", ReplyAction:="http://services.recording.example/IERecordingPlugin/RetrieveRecordedPackageResponse")>
        Function RetrieveRecordedPackage(ByVal packageId As String, ByVal username As String, ByVal password As String) As String

        <OperationContractAttribute(Action:="http://services.recording.example/IERecordingPlugin/RetrieveRejectedPackage", ReplyAction:="http://services.recording.example/IERecordingPlugin/RetrieveRejectedPackageResponse")>
        Function RetrieveRejectedPackage(ByVal packageId As String, ByVal username As String, ByVal password As String) As String

        <OperationContractAttribute(Action:="http://services.recording.example/IERecordingPlugin/GetDocumentTypes", ReplyAction:="http://services.recording.example/IERecordingPlugin/GetDocumentTypesResponse")>
        Function GetDocumentTypes(ByVal username As String, ByVal password As String) As String

        ''' <summary>
        ''' IsOneWay is not set, so this Sub is still request-reply and the caller waits for the
        ''' service to respond.
        ''' </summary>
        <OperationContractAttribute(Action:="http://services.recording.example/IERecordingPlugin/SendConnectionInfo", ReplyAction:="http://services.recording.example/IERecordingPlugin/SendConnectionInfoResponse")>
        Sub SendConnectionInfo(ByVal server As String, ByVal database As String, ByVal username As String, ByVal password As String)
    End Interface

End Namespace
