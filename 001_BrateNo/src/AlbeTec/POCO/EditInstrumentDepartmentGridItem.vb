' Holds one department row of a grid, with a selection flag and an optional fee structure.
Namespace AlbeTec.POCO
    Public Class EditInstrumentDepartmentGridItem
        Public Property Selected As Boolean
        Public Property DepartmentName As String
        Public Property FeeStructureId As Integer?
        Public Property DepartmentId As Integer
    End Class
End Namespace
