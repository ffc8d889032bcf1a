Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel

Namespace BrateNo.Reports
''' <summary>
''' A document's grantors or grantees in the fee and reception report, one name a line (the caller's
''' parties: PartyName).
''' </summary>
Public Class FeeAndReceptionPartySubreport
    Inherits GrapeCity.ActiveReports.SectionReport

    Public Sub New()
        MyBase.New()
        Sections.Add(SectionType.Detail, "Detail").Controls.Add(New TextBox With {.DataField = "PartyName", .Width = 2.5!, .Height = 0.1875!, .Style = "font-family: Tahoma; font-size: 8.25pt"})
        PrintWidth = 2.5!
    End Sub
End Class
End Namespace
