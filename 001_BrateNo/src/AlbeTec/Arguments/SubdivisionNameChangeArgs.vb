' Records one subdivision rename, keeping both old and new names with the user and workstation.
Namespace AlbeTec.Arguments
Public Class SubdivisionNameChangeArgs

    Public Property SubdivisionID As Integer
    Public Property OriginalName As String
    Public Property NewName As String
    Public Property UserId As Integer
    Public Property WorkstationName As String

End Class
End Namespace
