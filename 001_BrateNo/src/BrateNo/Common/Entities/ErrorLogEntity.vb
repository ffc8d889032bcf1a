' Captures one logged exception with its user, workstation and time stamp, plus a flag for whether
' an email was sent.
Namespace BrateNo.Common.Entities
Public Class ErrorLogEntity
    Public Property ErrorLogId As Long
    Public Property UserName As String
    Public Property StackTrace As String
    Public Property DateStamp As Date
    Public Property Workstation As String
    Public Property EmailSent As Boolean
    Public Property ExceptionType As String
    Public Property ExceptionMessage As String
End Class
End Namespace
