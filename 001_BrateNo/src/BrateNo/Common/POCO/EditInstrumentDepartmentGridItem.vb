' Holds one department grid row: a selection flag, the department, and an optional fee structure
' id.
Namespace BrateNo.Common.POCO

    Public Class EditInstrumentDepartmentGridItem
        Public Property Selected As Boolean
        Public Property DepartmentName As String
        Public Property FeeStructureId As Integer?
        Public Property DepartmentId As Integer
    End Class

End Namespace
