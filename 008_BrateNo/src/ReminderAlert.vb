' Shows a reminder toast and plays a sound on a repeating heartbeat whenever the current user
' still has unchecked packages. The constructor reads the user's options only when hasAccess is
' True; otherwise nothing is enabled and the heartbeat never starts. Toast and sound are each
' switched on only by their own setting, and the heartbeat starts only for a positive interval.
' ClearAlert stops and disposes the heartbeat.
Imports Utilities.Contracts
Imports Utilities.Keys.Alerts
Imports Utilities.Repository

Namespace BrateNo
    Public Class ReminderAlert
        Inherits AAlert

        Private WithEvents _reminderAlert As New ReminderHeartbeat

        Sub New(userId As Integer, hasAccess As Boolean)

            If hasAccess Then
                _shouldShowStatus = True

                Dim toastSetting = Utilities.Repository.Options.GetValueFromOptions(userId, ToastForReminder)
                ' String.Compare is case-sensitive here, so "Yes" leaves the toast off, and a
                ' Nothing setting compares unequal and also leaves it off.
                If String.Compare(toastSetting, "yes") = 0 Then _shouldShowToast = True

                Dim soundSetting = Utilities.Repository.Options.GetValueFromOptions(userId, SoundForReminder)
                If String.Compare(soundSetting, "yes") = 0 Then _shouldPlaySound = True
                MyBase.FileLocation = "file://" & Application.StartupPath & "\media\Sound\Reminder.mp3"

                Dim elapseTime = Utilities.Repository.Options.GetValueFromOptions(Of Integer)(userId, Utilities.OptionKeys.AKeys(Of Utilities.OptionKeys.AlertKeys).Instance.ElapseTimeForReminder)

                If (elapseTime > 0) Then
                    ' The option is read as seconds, so a value of 90 becomes 1 minute 30 seconds.
                    ' A value of zero or less never starts the heartbeat.
                    _reminderAlert.BeginInterval(New TimeSpan(0, 0, elapseTime))
                End If
            End If
        End Sub

        Private Sub handleERecordingHearbeat(sender As Object, e As EventArgs) Handles _reminderAlert.HeartbeatReady
            ' Checks CurrentUser rather than the userId passed to the constructor. The sound is
            ' raised before the toast.
            If ERecordingModule.Repository.Packages.UserHasUncheckedPackages(CurrentUser.UserID) Then
                RaiseSoundMessageReceived()
                RaiseToastMessageReceived("There are unattended Packages in your queue(s).")
            End If
        End Sub

        Public Sub ClearAlert()
            _reminderAlert.StopInterval()
            _reminderAlert.Dispose()
        End Sub

    End Class
End Namespace
