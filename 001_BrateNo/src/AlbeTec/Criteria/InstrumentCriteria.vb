' Holds instrument lookup filters as plain properties, with one constructor that prepares the
' department filter list.
Namespace AlbeTec.Criteria
    Public Class InstrumentCriteria
        Public Sub New()
            ' Starts the list empty so it is not Nothing after construction, though the public
            ' setter can still replace it with another list or with Nothing.
            Me.DepartmentFilters = New List(Of Integer)
        End Sub

        Public Property AdditionalItemFirstText As String

        Public Property BookTypeFilter As Integer?

        Public Property DepartmentFilters As List(Of Integer)

        Public Property IncludeAdditionalItemFirst As Boolean

        Public Property InstrumentGroupFilter As Integer?

        Public Property OnlyDocumentItems As Boolean

        Public Property OnlyNonDocumentItems As Boolean

        ''' <summary>
        ''' Not nullable, so it is 0 when unset, while the group, book type and document filters are
        ''' Nothing when unset.
        ''' </summary>
        Public Property UserId As Integer

        Public Property IncludeInactive As Boolean

        Public Property DocumentId As Integer?

        Public Property IncludeFromDeptOrDocInstruments As Boolean
    End Class
End Namespace
