' Gathers everything the fee and reception report needs before it runs: label and header texts, a
' disclaimer, many Show switches that turn sections on, summary and formatting flags, and the
' nested legals subreport settings. All members are auto-properties, so an unset Boolean is False
' and an unset String is Nothing.
Namespace AlbeTec.Reports.InitializationInfo
Public Class FeeAndReceptionReportInitializationInfo
    Public Property AssessorLabel As String
    Public Property BookLabel As String
    Public Property CriteriaString As String
    Public Property CountyName As String
    Public Property Disclaimer As String
    Public Property DoShading As Boolean
    Public Property InstrumentSummary As Boolean
    ''' <summary>
    ''' Remains Nothing until assigned, so code that reads its members must first check it or set it
    ''' when ShowLegals is on.
    ''' </summary>
    Public Property LegalsSubreportInitializationInfo As FeeAndReceptionLegalsSubreportInitializationInfo
    Public Property PageLabel As String
    Public Property ReceiptSummary As Boolean
    Public Property ShowAccountBreakdown As Boolean
    Public Property ShowAddresses As Boolean
    Public Property ShowAllParties As Boolean
    Public Property ShowAssessorInfo As Boolean
    Public Property ShowClasses As Boolean
    Public Property ShowCollateralInfo As Boolean
    Public Property ShowConsideration As Boolean
    Public Property ShowDisclaimer As Boolean
    Public Property ShowExtendedFields As Boolean
    Public Property ShowFullReturnTo As Boolean
    Public Property ShowLegals As Boolean
    Public Property ShowNotes As Boolean
    Public Property ShowRelatedDocuments As Boolean
    Public Property ShowReturnDate As Boolean
    Public Property ShowVolumeCert As Boolean
    Public Property UseLongTimeFormat As Boolean
    Public Property UseMetesAndBounds As Boolean
    Public Property IsSummaryReport As Boolean
End Class
End Namespace
