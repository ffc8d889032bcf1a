' Re-raises document-deletion, package-status and broadcast events. The first two On methods raise
' their event with this notifier as sender, and the broadcast passes only the message text.
Imports AlbeTec.Imports.BrateNoTypes

Namespace BrateNo
    Public Class BrateNoNotifier
        Public Event DocumentDeleted As DocumentDeletedEvent

        Public Event PackageStatusNotification As PackageNotificationEvent

        ''' <summary>
        ''' Unlike the other two events, this one carries no sender.
        ''' </summary>
        Public Event BroadcastNotification(message As String)

        Public Overridable Sub OnDocumentDeletion(e As Utilities.Contracts.TypeEventArgs(Of Document))
            RaiseEvent DocumentDeleted(Me, e)
        End Sub

        Public Overridable Sub OnPackageStatusNotification(e As Utilities.Contracts.TypeEventArgs(Of BrateNoNotificationModule.INotification))
            RaiseEvent PackageStatusNotification(Me, e)
        End Sub

        Public Overridable Sub OnBroadcastNotification(message As String)
            RaiseEvent BroadcastNotification(message)
        End Sub
    End Class

End Namespace
