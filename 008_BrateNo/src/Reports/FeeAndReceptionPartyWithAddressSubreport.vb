Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel

Namespace BrateNo.Reports
''' <summary>
''' A document's grantors or grantees in the fee and reception report, each name with its address
''' beneath (the caller's parties: PartyName, AddressLine1, AddressLine2, City, State, ZipCode).
''' </summary>
Public Class FeeAndReceptionPartyWithAddressSubreport
    Inherits GrapeCity.ActiveReports.SectionReport

    Private ReadOnly _cityLine As New TextBox With {.Top = 0.5625!, .Width = 2.5!, .Height = 0.1875!, .Style = "font-family: Tahoma; font-size: 8.25pt"}

    Public Sub New()
        MyBase.New()
        Dim detail = Sections.Add(SectionType.Detail, "Detail")
        detail.CanShrink = True
        Dim top As Single = 0
        For Each field In {"PartyName", "AddressLine1", "AddressLine2"}
            detail.Controls.Add(New TextBox With {.DataField = field, .Top = top, .Width = 2.5!, .Height = 0.1875!, .CanShrink = True, .Style = "font-family: Tahoma; font-size: 8.25pt"})
            top += 0.1875!
        Next
        detail.Controls.Add(_cityLine)
        PrintWidth = 2.5!
    End Sub

    Private Sub FeeAndReceptionPartyWithAddressSubreport_FetchData(sender As Object, e As EventArgs) Handles Me.FetchData
        _cityLine.Text = Trim(Fields("City").Value & " " & Fields("State").Value & " " & Fields("ZipCode").Value)
    End Sub
End Class
End Namespace
