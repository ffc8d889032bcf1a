Namespace AlbeTec.Criteria
Public Class TRSCriteria
    ''' <summary>
    ''' Both filters default to Nothing. The ordering flag below defaults to False.
    ''' </summary>
    Public Property TownshipFilter As String
    Public Property RangeFilter As String
    'If true the township and range strings will be ordered by order value instead of alphabetically
    Public Property UseSectionTownshipRangeOrder As Boolean
End Class
End Namespace
