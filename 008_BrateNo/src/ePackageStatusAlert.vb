' Listens to a BrateNoNotifier's PackageStatusNotification event and handles e-recording
' notifications. When the notification applies to the current user, it raises sound, status and
' toast messages. In every e-recording case it then hands the notification to
' FormOpenAndClose.UpdateERecording. The sound file and the three user flags are given to the base
' class at construction, and nothing is received until AttachEvent has run.
Imports Utilities.Contracts
Imports BrateNoNotificationModule

Namespace BrateNo
    Public Class ePackageStatusAlert
        Inherits AAlert
        Implements IPackageObserver


        Private _brateNoNotifier As BrateNoNotifier
        Public Sub New(shouldShowToastForUser As String, shouldPlaySoundForUser As String, shouldShowStatusMessages As Boolean)
            MyBase.New(shouldShowToastForUser, shouldPlaySoundForUser, shouldShowStatusMessages)
            MyBase.FileLocation = "file://" & Application.StartupPath & "\media\Sound\Arrival.mp3"
        End Sub

        Public Sub AttachEvent(subject As BrateNoNotifier) Implements IPackageObserver.AttachEvent
            _brateNoNotifier = subject
            ' Removing before adding keeps a single subscription when AttachEvent is called again
            ' with the same notifier; a different notifier attached earlier keeps its own handler.
            RemoveHandler _brateNoNotifier.PackageStatusNotification, AddressOf PackageReceived
            AddHandler _brateNoNotifier.PackageStatusNotification, AddressOf PackageReceived
        End Sub

        Public Sub PackageReceived(sender As Object, e As TypeEventArgs(Of INotification)) Implements IPackageObserver.PackageReceived
            Dim notification = e.Value

            Dim msg As String = "Unidentified package received."
            Dim msgType As NotifyType = NotifyType.Broadcast
            Dim userId = CurrentUser.UserID

            ' A Nothing notification falls back to the Broadcast type, so it skips the e-recording
            ' branch entirely.
            If notification IsNot Nothing Then
                msg = notification.Message
                msgType = notification.Type
            End If

            If (msgType = NotifyType.ERecord) Then
                Dim erecording = DirectCast(notification, ERecordingNotification)

                If erecording.ShouldBeNotified(userId) Then
                    RaiseSoundMessageReceived()
                    RaiseStatusMessageReceived(msg)
                    RaiseToastMessageReceived(msg)
                End If

                ' Runs whether or not ShouldBeNotified chose to alert the user.
                Call FormOpenAndClose.UpdateERecording(erecording)
            End If
        End Sub

    End Class
End Namespace
