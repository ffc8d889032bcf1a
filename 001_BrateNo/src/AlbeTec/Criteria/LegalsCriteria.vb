' Holds legal-record filter values as public fields, not properties.
Namespace AlbeTec.Criteria
    Public Class LegalsCriteria
        ''' <summary>
        ''' Not initialised, so it is Nothing until a list is assigned.
        ''' </summary>
        Public DocumentIdFilter As List(Of Integer)
        Public MinSortOrder As Integer?
    End Class
End Namespace
