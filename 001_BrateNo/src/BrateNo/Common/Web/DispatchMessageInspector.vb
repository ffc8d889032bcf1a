' Makes sure each incoming request carries a User-Agent header. If the message already has an HTTP
' request property with an empty User-Agent, the fixed string is filled in. If it has no such
' property, one is created holding only that header and attached to the message.
' MessageInspectorServiceBehavior registers it on every endpoint, and replies are left untouched.
Imports System.ServiceModel.Channels
Imports System.Net

Namespace BrateNo.Common.Web
Public Class DispatchMessageInspector
    Implements System.ServiceModel.Dispatcher.IDispatchMessageInspector

    Private Const user_agent_string As String = "Vendor: Ixrolia Technologies; Product: iDoc Sync Plugin"

    Public Sub BeforeSendReply(ByRef reply As System.ServiceModel.Channels.Message, correlationState As Object) Implements System.ServiceModel.Dispatcher.IDispatchMessageInspector.BeforeSendReply
    End Sub

    Public Function AfterReceiveRequest(ByRef request As System.ServiceModel.Channels.Message, channel As System.ServiceModel.IClientChannel, instanceContext As System.ServiceModel.InstanceContext) As Object Implements System.ServiceModel.Dispatcher.IDispatchMessageInspector.AfterReceiveRequest
        Dim request_property As HttpRequestMessageProperty
        Dim user_agent As HttpRequestHeader = HttpRequestHeader.UserAgent
        Dim property_value As Object

        If request.Properties.TryGetValue(HttpRequestMessageProperty.Name, property_value) Then
            request_property = CType(property_value, HttpRequestMessageProperty)

            ' An existing non-empty User-Agent is kept; only a missing or empty one is replaced.
            If String.IsNullOrEmpty(request_property.Headers(user_agent)) Then
                request_property.Headers(user_agent) = user_agent_string
            End If
        Else
            request_property = New HttpRequestMessageProperty
            request_property.Headers.Add(user_agent, user_agent_string)

            request.Properties.Add(HttpRequestMessageProperty.Name, request_property)
        End If

        ' No correlation state is needed, because BeforeSendReply does nothing.
        Return Nothing
    End Function

End Class
End Namespace
