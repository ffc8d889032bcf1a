' At report start, shows the volume label and text box only when ShowVolCert is set, and fills the
' label captions from values defined outside this class.
Imports GrapeCity.ActiveReports

Namespace BrateNo
Public Class rptExportSubGroupNewModified
    Dim rowNumber As Integer = 0

    Private Sub rptExport_ReportStart(sender As Object, e As EventArgs) Handles MyBase.ReportStart
        If ShowVolCert Then
            Me.VolumeReportLabel.Visible = True
            ' The caption is assigned only in this branch, so a hidden label keeps its previous
            ' text.
            Me.VolumeReportLabel.Text = VolCertLabel
            Me.VolumeReportTextBox.Visible = True
        Else
            Me.VolumeReportLabel.Visible = False
            Me.VolumeReportTextBox.Visible = False
        End If
        Me.BookReportLabel.Text = BookLabel
        Me.PageReportLabel.Text = PageLabel

    End Sub
End Class
End Namespace
