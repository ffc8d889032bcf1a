' Bundles the document rows with separate grantee and grantor party lists; each list is Nothing
' until assigned.
Namespace BrateNo.Common.Reports.POCO
    Public Class ExpirationReportData
        Public Property Documents As List(Of ExpirationReportItem)
        Public Property Grantees As List(Of PartySubreportItem)
        Public Property Grantors As List(Of PartySubreportItem)
    End Class
End Namespace
