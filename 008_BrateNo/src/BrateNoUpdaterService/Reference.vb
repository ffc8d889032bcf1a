' Declares the contract of a remote updater service and a client proxy that forwards calls to it
' over System.ServiceModel (WCF). The interface gives each operation a fixed action and reply
' action, which must match those the service expects. The client class inherits ClientBase, which
' opens a channel for the endpoint chosen by the constructor. Each client method passes its
' arguments to that channel unchanged and returns the service's reply. Calls are synchronous: each
' one blocks until the reply arrives or a fault or timeout is raised.
Namespace BrateNo.BrateNoUpdaterService

    ''' <summary>
    ''' ConfigurationName is the contract name that endpoint entries in the application
    ''' configuration must use for this client to find them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="BrateNoUpdaterService.IBrateNoUpdaterService")>  _
    Public Interface IBrateNoUpdaterService

        ''' <summary>
        ''' The Action and ReplyAction strings identify this operation in each message, so renaming
        ''' the method alone does not change what is sent, but editing these strings does.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IBrateNoUpdaterService/CopyFile", ReplyAction:="http://tempuri.org/IBrateNoUpdaterService/CopyFileResponse")>  _
        Function CopyFile(ByVal sourceFile As String, ByVal targetFile As String) As Boolean

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IBrateNoUpdaterService/WriteLog", ReplyAction:="http://tempuri.org/IBrateNoUpdaterService/WriteLogResponse")>  _
        Function WriteLog(ByVal logFile As String, ByVal logEntry As String) As Boolean

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IBrateNoUpdaterService/SetLog", ReplyAction:="http://tempuri.org/IBrateNoUpdaterService/SetLogResponse")>  _
        Function SetLog(ByVal logFile As String) As Boolean

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IBrateNoUpdaterService/WriteUpdatePath", ReplyAction:="http://tempuri.org/IBrateNoUpdaterService/WriteUpdatePathResponse")>  _
        Function WriteUpdatePath(ByVal updateSourcePath As String, ByVal applicationFile As String) As Boolean

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IBrateNoUpdaterService/WriteLastUpdate", ReplyAction:="http://tempuri.org/IBrateNoUpdaterService/WriteLastUpdateResponse")>  _
        Function WriteLastUpdate(ByVal applicationPath As String, ByVal lastUpdate As String) As Boolean

        ''' <summary>
        ''' SayHello is the only operation that takes no arguments.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IBrateNoUpdaterService/SayHello", ReplyAction:="http://tempuri.org/IBrateNoUpdaterService/SayHelloResponse")>  _
        Function SayHello() As Boolean

        ''' <summary>
        ''' GetUpdatePath is the only operation that returns a String rather than a Boolean.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IBrateNoUpdaterService/GetUpdatePath", ReplyAction:="http://tempuri.org/IBrateNoUpdaterService/GetUpdatePathResponse")>  _
        Function GetUpdatePath(ByVal applicationPath As String) As String
    End Interface

    ''' <summary>
    ''' Each method simply delegates to the ClientBase channel, so the connection's lifetime (open,
    ''' close, abort) is managed through the inherited ClientBase members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class BrateNoUpdaterServiceClient
        Inherits System.ServiceModel.ClientBase(Of BrateNo.BrateNoUpdaterService.IBrateNoUpdaterService)
        Implements BrateNo.BrateNoUpdaterService.IBrateNoUpdaterService

        ''' <summary>
        ''' Uses the single configured client endpoint for this contract; if there is none, or more
        ''' than one, ClientBase throws when the object is constructed.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub

        ''' <summary>
        ''' Picks an endpoint by its configured name, for when several endpoints use this contract.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub

        ''' <summary>
        ''' Keeps the binding from the named endpoint entry but sends to the given address instead
        ''' of the configured one.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub

        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub

        ''' <summary>
        ''' Needs no configuration file because the binding and address are given directly.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub

        ''' <summary>
        ''' A transport failure or service fault surfaces as an exception from the channel, not as a
        ''' False return.
        ''' </summary>
        Public Function CopyFile(ByVal sourceFile As String, ByVal targetFile As String) As Boolean Implements BrateNo.BrateNoUpdaterService.IBrateNoUpdaterService.CopyFile
            Return MyBase.Channel.CopyFile(sourceFile, targetFile)
        End Function

        Public Function WriteLog(ByVal logFile As String, ByVal logEntry As String) As Boolean Implements BrateNo.BrateNoUpdaterService.IBrateNoUpdaterService.WriteLog
            Return MyBase.Channel.WriteLog(logFile, logEntry)
        End Function

        Public Function SetLog(ByVal logFile As String) As Boolean Implements BrateNo.BrateNoUpdaterService.IBrateNoUpdaterService.SetLog
            Return MyBase.Channel.SetLog(logFile)
        End Function

        Public Function WriteUpdatePath(ByVal updateSourcePath As String, ByVal applicationFile As String) As Boolean Implements BrateNo.BrateNoUpdaterService.IBrateNoUpdaterService.WriteUpdatePath
            Return MyBase.Channel.WriteUpdatePath(updateSourcePath, applicationFile)
        End Function

        Public Function WriteLastUpdate(ByVal applicationPath As String, ByVal lastUpdate As String) As Boolean Implements BrateNo.BrateNoUpdaterService.IBrateNoUpdaterService.WriteLastUpdate
            Return MyBase.Channel.WriteLastUpdate(applicationPath, lastUpdate)
        End Function

        Public Function SayHello() As Boolean Implements BrateNo.BrateNoUpdaterService.IBrateNoUpdaterService.SayHello
            Return MyBase.Channel.SayHello
        End Function

        Public Function GetUpdatePath(ByVal applicationPath As String) As String Implements BrateNo.BrateNoUpdaterService.IBrateNoUpdaterService.GetUpdatePath
            Return MyBase.Channel.GetUpdatePath(applicationPath)
        End Function
    End Class
End Namespace
