' Holds dashboard options. The three nullable Has flags and UserId can stay Nothing, apart from
' False or zero, while the plain Booleans default to False.
Namespace BrateNo.Common.Criteria
    Public Class DashboardCriteria

#Region "Properties"
        Public Property FilterForSecurity As Boolean
        Public Property HasWorkflow() As Boolean?
        Public Property HasErecording() As Boolean?
        Public Property HasErequests() As Boolean?
        Public Property IncludeAllCategory As Boolean
        Public Property UserId As Integer?

#End Region

    End Class
End Namespace
