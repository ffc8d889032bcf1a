' Carries a field group's integer ID alongside its group and tab names.
Namespace BrateNo.Common.Entities
Public Class CustomFieldGroupEntity
    Public Property FieldGroupID As Integer
    Public Property GroupName As String
    Public Property TabName As String
End Class
End Namespace
