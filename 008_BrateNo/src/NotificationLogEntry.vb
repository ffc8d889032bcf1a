' Records a log message together with the local time at which the entry object was created.
Namespace BrateNo
    Public Class NotificationLogEntry
        Public Property Message As String
        Public Property EntryDateTime As Date

        Public Sub New()
            EntryDateTime = System.DateTime.Now
        End Sub
    End Class
End Namespace
