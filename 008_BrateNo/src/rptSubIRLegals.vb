Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel

Namespace BrateNo
''' <summary>
''' The legals of an index report's document, one row each under column titles: lot, block, city
''' (left out when SubdivisionOnly), subdivision, section, township and range (when UseStr) and the
''' legal, with the legal's notes on a line beneath. The rows are the caller's legals query (Lot,
''' Block, CityName, SubdivisionName, Sec, Twp, Rge, Legal, Notes).
''' </summary>
Public Class rptSubIRLegals
    Inherits GrapeCity.ActiveReports.SectionReport

    Public Property SubdivisionOnly As Boolean
    Public Property UseStr As Boolean

    Private ReadOnly _width As Single
    Private ReadOnly _notes As New TextBox With {.DataField = "Notes", .Top = 0.17!, .Style = "font-family: Tahoma; font-size: 8pt", .CanShrink = True}

    Public Sub New()
        Me.New(9.75!)
    End Sub

    ''' <summary>A layout as wide as the parent's legals subreport control.</summary>
    Protected Sub New(ByVal width As Single)
        MyBase.New()
        _width = width
        Sections.Add(SectionType.ReportHeader, "ReportHeader")
        Sections.Add(SectionType.Detail, "Detail").CanShrink = True
    End Sub

    Private Sub rptSubIRLegals_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
        ' Laid out at the first run; a subreport may run again for the same row.
        If Sections("Detail").Controls.Count > 0 Then Return
        Dim columns As New List(Of String()) From {New String() {"Lot", "Lot"}, New String() {"Block", "Block"}}
        If Not SubdivisionOnly Then columns.Add(New String() {"City", "CityName"})
        columns.Add(New String() {"Subdivision", "SubdivisionName"})
        If UseStr Then columns.AddRange({New String() {"Sec", "Sec"}, New String() {"Twp", "Twp"}, New String() {"Rge", "Rge"}})
        columns.Add(New String() {"Legal", "Legal"})
        ' The named columns share the width evenly; the legal takes what is left, as wide as three.
        Dim columnWidth = _width / (columns.Count + 2)
        Dim left As Single = 0
        For Each column In columns
            Dim width = If(column(1) = "Legal", _width - left, columnWidth)
            Sections("ReportHeader").Controls.Add(New Label With {.Left = left, .Width = width, .Text = column(0), .Style = "font-family: Tahoma; font-size: 8pt; font-weight: bold"})
            Sections("Detail").Controls.Add(New TextBox With {.Left = left, .Width = width, .DataField = column(1), .Style = "font-family: Tahoma; font-size: 8pt"})
            left += width
        Next
        _notes.Left = columnWidth
        _notes.Width = _width - columnWidth
        Sections("Detail").Controls.Add(_notes)
    End Sub
End Class

''' <summary>The index report's legals on legal-size paper: the same columns, wider.</summary>
Public Class rptSubIRLegalsLglSize
    Inherits rptSubIRLegals

    Public Sub New()
        MyBase.New(12.813!)
    End Sub
End Class

''' <summary>The index report's metes and bounds legals on legal-size paper (rptSubIRLegalsMetes' layout).</summary>
Public Class rptSubIRLegalsLglSizeMetes
    Inherits rptSubIRLegalsMetes
End Class
End Namespace
