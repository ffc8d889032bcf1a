' Carries a list of integer IDs as criteria for a report.
Namespace BrateNo.Common.Reports.Criteria
    Public Class CPLRenewalReportCriteria

        ''' <summary>
        ''' Not initialized here, so it is Nothing until assigned.
        ''' </summary>
        Public CPLIds As List(Of Integer)

    End Class
End Namespace
