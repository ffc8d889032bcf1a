' Builds a per-department turnaround summary report. The caller sets Criteria, TotalDocuments,
' CompliantDocuments, NonReturnedDocuments and DoShading before the report runs. ReportStart reads
' these to fill the header and compliance totals. Each detail row is then shaded or ruled, and the
' footer joins the page fields into one caption.
Imports CSAInterface

Namespace BrateNo
Partial Public Class TurnAroundSummaryByDeparmentReport

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Row shape for the detail band: paper, electric and combined counts, each split into the same
    ''' age buckets plus not returned and a total.
    ''' </summary>
    Public Class ReportData
        Public Property Department As String
        Public Property PaperLessThanFive As Integer
        Public Property PaperLessThanTen As Integer
        Public Property PaperLessThanFifteen As Integer
        Public Property PaperLessThanTwenty As Integer
        Public Property PaperOverTwenty As Integer
        Public Property PaperNotReturned As Integer
        Public Property PaperTotal As Integer

        Public Property ElectricLessThanFive As Integer
        Public Property ElectricLessThanTen As Integer
        Public Property ElectricLessThanFifteen As Integer
        Public Property ElectricLessThanTwenty As Integer
        Public Property ElectricOverTwenty As Integer
        Public Property ElectricNotReturned As Integer
        Public Property ElectricTotal As Integer

        Public Property TotalLessThanFive As Integer
        Public Property TotalLessThanTen As Integer
        Public Property TotalLessThanFifteen As Integer
        Public Property TotalLessThanTwenty As Integer
        Public Property TotalOverTwenty As Integer
        Public Property TotalNotReturned As Integer
        Public Property TotalTotal As Integer
    End Class

    Public Property Criteria As String
    Public Property TotalDocuments As Integer
    Public Property TotalDays As Integer
    Public Property CompliantDocuments As Integer
    Public Property NonReturnedDocuments As Integer
    Public Property DoShading As Boolean

    Private Sub PageFooter1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.BeforePrint
        ' Merges the page-number and page-count fields into one "Page X of Y" caption.
        txtPageOf.Text = "Page " & txtPage.Text & " of " & txtPageCount.Text
    End Sub


    Private Sub rptTurnAroundTimeSummary_ReportStart(sender As Object, e As EventArgs) Handles MyBase.ReportStart
        lblCountyName.Text = AppOptions.GetOption("county_name")
        lblDate.Text = Format(Now(), "Long Date") & " " & Format(Now(), "Short Time")
        lblCriteria.Text = Criteria


        CompliantTextBox.Text = CompliantDocuments
        ' Non-compliant means returned but not compliant: with 100 total, 70 compliant and 10 not
        ' returned, this shows 20.
        NonCompliantTextBox.Text = TotalDocuments - CompliantDocuments - NonReturnedDocuments
        ' The percentage is taken over returned documents only, and the guard avoids dividing by
        ' zero when none came back: 70 / (100 - 10) * 100 gives "77.78%".
        If TotalDocuments - NonReturnedDocuments <> 0 Then
            PercentCompliantTextBox.Text = Format((CompliantDocuments / (TotalDocuments - NonReturnedDocuments)) * 100, "##.##") & "%"
        Else
            PercentCompliantTextBox.Text = "%"
        End If
        NotReturnedTextBox.Text = NonReturnedDocuments
        ' Covers the branch above, so a report with no returned documents shows "0%" rather than a
        ' bare "%".
        If PercentCompliantTextBox.Text = "%" Then
            PercentCompliantTextBox.Text = "0%"
        End If
    End Sub

    ''' <summary>
    ''' Counts detail rows across the whole run, so the shading alternates: even rows are gray and
    ''' odd rows are white.
    ''' </summary>
    Private _rowCount As Integer = 0
    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        _rowCount += 1
        If DoShading Then
            If _rowCount Mod 2 = 0 Then
                Detail1.BackColor = System.Drawing.Color.FromArgb(220, 220, 220)
            Else
                Detail1.BackColor = System.Drawing.Color.White
            End If
        Else
            ' When shading is off, the row is marked by Line3 instead of a background color.
            Line3.Visible = True
        End If
    End Sub
End Class
End Namespace
