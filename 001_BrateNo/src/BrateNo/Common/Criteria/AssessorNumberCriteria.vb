Namespace BrateNo.Common.Criteria

    ''' <summary>
    ''' Which documents' assessor (parcel) numbers to read, whether repeats are kept, and whether
    ''' rows with a blank first number are left out.
    ''' </summary>
    Public Class AssessorNumberCriteria
        Public Property DocumentIDFilters As New List(Of Integer)
        Public Property IncludeDuplicates As Boolean
        Public Property FilterOutBlankAssessorNumber1Records As Boolean
    End Class

End Namespace
