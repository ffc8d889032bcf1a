' Hosts a service at this client's own TCP address as soon as the object is created, and registers
' that address with the notification server through a short-lived channel. RegisterClient
' subscribes the local handlers to NotificationEventManager and resolves the server address from
' options. The handlers log incoming broadcasts and e-recording notifications and forward them to
' modMain.BrateNoNotifier. Notify and Unregister reuse the server address stored by the last
' RegisterClient, so they depend on it having run first. The faulted flag, attempt counter and
' 10-second timer make up the reconnection state: startReconnectionProcess starts the timer, whose
' elapse reruns RegisterClient, and stopReconnectionProcess resets all three.
Imports Utilities.Keys
Imports System.ServiceModel
Imports BrateNo.DataAccess
Imports Utilities.Networking
Imports BrateNoNotificationModule
Imports Utilities.Contracts

Namespace BrateNo
    Public Class NotificationConnectionManager
        Private _notificationHost As ServiceHost = Nothing
        ''' <summary>
        ''' Set once by StartHost in the constructor; it is the address sent to the server on both
        ''' register and unregister.
        ''' </summary>
        Private _hostAddress As String = String.Empty
        ''' <summary>
        ''' Written only by RegisterClient. Until then it is empty, and New Uri in Unregister throws
        ''' on it; that exception is caught and logged there.
        ''' </summary>
        Private _serverAddress As String = String.Empty
        Private _serverName As String = String.Empty
        Private _serviceIsFaulted As Boolean = False
        ''' <summary>
        ''' Interval is 10000 ms and AutoReset defaults to True, so once started it fires every 10
        ''' seconds until stopped. Elapsed is raised on a thread-pool thread, so retried
        ''' registrations run off the caller's thread.
        ''' </summary>
        Private _rconnectionAttemptTimer As New Timers.Timer(10000)
        Private _reconnectAttempts As Integer = 0

        Public Sub RegisterClient()
            Try
                ' Removed first, so a second registration (or a retry) leaves one subscription each.
                RemoveHandler NotificationEventManager.ERecordingBroadcast, AddressOf receiveERecording
                RemoveHandler NotificationEventManager.BroadcastReceived, AddressOf receiveBroadcast
                AddHandler NotificationEventManager.ERecordingBroadcast, AddressOf receiveERecording
                AddHandler NotificationEventManager.BroadcastReceived, AddressOf receiveBroadcast

                Dim optionProvider As New OptionsProvider
                Dim port As Integer = optionProvider.GetValueFromOptions(Of Integer)(Services.NotificationServerPort)
                Dim temp As String = optionProvider.GetValueFromOptions(Services.NotificationServerAddress)
                ' The resolved string must be an absolute URI, because New Uri below throws
                ' UriFormatException otherwise, which the first Catch reports.
                _serverAddress = IPNetworking.ResolveTCPServer(temp, port)

                NotificationLogManager.LogEvent("Attempting to connect to BrateNo Server at IP:{0}", _serverAddress)

                ' A new factory is built and disposed on each call, so no channel stays open
                ' between registrations. The server is handed _hostAddress, the endpoint opened by
                ' StartHost.
                Using fact As New ChannelFactory(Of INotifierServer)
                    fact.Endpoint.Binding = ServiceBindings.TCPBindings
                    fact.Endpoint.Address = New EndpointAddress(New Uri(_serverAddress))

                    fact.Open()
                    Dim intf As INotifierServer = fact.CreateChannel()
                    intf.RegisterClient(_hostAddress)
                    fact.Close()
                    NotificationLogManager.LogEvent("Successfully registered with to BrateNo server.")
                End Using
            Catch ex As UriFormatException
                NotificationLogManager.LogEvent("The Uri locator for the server was invalid, possibly due to the Notification Plugin not currently running.")
            Catch ex As CommunicationObjectFaultedException
                NotificationLogManager.LogEvent("An error occurred while registering with BrateNo server. Error Message: {0}", ex.Message)
            Catch ex As Exception
                NotificationLogManager.LogEvent("An error occurred while registering with BrateNo server. Error Message: {0}", ex.Message)
            End Try
        End Sub

        Public Sub Unregister()
            Try
                'we need to remove subscribers for event while we refresh...
                RemoveHandler NotificationEventManager.ERecordingBroadcast, AddressOf receiveERecording
                RemoveHandler NotificationEventManager.BroadcastReceived, AddressOf receiveBroadcast

                Using fact As New ChannelFactory(Of INotifierServer)
                    fact.Endpoint.Binding = ServiceBindings.TCPBindings
                    fact.Endpoint.Address = New EndpointAddress(New Uri(_serverAddress))

                    fact.Open()
                    Dim intf As INotifierServer = fact.CreateChannel()
                    intf.UnregisterClient(_hostAddress)
                    fact.Close()
                    NotificationLogManager.LogEvent("Successfully unregistered with to BrateNo server.")
                End Using
            Catch ex As Exception
                NotificationLogManager.LogEvent("Errors Occurred while trying to unregister the client")
            End Try
        End Sub

        Public Sub Notify(notification As INotification)
            NotificationConnector.Notify(notification, _serverAddress)
        End Sub

        Public Sub New()
            ' Each elapse of the timer reruns the whole of RegisterClient; the handler is added
            ' once here, so registrations do not multiply it.
            AddHandler _rconnectionAttemptTimer.Elapsed, Sub() RegisterClient()
            ' Runs before any registration can happen, so _hostAddress is already set when
            ' RegisterClient sends it.
            StartHost()
        End Sub

        Private Sub StartHost()
            Try

                Dim client As New ServerEnpointMapper(New ClientServiceValues())
                _hostAddress = client.TCPAddress()

                _notificationHost = New ServiceHost(GetType(NotifierService), New Uri(_hostAddress))
                ' The endpoint uses the one-way TCP binding and sits at the same address as the
                ' host's base URI.
                Dim tcpBinding = ServiceBindings.TCPBindings(BindingValueType.OneWay)

                _notificationHost.AddServiceEndpoint(GetType(INotifierService), tcpBinding, _hostAddress)
                _notificationHost.Open()
            Catch ex As Exception
                ' Failures are silent only while a reconnection is under way and _reconnectAttempts
                ' is below 4. Otherwise the failure is logged and the retry timer stops.
                If _reconnectAttempts > 3 OrElse Not _serviceIsFaulted Then
                    NotificationLogManager.LogEvent("Attempts to host the Notify service have been stopped, use the manual start process. Error: {0}", ex.Message)
                    stopReconnectionProcess()
                End If
            End Try
        End Sub

        Private Sub receiveBroadcast(sender As Object, e As NotificationEventArgs)
            If e IsNot Nothing Then
                ' Only the message text is passed on, whereas receiveERecording forwards the whole
                ' notification wrapped in TypeEventArgs.
                NotificationLogManager.LogEvent(e.Notification.Message)

                modMain.BrateNoNotifier.OnBroadcastNotification(e.Notification.Message)
            End If
        End Sub

        Private Sub receiveERecording(sender As Object, e As NotificationEventArgs)
            If e IsNot Nothing Then
                NotificationLogManager.LogEvent(e.Notification)
                modMain.BrateNoNotifier.OnPackageStatusNotification(New TypeEventArgs(Of INotification)(e.Notification))
            End If
        End Sub

        Private Sub BrateNoServerFaulted(sender As Object, e As EventArgs)
            ' The first fault only logs an error. Each later fault, once the flag is set,
            ' increments the counter that StartHost compares against 3. The timer is (re)started
            ' in both cases.
            If _serviceIsFaulted Then
                NotificationLogManager.LogEvent("Attempting to reconnect to BrateNo server @{0}...", System.DateTime.Now.ToString("hh:mm:ss"))
                _reconnectAttempts += 1
            Else
                NotificationLogManager.LogEvent(NotificationLogType.Errored)
            End If

            startReconnectionProcess()
        End Sub

        Private Sub startReconnectionProcess()
            ' The flag is set before the timer starts, so the next fault counts as a retry.
            _serviceIsFaulted = True
            _rconnectionAttemptTimer.Start()
        End Sub

        Private Sub stopReconnectionProcess()
            ' Restores the initial state, so a later fault starts counting from zero again.
            _rconnectionAttemptTimer.Stop()
            _serviceIsFaulted = False
            _reconnectAttempts = 0
        End Sub
    End Class
End Namespace
