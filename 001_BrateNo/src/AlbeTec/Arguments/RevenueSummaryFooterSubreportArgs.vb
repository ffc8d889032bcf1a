' Collects the values for a revenue summary footer subreport: an as-of date, a state, group
' totals, five numbered formula and subtotal label slots, and flags for showing subtotals and
' certification.
Imports BrateNo.Common.Core.Attributes
Imports AlbeTec.Enums
Imports AlbeTec.POCO

Namespace AlbeTec.Arguments
Public Class RevenueSummaryFooterSubreportArgs

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NoLogicToTest)>
    Public Sub New()
        ' GroupTotals starts as an empty list, so callers can add totals straight away without
        ' checking for Nothing.
        GroupTotals = New List(Of RevenueSummaryReportGroupTotal)
    End Sub

    Public Property AsOfDate As String
    Public Property Formula1 As String
    Public Property Formula2 As String
    Public Property Formula3 As String
    Public Property Formula4 As String
    Public Property Formula5 As String
    Public Property GroupTotals As List(Of RevenueSummaryReportGroupTotal)
    Public Property State As String
    Public Property SubtotalLabel1 As String
    Public Property SubtotalLabel2 As String
    Public Property SubtotalLabel3 As String
    Public Property SubtotalLabel4 As String
    Public Property SubtotalLabel5 As String
    Public Property ShowSubtotals As Boolean
    Public Property ShowCertification As Boolean
End Class
End Namespace
