' Wraps the IERecordingPlugin service contract in a WCF ClientBase proxy so callers can use the
' remote recording plugin like a local object. A constructor picks how the endpoint is resolved: a
' named configuration entry, that entry with a different address, or a binding plus address. Each
' contract method then hands its arguments unchanged to the channel that ClientBase builds and
' returns the service's reply. Credentials are passed as plain arguments on each call, and any
' communication or fault exception from the channel reaches the caller, since nothing here catches
' it.
Option Strict On
Option Explicit On


Namespace BrateNo.Common

''' <summary>
''' Client for the electronic recording service
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>
Public Class ERecordingPluginClient
    Inherits System.ServiceModel.ClientBase(Of IERecordingPlugin)
    Implements IERecordingPlugin

    <System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage()>
    Protected Overrides Function CreateChannel() As IERecordingPlugin
        ' Defers entirely to ClientBase, so the channel is the standard proxy for
        ' IERecordingPlugin built from whichever endpoint the constructor chose.
        Return MyBase.CreateChannel()
    End Function

    <System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage()>
    Public Sub New()
        ' With no arguments, ClientBase looks up the endpoint for this contract in the
        ' application's configuration.
        MyBase.New()
    End Sub

    <System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage()>
    Public Sub New(ByVal endpointConfigurationName As String)
        MyBase.New(endpointConfigurationName)
    End Sub

    <System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage()>
    Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
        ' The address string replaces the address in the named configuration entry, while the
        ' entry's binding and behaviors still apply.
        MyBase.New(endpointConfigurationName, remoteAddress)
    End Sub

    <System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage()>
    Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
        MyBase.New(endpointConfigurationName, remoteAddress)
    End Sub

    <System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage()>
    Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
        ' Needs no configuration entry, because the binding and address are both supplied in code.
        MyBase.New(binding, remoteAddress)
    End Sub

    <System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage()>
    Public Function SubmitPackage(ByVal PRIA_Package As String, ByVal userName As String, ByVal password As String) As String Implements IERecordingPlugin.SubmitPackage
        ' The package text and credentials go through untouched, and the service's string reply is
        ' returned as is.
        Return Me.Channel.SubmitPackage(PRIA_Package, userName, password)
    End Function

    <System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage()>
    Public Function GetStatus(ByVal packageId As String, ByVal username As String, ByVal password As String) As String Implements IERecordingPlugin.GetStatus
        Return Me.Channel.GetStatus(packageId, username, password)
    End Function

    <System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage()>
    Public Function RetrieveRecordedPackage(ByVal packageId As String, ByVal username As String, ByVal password As String) As String Implements IERecordingPlugin.RetrieveRecordedPackage
        Return Me.Channel.RetrieveRecordedPackage(packageId, username, password)
    End Function

    <System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage()>
    Public Function RetrieveRejectedPackage(ByVal packageId As String, ByVal username As String, ByVal password As String) As String Implements IERecordingPlugin.RetrieveRejectedPackage
        Return Me.Channel.RetrieveRejectedPackage(packageId, username, password)
    End Function

    <System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage()>
    Public Function GetDocumentTypes(ByVal username As String, ByVal password As String) As String Implements IERecordingPlugin.GetDocumentTypes
        Return Me.Channel.GetDocumentTypes(username, password)
    End Function

    <System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage()>
    Public Sub SendConnectionInfo(ByVal server As String, ByVal database As String, ByVal username As String, ByVal password As String) Implements IERecordingPlugin.SendConnectionInfo
        ' No value comes back, so a caller learns of failure only through an exception from the
        ' channel.
        Me.Channel.SendConnectionInfo(server, database, username, password)
    End Sub
End Class

End Namespace
