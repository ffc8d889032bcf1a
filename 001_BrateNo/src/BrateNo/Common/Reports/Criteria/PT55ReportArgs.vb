' Carries the arguments for the PT55 report: an optional date window and document ID, caption
' strings for legal description and custom fields, a legal format string, and two switches for the
' memo source and the row layout.
Namespace BrateNo.Common.Reports.Criteria
Public Class PT55ReportArgs

    ''' <summary>
    ''' Both dates are nullable, so either end of the window can stay Nothing.
    ''' </summary>
    Public Property StartDate As Date?
    Public Property EndDate As Date?
    Public Property DocumentID As Integer?
    Public Property LotLabel As String
    Public Property BlockLabel As String
    Public Property CityLabel As String
    Public Property RangeLabel As String
    Public Property SectionLabel As String
    Public Property TownshipLabel As String
    Public Property SubdivisionLabel As String
    Public Property LegalFormat As String
    Public Property LegalLabel As String
    Public Property Custom1Label As String
    Public Property Custom2Label As String
    Public Property Custom3Label As String
    Public Property NotesLabel As String
    Public Property UseDocumentNotesAsMemo As Boolean
    ''' <summary>One row per filing with its additional legals; otherwise filings are grouped by legal description.</summary>
    Public Property PrintAdditionalLegalsPerInstrument As Boolean

End Class
End Namespace
