' Groups everything one fee and reception report needs: its document rows together with parties,
' legals, related documents and revenue breakdowns.
Imports BrateNo.Common.POCO

Namespace BrateNo.Common.Reports.POCO
    Public Class FeeAndReceptionReportData
        ''' <summary>
        ''' Typed IEnumerable rather than List, so it may be a lazy sequence.
        ''' </summary>
        Public Property Documents As IEnumerable(Of FeeAndReceptionReportItem)
        Public Property Grantees As List(Of Party)
        Public Property Grantors As List(Of Party)
        Public Property Legals As List(Of Legal)
        Public Property PrimaryGrantees As List(Of Party)
        Public Property PrimaryGrantors As List(Of Party)
        Public Property RelatedFromDocuments As List(Of RelatedFromDocument)
        Public Property RelatedToDocuments As List(Of RelatedToDocument)
        Public Property RevenueAccountsBreakdown As List(Of RevenueAccountBreakdown)
    End Class
End Namespace
