' Holds bookkeeping for one background job: name, start time, worker, cancel flag, a new Guid per
' instance, and expiry one hour after construction.
Namespace BrateNo
Public Class BackgroundProcess
    Public Property ProcessName As String
    Public Property StartTime As Date
    Public Property BackgroundWorker As System.ComponentModel.BackgroundWorker

    Public Property IsRunning As Boolean = False
    Public Property CanCancel As Boolean
    Public Property BackgroundProcessId As Guid
    Public Property Expires As Date = Now.AddHours(1)

    Public Sub New()
        BackgroundProcessId = System.Guid.NewGuid()
    End Sub

End Class
End Namespace
