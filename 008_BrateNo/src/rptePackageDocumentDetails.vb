' Sets up this subreport's layout when it starts. It first picks a date/time format for TextBox5
' from an application option. It then reads flags from the parent report to decide which tax
' columns show: trust tax alone, mortgage tax together with deed tax, or no tax columns. The
' recording-fee label, detail and subtotal boxes move sideways to match.
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel

Namespace BrateNo
Public Class rptePackageDocumentDetails
    Private Sub rptePackageDocumentDetails_ReportStart(sender As Object, e As System.EventArgs) Handles Me.ReportStart

        ' Only the exact string "yes" adds seconds to the format.
        If AppOptions.GetOption("use_long_time_format") = "yes" Then
            TextBox5.OutputFormat = "M/d/yyyy h:mm:ss tt"
        Else
            TextBox5.OutputFormat = "M/d/yyyy h:mm tt"
        End If

        ' This cast throws if the parent report is not an rptePackageDocuments.
        Dim pd As rptePackageDocuments = CType(CObj(ParentReport), rptePackageDocuments)
        ' Trust tax wins: if both flags are set, the mortgage branch never runs.
        If pd.bShowTrustTax Then
            lblTrustTax.Visible = True
            lblMortgageTax.Visible = False
            lblDeedTax.Visible = False

            txtTrustTax.Visible = True
            txtMortgageTax.Visible = False
            txtDeedTax.Visible = False

            txtSubtotalTrustTax.Visible = True
            txtSubtotalMortgageTax.Visible = False
            txtSubtotalDeedTax.Visible = False

            ' In every branch, the label sits 0.01 to the right of its two text boxes.
            lblRecordingFees.Left = 5.615F
            txtRecordingFees.Left = 5.605F
            txtSubtotalRecordingFees.Left = 5.605F
        ElseIf pd.bShowMortgageTax Then
            lblTrustTax.Visible = False
            lblMortgageTax.Visible = True
            lblDeedTax.Visible = True

            txtTrustTax.Visible = False
            txtMortgageTax.Visible = True
            txtDeedTax.Visible = True

            txtSubtotalTrustTax.Visible = False
            txtSubtotalMortgageTax.Visible = True
            txtSubtotalDeedTax.Visible = True

            lblRecordingFees.Left = 4.865F
            txtRecordingFees.Left = 4.855F
            txtSubtotalRecordingFees.Left = 4.855F
        Else
            lblTrustTax.Visible = False
            lblMortgageTax.Visible = False
            lblDeedTax.Visible = False

            txtTrustTax.Visible = False
            txtMortgageTax.Visible = False
            txtDeedTax.Visible = False

            txtSubtotalTrustTax.Visible = False
            txtSubtotalMortgageTax.Visible = False
            txtSubtotalDeedTax.Visible = False

            lblRecordingFees.Left = 6.279F
            txtRecordingFees.Left = 6.269F
            txtSubtotalRecordingFees.Left = 6.269F
        End If
    End Sub
End Class
End Namespace
