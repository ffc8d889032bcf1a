' Adds a new DispatchMessageInspector to every endpoint dispatcher of the service host, so each
' incoming message passes the User-Agent check. It must be in the host's behaviors before the host
' opens, because ApplyDispatchBehavior runs while the host opens.
Imports System.ServiceModel.Description
Imports System.ServiceModel.Dispatcher
Imports System.ServiceModel.Channels
Imports System.Collections.ObjectModel
Imports System.ServiceModel

Namespace BrateNo.Common.Web
Public Class MessageInspectorServiceBehavior
    Implements IServiceBehavior

    Public Sub Validate(ByVal serviceDescription As ServiceDescription, ByVal serviceHostBase As ServiceHostBase) Implements IServiceBehavior.Validate
    End Sub

    Public Sub AddBindingParameters(ByVal serviceDescription As ServiceDescription, ByVal serviceHostBase As ServiceHostBase, ByVal endpoints As Collection(Of ServiceEndpoint), ByVal bindingParameters As BindingParameterCollection) Implements IServiceBehavior.AddBindingParameters
    End Sub

    Public Sub ApplyDispatchBehavior(ByVal serviceDescription As ServiceDescription, ByVal serviceHostBase As ServiceHostBase) Implements IServiceBehavior.ApplyDispatchBehavior
        For Each cdb As ChannelDispatcher In serviceHostBase.ChannelDispatchers
            For Each ed As EndpointDispatcher In cdb.Endpoints
                ' Each endpoint gets its own inspector instance; the inspector keeps no state
                ' between messages.
                ed.DispatchRuntime.MessageInspectors.Add(New DispatchMessageInspector())
            Next
        Next
    End Sub

End Class

End Namespace
