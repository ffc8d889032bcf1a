Namespace AlbeTec.Criteria
Public Class DashboardCriteria
    Public Property FilterForSecurity As Boolean
    'If null there is no filtering. If true will only include documents with workflow actions. If false only include docs with no actions
    Public Property HasWorkflow As Boolean?
    'If null there is no filtering. If true will only include documents with an eRecording event. 
    Public Property HasErecording As Boolean?

    ''' <summary>
    ''' Unlike the two filters above, these flags are plain Booleans that default to False. UserId
    ''' stays Nothing unless it is set.
    ''' </summary>
    Public Property IncludeAllCategory As Boolean
    Public Property UserId As Integer?
End Class
End Namespace
