' An ActiveReports section report lists birth and death records under a criteria object passed to
' the constructor, which ReportStart and each detail format read. At start it fills the header
' text and, unless both record types are chosen, hides the per-type totals and shrinks the footer
' to fit. Optional alternating shading colours detail rows, and the page footer builds a "Page x
' of y" string.
Namespace BrateNo.Reports
Public Class BirthDeathRecordsReport
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Counts shaded detail rows; it is never reset, so the alternation runs across the whole
    ''' report, not per page or group.
    ''' </summary>
    Private _currentRow As Integer
    Private _criteria As BrateNo.Common.ReportCriteriaForms.BirthDeathRecordsReportCriteria

    Public Sub New(reportCriteria As BrateNo.Common.ReportCriteriaForms.BirthDeathRecordsReportCriteria)

        MyBase.New()
        InitializeComponent()
        _criteria = reportCriteria


    End Sub


    Private Sub BirthDeathRecordsReport_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
        CurrentDateLabel.Text = Now.ToLongDateString + " " + Now.ToShortTimeString
        CriteriaTextBox.Text = _criteria.GetCriteriaListing
        CountyLabel.Text = AppOptions.GetOption("county_name")
        TitleLabel.Text = _criteria.GetTitle
        LineSeparator.Visible = Not _criteria.Shading

        If _criteria.RecordType <> BrateNo.Common.ReportCriteriaForms.BirthDeathRecordsReportCriteria.RecordTypes.Both Then
            TotalRecordsLabel.Location = TotalBirthRecordsLabel.Location
            TotalRecordsTextBox.Location = IsBirthTextBox.Location

            TotalBirthRecordsLabel.Visible = False
            IsBirthTextBox.Visible = False
            TotalDeathRecordsLabel.Visible = False
            IsDeathTextBox.Visible = False

            ' Taking off both hidden boxes' heights closes the gap they would leave in the totals
            ' box and footer.
            TotalsShape.Height = TotalsShape.Height - IsBirthTextBox.Height - IsDeathTextBox.Height
            GroupFooter1.Height = GroupFooter1.Height - IsBirthTextBox.Height - IsDeathTextBox.Height

            ' Only birth-only reports drop the death date column; death-only reports keep it.
            If _criteria.RecordType = BrateNo.Common.ReportCriteriaForms.BirthDeathRecordsReportCriteria.RecordTypes.BirthOnly Then
                DeathDateLabel.Visible = False
                DeathDateTextBox.Visible = False
            End If
        End If

    End Sub


    Private Sub PageFooter1_BeforePrint(sender As Object, e As EventArgs) Handles PageFooter1.BeforePrint
        txtPageOf.Text = "Page " + txtPage.Text + " of " + txtPageCount.Text
    End Sub


    Private Sub Detail1_Format(sender As Object, e As EventArgs) Handles Detail1.Format
        If _criteria.Shading Then
            LineSeparator.Visible = False
            _currentRow += 1
            ' The first row raises the count to 1 and stays white, the second reaches 2 and turns
            ' gray.
            If _currentRow Mod 2 = 0 Then

                Detail1.BackColor = Color.FromArgb(220, 220, 220)
            Else
                Detail1.BackColor = Color.White
            End If
        End If
    End Sub

    Private Sub PageHeader1_Format(sender As Object, e As EventArgs) Handles PageHeader1.Format
        ' An empty data list cuts the header to a fixed 1.119.
        If CType(Me.DataSource, IList).Count = 0 Then
            PageHeader1.Height = "1.119"
        End If
    End Sub

End Class
End Namespace
