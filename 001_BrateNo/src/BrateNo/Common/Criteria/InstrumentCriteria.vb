Namespace BrateNo.Common.Criteria
    Public Class InstrumentCriteria
        Public Property DepartmentFilters As List(Of Integer)
        ''' <summary>
        ''' Nullable filters stay Nothing until assigned, which keeps them apart from a real zero
        ''' id.
        ''' </summary>
        Public Property BookTypeFilter As Integer?
        Public Property AdditionalItemFirstText As String
        Public Property InstrumentGroupFilter As Integer?
        Public Property OnlyDocumentItems As Boolean
        Public Property OnlyNonDocumentItems As Boolean
        Public Property IncludeAdditionalItemFirst As Boolean
        Public Property UserId As Integer
        ''' <summary>
        ''' Required for CC/VRc instruments, otherwise always filters on is_active = true
        ''' </summary>
        Public Property IncludeInactive As Boolean

        ''' <summary>
        ''' The IncludeFromDeptOrDocInstruments comment makes it valid only when this is set.
        ''' </summary>
        Public Property DocumentId As Integer?

        ''' <summary>
        ''' Includes non display_in_list_yn items that were not added to document. Only valid if DocumentId is provided
        ''' </summary>
        Public Property IncludeFromDeptOrDocInstruments As Boolean

        Public Property OnlyPrimaryInstruments As Boolean

        ''' <summary>
        ''' only returns instruments based on "AllowDocInstruments" - does not include instruments assigned at the department or document level
        ''' </summary>
        Public Property RestrictToDepartmentInstrumentsOnly As Boolean

        ''' <summary>
        ''' Only DepartmentFilters is created here, so callers can add ids without a null check.
        ''' </summary>
        Public Sub New()
            DepartmentFilters = New List(Of Integer)
        End Sub
    End Class
End Namespace
