' Options for user lookups: nullable flags for blank or all-user entries, printing-tracking,
' active and full-name choices, and lists of role keys and department IDs.
Namespace BrateNo.Common.Criteria
    Public Class UserCriteria

#Region "Constructor"

        ''' <summary>
        ''' Starts both filter lists empty, so role keys or department IDs can be added directly.
        ''' </summary>
        Public Sub New()
            RoleKeysFilters = New List(Of String)
            DepartmentFilters = New List(Of Integer)
        End Sub

#End Region

#Region "Properties"

        Public Property IncludeBlankEntry As Boolean?
        Public Property IncludeAllUserEntry As Boolean?
        Public Property OnlyTrackingPrintsUsers() As Boolean?
        Public Property RoleKeysFilters As List(Of String)
        Public Property DepartmentFilters As List(Of Integer)
        Public Property OnlyActiveUsers As Boolean?
        Public Property IncludeFullName() As Boolean?

#End Region

    End Class
End Namespace
