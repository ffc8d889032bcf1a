' Code-behind for an ActiveReports totals report of package fees and taxes. ReportStart fills the
' header from an application option, the current time and CriteriaString, then shows the trust tax
' columns, the mortgage and deed tax columns, or no tax columns. GroupHeader2 counts groups in
' mGroup and shades alternate groups, and Detail1 reads the same count so each detail row matches
' its group's shade. Callers set CriteriaString and the two flags before the report starts.
Imports GrapeCity.ActiveReports.Document
Imports BrateNo
Imports GrapeCity.ActiveReports

Namespace BrateNo
Public Class rptePackageFeesAndTaxesTotals
    ''' <summary>
    ''' Text shown as-is in lblCriteria; the two flags pick the tax column layout in ReportStart.
    ''' </summary>
    Public CriteriaString As String
    Public bShowTrustTax, bShowMortgageTax As Boolean
    Private mRow As Integer = 0
    Private mGroup As Integer = 0


    Private Sub PageFooter1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.BeforePrint
        ' Joins the page number and page count fields into one "Page X of Y" label.
        txtPageOf.Text = "Page " & txtPage.Text & " of " & txtPageCount.Text
    End Sub


    Private Sub rptePackageFeesAndTaxesTotals_ReportStart(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.ReportStart
        lblCountyName.Text = AppOptions.GetOption("county_name")
        lblDate.Text = Format(Now, "Long Date") & " " & Format(Now, "Short Time")
        lblCriteria.Text = CriteriaString
        ' bShowTrustTax is checked first, so if both flags are True only the trust tax columns
        ' show.
        If bShowTrustTax = True Then
            lblTrustTax.Visible = True
            lblMortgageTax.Visible = False
            lblDeedTax.Visible = False
            txtTrustTax.Visible = True
            txtMortgageTax.Visible = False
            txtDeedTax.Visible = False
            txtGrandTotalTrustTax.Visible = True
            txtGrandTotalMortgageTax.Visible = False
            txtGrandTotalDeedTax.Visible = False
            lblRecordingFees.Left = 5.25
            txtRecordingFees.Left = 5.052
            txtGrandTotalRecordingFees.Left = 5.052
        ElseIf bShowMortgageTax = True Then
            lblTrustTax.Visible = False
            lblMortgageTax.Visible = True
            lblDeedTax.Visible = True
            txtTrustTax.Visible = False
            txtMortgageTax.Visible = True
            txtDeedTax.Visible = True
            txtGrandTotalTrustTax.Visible = False
            txtGrandTotalMortgageTax.Visible = True
            txtGrandTotalDeedTax.Visible = True
            lblRecordingFees.Left = 5.25
            txtRecordingFees.Left = 5.052
            txtGrandTotalRecordingFees.Left = 5.052
        Else
            lblTrustTax.Visible = False
            lblMortgageTax.Visible = False
            lblDeedTax.Visible = False
            txtTrustTax.Visible = False
            txtMortgageTax.Visible = False
            txtDeedTax.Visible = False
            txtGrandTotalTrustTax.Visible = False
            txtGrandTotalMortgageTax.Visible = False
            txtGrandTotalDeedTax.Visible = False
            ' With no tax columns, the recording fees column moves right into the freed space,
            ' keeping the label 0.198 to the right of its textboxes.
            lblRecordingFees.Left = 6.635
            txtRecordingFees.Left = 6.437
            txtGrandTotalRecordingFees.Left = 6.437
        End If

    End Sub

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        ' Even mGroup gives gray and odd gives white: 2/2 = Int(1) is gray, while 3/2 = 1.5 and
        ' Int gives 1, so it is white.
        If (mGroup / 2) = Int(mGroup / 2) Then
            Detail1.BackColor = System.Drawing.Color.FromArgb(220, 220, 220)
        Else
            Detail1.BackColor = System.Drawing.Color.White
        End If
    End Sub

    Private Sub GroupHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupHeader1.Format

    End Sub

    Private Sub GroupHeader2_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupHeader2.Format
        ' The count goes up before the parity test, so the first group (1) is white and the second
        ' (2) is gray.
        mGroup = mGroup + 1
        If (mGroup / 2) = Int(mGroup / 2) Then
            GroupHeader2.BackColor = System.Drawing.Color.FromArgb(220, 220, 220)
        Else
            GroupHeader2.BackColor = System.Drawing.Color.White
        End If
    End Sub
End Class
End Namespace
