' Hooks handlers onto this report's start and end events and onto its detail section's format
' event; each handler body is empty.
Namespace BrateNo
Public Class rptSubCustReceiptItems

    Private iRow As Integer = 0

    Private Sub rptSubCustReceiptItems_ReportEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportEnd

    End Sub

    ''' <summary>
    ''' Detail.Format is raised before each detail record is rendered.
    ''' </summary>
    Private Sub Detail_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail.Format

    End Sub

    Private Sub rptSubCustReceiptItems_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart

    End Sub
End Class
End Namespace
