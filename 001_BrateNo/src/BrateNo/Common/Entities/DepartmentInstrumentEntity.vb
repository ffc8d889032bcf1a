' Gives value equality to a record of four IDs, three of them nullable. Equals compares all four
' fields, and GetHashCode folds the same four, so equal instances hash alike.
Namespace BrateNo.Common.Entities
Public Class DepartmentInstrumentEntity

    Public Property DepartmentId As Integer?

    Public Property DepartmentInstrumentId As Integer

    Public Property FeeStructureID As Integer?

    Public Property InstrumentID As Integer?
    Public Overrides Function Equals(obj As Object) As Boolean

        Dim equal As Boolean

        Dim dep As DepartmentInstrumentEntity

        dep = TryCast(obj, DepartmentInstrumentEntity)

        ' When obj is Nothing or another type, equal keeps its default False.
        If Not dep Is Nothing Then
            ' Nullable.Equals treats two Nothing values as equal, and the plain And runs all three
            ' comparisons.
            equal = Nullable.Equals(Me.DepartmentId, dep.DepartmentId) And (Me.DepartmentInstrumentId = dep.DepartmentInstrumentId) And Nullable.Equals(Me.InstrumentID, dep.InstrumentID)

            ' FeeStructureID matches only when both values are set and equal, or both are Nothing.
            If equal AndAlso dep.FeeStructureID IsNot Nothing Then
                equal = (Me.FeeStructureID IsNot Nothing AndAlso Me.FeeStructureID = dep.FeeStructureID)
            ElseIf equal AndAlso dep.FeeStructureID Is Nothing Then
                equal = (Me.FeeStructureID Is Nothing)
            End If

        End If

        Return equal

    End Function

    Public Overrides Function GetHashCode() As Integer
        ' Nothing counts as 0 here. For example, IDs 1, 2, Nothing and 3 give 1 Xor 2 Xor 0 Xor 3
        ' = 0.
        Return Me.DepartmentId.GetValueOrDefault() Xor Me.DepartmentInstrumentId Xor Me.FeeStructureID.GetValueOrDefault() Xor Me.InstrumentID.GetValueOrDefault()
    End Function

End Class
End Namespace
