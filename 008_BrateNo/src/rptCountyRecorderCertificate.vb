' Fills a county recorder certificate from public fields the caller must set before the report
' runs: a record date, four document counts and a monthly flag. When the report starts, it reads
' county and clerk names from application options and picks monthly or single-date wording.
Namespace BrateNo
Public Class rptCountyRecorderCertificate
    Public dtRecordDate As Date
    Public iExemptCount As Integer
    Public iFullCount As Integer
    Public iScheduleACount As Integer
    Public iScheduleBxCount As Integer
    Public bMonthly As Boolean

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub


    Private Sub rptCountyRecorderCertificate_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        Dim sCountyName As String = AppOptions.GetOption("county_name")
        ' Replace is case-sensitive and removes every "County", so "Polk County" becomes "Polk "
        ' with its trailing space kept.
        txtCounty.Text = sCountyName.Replace("County", "")

        txtClerk.Text = AppOptions.GetOption("clerk_name")

        ' bMonthly defaults to False, so single-date wording is used unless the caller sets it.
        If bMonthly Then
            Label3.Text = "Monthly Report Of The County Recorder"
            Label5.Text = "for the Month of"

            txtMonth.Text = Format(dtRecordDate, "MMMM")


        Else
            Label3.Text = "Report Of The County Recorder"
            Label5.Text = "for the Date of"
            txtMonth.Text = Format(dtRecordDate, "MMMM d")

        End If

        ' "yy" keeps only two digits, so a year of 2024 prints as "24".
        txtYear.Text = Format(dtRecordDate, "yy")

        txtExempt.Text = CStr(iExemptCount)
        txtFull.Text = CStr(iFullCount)

        txtScheduleA.Text = CStr(iScheduleACount)
        txtScheduleBx.Text = CStr(iScheduleBxCount)

    End Sub

    Private Sub PageHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.Format

    End Sub

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format

    End Sub
End Class
End Namespace
