' Holds two plain settings with no logic; the flag starts False and the text starts as Nothing.
Namespace BrateNo.Common.Criteria

    Public Class BookTypeCriteria

        Public Property AdditionalFirstItemText As String
        Public Property IncludeAdditionalItemFirst As Boolean

    End Class

End Namespace
