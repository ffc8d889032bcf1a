Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel

Namespace BrateNo.Reports
''' <summary>
''' A document's fees by revenue account in the fee and reception report: each account's number,
''' name and amount (the caller's RevenueAccountBreakdown rows).
''' </summary>
Public Class FeeAndReceptionAccountBreakdownSubreport
    Inherits GrapeCity.ActiveReports.SectionReport

    Public Sub New()
        MyBase.New()
        Const style As String = "font-family: Tahoma; font-size: 8.25pt"
        Sections.Add(SectionType.Detail, "Detail").Controls.AddRange(New ARControl() {
            New TextBox With {.DataField = "AccountNumber", .Width = 0.75!, .Height = 0.1875!, .Style = style},
            New TextBox With {.DataField = "Name", .Left = 0.75!, .Width = 1.4!, .Height = 0.1875!, .Style = style},
            New TextBox With {.DataField = "Amount", .Left = 2.15!, .Width = 0.85!, .Height = 0.1875!, .OutputFormat = "$#,##0.00", .Style = style & "; text-align: right"}})
        PrintWidth = 3.0!
    End Sub
End Class
End Namespace
