' Carries one title event log entry: action type, details, title id and name, an optional event
' time and user id, user name and workstation.
Namespace BrateNo.Common.Arguments
    Public Class TitleEventLogArgs
        Public Property ActionType As String
        Public Property Details As String
        Public Property EventDateTime As Date?

        Public Property Title As String
        Public Property TitleId As Integer
        Public Property UserId As Integer?
        Public Property UserName As String
        Public Property Workstation As String
    End Class

End Namespace
