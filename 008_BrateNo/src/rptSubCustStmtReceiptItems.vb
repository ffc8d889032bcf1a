' Defines a section report whose constructor builds its designed layout through
' InitializeComponent, while its page header and detail format events are handled but do nothing
' yet.
Imports System.Drawing.Printing
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Extensibility.Printing
Imports GrapeCity.ActiveReports.Drawing
Namespace BrateNo
Public Class rptSubCustStmtReceiptItems
    Inherits GrapeCity.ActiveReports.SectionReport

    Dim iRow As Integer = 0
    Dim mRow As Integer

    Public Sub New()
        InitializeComponent()
    End Sub
    Private Sub PageHeader_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader.Format

    End Sub
    Private Sub Detail_Format(sender As Object, e As EventArgs) Handles Detail.Format

    End Sub
End Class
End Namespace
