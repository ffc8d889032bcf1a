' Gives the base heartbeat a distinct type for reminder alerts without adding anything to it.
Namespace BrateNo
    Public Class ReminderHeartbeat
        Inherits Utilities.Contracts.AHeartbeat

    End Class
End Namespace
