' Bundles a set of document results with display switches, shading and custom flags, a title,
' criteria text, legals and a sort field, so that one object describes how a search results report
' is built.
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Results

Namespace BrateNo.Common.Reports.Criteria
Public Class SearchResultsReportCriteria

    ''' <summary>
    ''' BaseResults and Legals have no initializer, so they stay Nothing until a caller assigns
    ''' them.
    ''' </summary>
    Public Property BaseResults As List(Of DocumentResult)
    Public Property IsLetter As Boolean
    Public Property ShowLegals As Boolean
    Public Property ShowAllParties As Boolean
    Public Property ShowRelating As Boolean
    Public Property ShowNotes As Boolean
    Public Property ShowConsideration As Boolean
    Public Property ShowExtended As Boolean
    Public Property ShowCollateral As Boolean
    Public Property ShowAddresses As Boolean
    Public Property DoShading As Boolean
    Public Property DoCustom As Boolean
    Public Property ShowFullReturnTo As Boolean
    Public Property AsSummary As Boolean
    Public Property CriteriaString As String
    Public Property Title As String
    Public Property Legals As List(Of Legal)
    Public Property SortField As SearchResultsReportSortFields

End Class
End Namespace
