' Holds plain options with no behavior.
Namespace BrateNo.Common.Criteria

    Public Class InstrumentGroupCriteria

        Public Property AdditionalFirstItemText As String
        Public Property IncludeAdditionalItemFirst As Boolean
        ''' <summary>
        ''' Starts as an empty list rather than Nothing.
        ''' </summary>
        Public Property DepartmentFilters As New List(Of Integer)

    End Class

End Namespace
