' Carries one subdivision rename: its id, old and new names, and the requesting user and
' workstation.
Namespace BrateNo.Common.Arguments
    Public Class SubdivisionNameChangeArgs

        Public Property SubdivisionID As Integer
        Public Property OriginalName As String
        Public Property NewName As String
        Public Property UserId As Integer
        Public Property WorkstationName As String

    End Class
End Namespace
