' Holds one title event log record as plain properties with no logic; the user id and both
' timestamps are nullable and may be Nothing, while the entry and title ids always hold an
' integer.
Imports System.ComponentModel.DataAnnotations

Namespace BrateNo.Common.Entities
    Public Class TitleEventLogEntity
        Public Property EntryId As Integer

        Public Property Title As String

        Public Property UserId As Integer?

        Public Property EventDateTime As Date?

        Public Property Details As String

        Public Property TitleId As Integer

        Public Property Workstation As String

        Public Property EntryDateTime As Date?
        Public Property ActionType As String
    End Class
End Namespace
