Imports BrateNo.Common.Reports.InitializationInfo
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel

Namespace BrateNo.Reports
''' <summary>
''' The documents a document relates to, or that relate to it, under the title SetTitle gives: each
''' one's number, book and page (captioned with the office's book and page labels) and instrument.
''' The rows are the caller's (DocumentNumber, Book, Page, InstrumentName).
''' </summary>
Public Class FeeAndReceptionRelatedInformationSubreport
    Inherits GrapeCity.ActiveReports.SectionReport

    Private ReadOnly _title As New Label With {.Width = 1.25!, .Style = "font-family: Tahoma; font-size: 8pt; font-weight: bold"}

    Public Sub New(initializationInfo As FeeAndReceptionRelatedInformationSubreportInitializationInfo)
        MyBase.New()
        Const caption As String = "font-family: Tahoma; font-size: 8pt; font-weight: bold"
        Const value As String = "font-family: Tahoma; font-size: 8pt"
        Sections.Add(SectionType.ReportHeader, "ReportHeader").Controls.AddRange(New ARControl() {_title,
            New Label With {.Left = 1.25!, .Width = 1.5!, .Style = caption, .Text = "Document #"},
            New Label With {.Left = 2.75!, .Width = 1.0!, .Style = caption, .Text = initializationInfo.BookLabel},
            New Label With {.Left = 3.75!, .Width = 1.0!, .Style = caption, .Text = initializationInfo.PageLabel},
            New Label With {.Left = 4.75!, .Width = 2.5!, .Style = caption, .Text = "Instrument"}})
        Sections.Add(SectionType.Detail, "Detail").Controls.AddRange(New ARControl() {
            New TextBox With {.Left = 1.25!, .Width = 1.5!, .Style = value, .DataField = "DocumentNumber"},
            New TextBox With {.Left = 2.75!, .Width = 1.0!, .Style = value, .DataField = "Book"},
            New TextBox With {.Left = 3.75!, .Width = 1.0!, .Style = value, .DataField = "Page"},
            New TextBox With {.Left = 4.75!, .Width = 2.5!, .Style = value, .DataField = "InstrumentName"}})
    End Sub

    Public Sub SetTitle(ByVal title As String)
        _title.Text = title
    End Sub
End Class
End Namespace
