' Declares a WCF duplex contract for a notification service. Clients call RegisterClient, Notify
' and UnregisterClient on INotifierService, and the service pushes strings back through
' INotifierServiceCallback.NotificationReceived. Because a CallbackContract is set, a proxy needs
' a duplex-capable binding and a callback instance supplied by the client.
Imports System.ServiceModel

Namespace BrateNo.NotificationServiceProxy

  <System.CodeDom.Compiler.GeneratedCode("System.ServiceModel", "4.0.0.0"),
   ServiceContract([Namespace]:="http://services.vendor.example",
                   ConfigurationName:="NotificationServiceProxy.INotifierService",
                   CallbackContract:=GetType(INotifierServiceCallback))>
  Public Interface INotifierService

    ''' <summary>
    ''' This is the only request-reply operation, so the caller blocks until the service replies or
    ''' a fault comes back.
    ''' </summary>
    <OperationContract(Action:="http://services.vendor.example/INotifierService/RegisterClient",
                       ReplyAction:="http://services.vendor.example/INotifierService/RegisterClientResponse")>
    Sub RegisterClient(ByVal value As String)

    ''' <summary>
    ''' One-way, like Notify below: the call returns once the message is sent, and no reply or
    ''' service fault reaches the caller.
    ''' </summary>
    <OperationContract(IsOneWay:=True, Action:="http://services.vendor.example/INotifierService/UnregisterClient")>
    Sub UnregisterClient(ByVal value As String)

    <OperationContract(IsOneWay:=True, Action:="http://services.vendor.example/INotifierService/Notify")>
    Sub Notify(notification As String)

  End Interface

  <System.CodeDom.Compiler.GeneratedCode("System.ServiceModel", "4.0.0.0")>
  Public Interface INotifierServiceCallback

    ''' <summary>
    ''' The client implements this. The service calls it one-way to deliver each notification
    ''' string, so the service never waits on the client.
    ''' </summary>
    <OperationContract(IsOneWay:=True, Action:="http://services.vendor.example/INotifierService/NotificationReceived")>
    Sub NotificationReceived(ByVal notification As String)

  End Interface

End Namespace
