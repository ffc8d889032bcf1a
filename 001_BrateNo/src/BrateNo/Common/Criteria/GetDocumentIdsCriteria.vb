' Bundles independent flags and optional dates with no logic tying them together; nothing here
' stops conflicting flags from being set at the same time.
Namespace BrateNo.Common.Criteria

    Public Class GetDocumentIdsCriteria

        ''' <summary>
        ''' Nothing means no department value was supplied.
        ''' </summary>
        Public Property DepartmentFilter As Integer?
        Public Property ShouldIncludeRelatedToIds As Boolean
        Public Property ShouldIncludeRelatedFromIds As Boolean
        Public Property DALDADEXExportStartDate As Date?
        ''' <summary>
        ''' Each range end is nullable, so either one can stay Nothing regardless of
        ''' ShouldQueryByRange.
        ''' </summary>
        Public Property RangeStartDate As Date?
        Public Property RangeEndDate As Date?
        Public Property ShouldQueryFromDate As Boolean
        Public Property ShouldQueryByRange As Boolean
        Public Property IsDALDADEXExport As Boolean
        Public Property ShouldIncludeRelatedFromDocumentIds As Boolean
        Public Property ShouldIncludeRelatedToDocumentIds As Boolean
        Public Property IsDocumentExport As Boolean

    End Class

End Namespace
