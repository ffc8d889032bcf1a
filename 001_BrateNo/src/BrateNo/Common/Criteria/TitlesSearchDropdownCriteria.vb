' Holds four independent settings with no logic; all three Boolean flags start False and the text
' starts as Nothing.
Namespace BrateNo.Common.Criteria

    Public Class TitlesSearchDropdownCriteria

        Public Property InsertAdditionalItemAtBeginning As Boolean
        Public Property AdditionalItemText As String
        Public Property IncludeRecordsInTitlesTable As Boolean
        Public Property DisplayCodeFirst As Boolean

    End Class

End Namespace
