' Wraps the remote e-recording plugin service in a WCF client, so callers can use the service
' through ordinary method calls on IERecordingPlugin. Each public operation passes its arguments
' unchanged to the channel that ClientBase manages and returns the service's string result as is.
' The constructors only decide how the endpoint is found: from configuration by name, optionally
' with an address override, or from an explicit binding and address. Every operation except
' GetDocumentTypes and SendConnectionInfo takes a package identifier or package text, and all of
' them take user name and password as plain arguments. Communication and service faults surface as
' exceptions from the channel, since nothing here catches them.
Option Strict Off
Option Explicit On

Imports BrateNo.Common.Core.Attributes
Imports AlbeTec.Enums

Namespace AlbeTec
    <System.Diagnostics.DebuggerStepThrough(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")> _
    Public Class ERecordingPluginClient
        Inherits System.ServiceModel.ClientBase(Of AlbeTec.IERecordingPlugin)
        Implements AlbeTec.IERecordingPlugin

        ''' <summary>
        ''' Defers entirely to ClientBase, which calls this when the Channel property is first used,
        ''' so overriding it changes nothing about how the proxy is built.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NoLogicToTest)>
        Protected Overrides Function CreateChannel() As AlbeTec.IERecordingPlugin
            Return MyBase.CreateChannel()
        End Function

        ''' <summary>
        ''' With no arguments, ClientBase looks up the default endpoint for this contract in the
        ''' application configuration and fails if none or more than one matches.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NoLogicToTest)>
        Public Sub New()
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub

        ''' <summary>
        ''' The string address replaces the address in the named configuration entry, while binding
        ''' and behaviors still come from that entry.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub

        ''' <summary>
        ''' Needs no configuration file, because the binding and address fully describe the
        ''' endpoint.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub

        ''' <summary>
        ''' The package goes to the service as a single string and the reply is returned untouched.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
        Public Function SubmitPackage(ByVal PRIA_Package As String, ByVal userName As String, ByVal password As String) As String Implements AlbeTec.IERecordingPlugin.SubmitPackage
            Return MyBase.Channel.SubmitPackage(PRIA_Package, userName, password)
        End Function

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
        Public Function GetStatus(ByVal packageId As String, ByVal username As String, ByVal password As String) As String Implements AlbeTec.IERecordingPlugin.GetStatus
            Return MyBase.Channel.GetStatus(packageId, username, password)
        End Function

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
        Public Function RetrieveRecordedPackage(ByVal packageId As String, ByVal username As String, ByVal password As String) As String Implements AlbeTec.IERecordingPlugin.RetrieveRecordedPackage
            Return MyBase.Channel.RetrieveRecordedPackage(packageId, username, password)
        End Function

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
        Public Function RetrieveRejectedPackage(ByVal packageId As String, ByVal username As String, ByVal password As String) As String Implements AlbeTec.IERecordingPlugin.RetrieveRejectedPackage
            Return MyBase.Channel.RetrieveRejectedPackage(packageId, username, password)
        End Function

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
        Public Function GetDocumentTypes(ByVal username As String, ByVal password As String) As String Implements AlbeTec.IERecordingPlugin.GetDocumentTypes
            Return MyBase.Channel.GetDocumentTypes(username, password)
        End Function

        ''' <summary>
        ''' Has no return value, so a caller only learns of failure through an exception.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
        Public Sub SendConnectionInfo(ByVal server As String, ByVal database As String, ByVal username As String, ByVal password As String) Implements AlbeTec.IERecordingPlugin.SendConnectionInfo
            MyBase.Channel.SendConnectionInfo(server, database, username, password)
        End Sub
    End Class
End Namespace
