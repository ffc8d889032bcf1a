' Holds one public list of integer IDs for callers to fill.
Namespace AlbeTec.Reports.Criteria
Public Class CPLRenewalReportCriteria
    ''' <summary>
    ''' Starts as Nothing until a caller assigns a list.
    ''' </summary>
    Public CPLIds As List(Of Integer)
End Class
End Namespace
