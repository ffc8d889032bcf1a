Namespace BrateNo
Partial Public Class rptMortgageRegistration
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Set by the caller before the report runs: the date the registration is certified and the
    ''' captions of the two fee columns.
    ''' </summary>
    Public Property CertificationDate As Date
    Public Property MortgageFeesCollectedLabel As String
    Public Property HeritageTrustCollectedLabel As String

    Friend WithEvents txtFiledOpt As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtFiledOptTotal As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtDateSubmitted As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtEmail As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtCertifiedBy As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtCountyCertified As GrapeCity.ActiveReports.SectionReportModel.TextBox

#Region " Events "

    ''' <summary>
    ''' Runs each time the group footer formats, so these options are read again for every group.
    ''' </summary>
    Private Sub GroupFooter1_Format(sender As Object, e As System.EventArgs) Handles GroupFooter1.Format

        txtEmail.Text = AppOptions.GetOption("mortgage_reg_email")
        txtCertifiedBy.Text = AppOptions.GetOption("clerk_name")
        ' Builds the same text as the header's county line. Replace removes every case-sensitive
        ' "County" but keeps the space before it: "01" and "Adams County" give "01 - Adams ".
        txtCountyCertified.Text = AppOptions.GetOption("county_number") + " - " + AppOptions.GetOption("county_name").Replace("County", "")
        txtDateSubmitted.Text = CStr(Me.CertificationDate)

    End Sub

    ' Detail1::Format
    Private Sub Detail1_Format(sender As Object, e As System.EventArgs)

        'Check for exclude_optional_mortgages option. (MA-249)
        If AppOptions.GetOption("exclude_optional_mortgages") = "yes" Then
            ' Hide columns
            txtFiledOpt.Visible = False
            ' Only "yes" hides these columns; any other value, empty included, leaves them as laid
            ' out. Nothing here makes them visible again.
            txtFiledOptTotal.Visible = False
        End If

    End Sub

    Private Sub ReportHeader1_Format(sender As Object, e As System.EventArgs)

        txtCountyName.Text = AppOptions.GetOption("county_number") + " - " + AppOptions.GetOption("county_name").Replace("County", "")
        txtPhone.Text = AppOptions.GetOption("office_phone")

        MortgageRegFeesLabel.Text = MortgageFeesCollectedLabel
        HeritageTrustFeesLabel.Text = HeritageTrustCollectedLabel
    End Sub

#End Region

End Class
End Namespace
