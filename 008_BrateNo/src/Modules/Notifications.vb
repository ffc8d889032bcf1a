Imports System.Net
Imports System.Net.Sockets

' Notifications between the parts of the running program (eRecording package changes, broadcasts,
' reminders): what is sent, the events that carry it, the alerts that show it and the log of it.
' Only one copy of the program runs here, so a notification is delivered in this process.
Namespace Utilities.Contracts

    Public Class TypeEventArgs(Of T)
        Inherits EventArgs

        Public Sub New(ByVal value As T)
            Me.Value = value
        End Sub

        Public Property Value As T
    End Class

    ''' <summary>Where a notification service listens.</summary>
    Public Interface IServiceValues
        Property DefaultPort As String
        Property ServiceAddressValue As String
        Property ServicePortValue As String
    End Interface

    ''' <summary>
    ''' An alert the user chose to see as a toast, hear as a sound and/or read on the status bar
    ''' ("yes" turns the toast and the sound on).
    ''' </summary>
    Public MustInherit Class AAlert
        Protected _shouldShowToast As Boolean
        Protected _shouldPlaySound As Boolean
        Protected _shouldShowStatus As Boolean

        Public Event SoundMessageReceived(ByVal sender As Object, ByVal soundFile As String)
        Public Event ToastMessageReceived(ByVal sender As Object, ByVal message As String)
        Public Event StatusMessageReceived(ByVal sender As Object, ByVal message As String)

        ''' <summary>The sound played for the alert.</summary>
        Public Property FileLocation As String

        Protected Sub New()
        End Sub

        Protected Sub New(ByVal shouldShowToastForUser As String, ByVal shouldPlaySoundForUser As String, ByVal shouldShowStatusMessages As Boolean)
            _shouldShowToast = String.Compare(shouldShowToastForUser, "yes", True) = 0
            _shouldPlaySound = String.Compare(shouldPlaySoundForUser, "yes", True) = 0
            _shouldShowStatus = shouldShowStatusMessages
        End Sub

        Protected Sub RaiseSoundMessageReceived()
            If _shouldPlaySound Then RaiseEvent SoundMessageReceived(Me, FileLocation)
        End Sub

        Protected Sub RaiseToastMessageReceived(ByVal message As String)
            If _shouldShowToast Then RaiseEvent ToastMessageReceived(Me, message)
        End Sub

        Protected Sub RaiseStatusMessageReceived(ByVal message As String)
            If _shouldShowStatus Then RaiseEvent StatusMessageReceived(Me, message)
        End Sub
    End Class

    ''' <summary>Raises HeartbeatReady at each interval until stopped.</summary>
    Public MustInherit Class AHeartbeat
        Implements IDisposable

        Private WithEvents _timer As New Timers.Timer With {.AutoReset = True}

        Public Event HeartbeatReady(ByVal sender As Object, ByVal e As EventArgs)

        Public Sub BeginInterval(ByVal interval As TimeSpan)
            _timer.Interval = interval.TotalMilliseconds
            _timer.Start()
        End Sub

        Public Sub StopInterval()
            _timer.Stop()
        End Sub

        Private Sub _timer_Elapsed(ByVal sender As Object, ByVal e As Timers.ElapsedEventArgs) Handles _timer.Elapsed
            RaiseEvent HeartbeatReady(Me, EventArgs.Empty)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            _timer.Dispose()
        End Sub
    End Class

End Namespace

Namespace Utilities.Networking

    Public NotInheritable Class IPNetworking
        ''' <summary>The first IPv4 address of the host, or the loopback address when it has none.</summary>
        Public Shared Function GetIPV4Address(ByVal hostName As String) As String
            Try
                For Each address In Dns.GetHostAddresses(hostName)
                    If address.AddressFamily = AddressFamily.InterNetwork Then Return address.ToString()
                Next
            Catch ex As SocketException
            End Try
            Return IPAddress.Loopback.ToString()
        End Function
    End Class

End Namespace

Namespace BrateNoNotificationModule

    Public Enum NotifyType
        Broadcast
        ERecord
        StatusChanged
    End Enum

    Public Interface INotification
        Property Type As NotifyType
        Property Message As String
        Property Data As Object
    End Interface

    Public Class Notification
        Implements INotification
        Public Property Type As NotifyType Implements INotification.Type
        Public Property Message As String Implements INotification.Message
        Public Property Data As Object Implements INotification.Data
    End Class

    ''' <summary>A package that moved between eRecording queues, and the users of its queue.</summary>
    Public Class ERecordNotificationPackage
        Public Property Id As Integer
        Public Property Number As String
        Public Property CurrentQueueId As Integer
        Public Property PreviousQueueId As Integer
        Public Property RelatedUserIds As New List(Of Integer)
    End Class

    Public Class ERecordingNotification
        Inherits Notification

        Public ReadOnly Property Package As ERecordNotificationPackage
            Get
                Return TryCast(Data, ERecordNotificationPackage)
            End Get
        End Property

        ''' <summary>True when the user may work the package's queue.</summary>
        Public Function ShouldBeNotified(ByVal userId As Integer) As Boolean
            Return Package IsNot Nothing AndAlso Package.RelatedUserIds IsNot Nothing AndAlso Package.RelatedUserIds.Contains(userId)
        End Function
    End Class

    Public NotInheritable Class MessageFactory
        ''' <summary>An empty notification of the kind: eRecording changes carry their package.</summary>
        Public Shared Function GetContainer(ByVal type As NotifyType) As INotification
            Select Case type
                Case NotifyType.ERecord, NotifyType.StatusChanged
                    Return New ERecordingNotification With {.Type = type}
                Case Else
                    Return New Notification With {.Type = type}
            End Select
        End Function
    End Class

    Public Class NotificationEventArgs
        Inherits EventArgs

        Public Sub New(ByVal notification As INotification)
            Me.Notification = notification
        End Sub

        Public Property Notification As INotification
    End Class

    ''' <summary>Hands each notification received to those listening for its kind.</summary>
    Public NotInheritable Class NotificationEventManager
        Public Shared Event ERecordingBroadcast(ByVal sender As Object, ByVal e As NotificationEventArgs)
        Public Shared Event BroadcastReceived(ByVal sender As Object, ByVal e As NotificationEventArgs)

        Public Shared Sub Receive(ByVal notification As INotification)
            If notification Is Nothing Then Return
            If notification.Type = NotifyType.Broadcast Then
                RaiseEvent BroadcastReceived(Nothing, New NotificationEventArgs(notification))
            Else
                RaiseEvent ERecordingBroadcast(Nothing, New NotificationEventArgs(notification))
            End If
        End Sub
    End Class

    ''' <summary>Sends notifications; with one copy of the program running they are received here.</summary>
    Public NotInheritable Class NotificationConnector
        Public Shared Sub Notify(ByVal notification As INotification, Optional ByVal serverAddress As String = Nothing)
            NotificationEventManager.Receive(notification)
        End Sub
    End Class

    ''' <summary>Writes what the notifications did to the program's trace log.</summary>
    Public NotInheritable Class NotificationLogManager
        Public Shared Sub LogEvent(ByVal message As String, ByVal ParamArray args As Object())
            Dim text = If(args Is Nothing OrElse args.Length = 0, message, String.Format(message, args))
            Trace.WriteLine(Now.ToString("G") & "  " & text, "Notifications")
        End Sub

        Public Shared Sub LogEvent(ByVal notification As INotification)
            If notification IsNot Nothing Then LogEvent(notification.Message)
        End Sub

        Public Shared Sub LogEvent(ByVal type As BrateNo.NotificationLogType)
            LogEvent(type.ToString())
        End Sub
    End Class

End Namespace

Namespace BrateNo.Mvvm
    ''' <summary>A command that runs an action (the buttons of the notification log view).</summary>
    Public Class RelayCommand
        Implements System.Windows.Input.ICommand

        Private ReadOnly _execute As Action

        Public Sub New(ByVal execute As Action)
            _execute = execute
        End Sub

        Public Event CanExecuteChanged As EventHandler Implements System.Windows.Input.ICommand.CanExecuteChanged

        Public Function CanExecute(ByVal parameter As Object) As Boolean Implements System.Windows.Input.ICommand.CanExecute
            Return True
        End Function

        Public Sub Execute(ByVal parameter As Object) Implements System.Windows.Input.ICommand.Execute
            _execute()
        End Sub
    End Class
End Namespace
