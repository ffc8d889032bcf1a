Namespace BrateNo.Common.Entities
''' <summary>
''' A data holder: KeyGroupId is zero and GroupName is Nothing until they are assigned.
''' </summary>
Public Class KeyGroupEntity
    Public Property KeyGroupId As Integer
    Public Property GroupName As String
End Class
End Namespace
