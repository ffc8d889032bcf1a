' Data holder for a ceremony type; Active and Sort are nullable, so Nothing must be handled when
' filtering or ordering.
Namespace BrateNo.Common.Entities
Public Class MarriageCeremonyTypeEntity
    Public Property Id As Integer
    Public Property Name As String
    Public Property Active As Boolean?
    Public Property Sort As Integer?
End Class
End Namespace
