Namespace BrateNo
''' <summary>
''' The returned documents of the chosen range by month and record date, with the average days to return. frmTurnAroundTimeReport hands it the grouped rows, the document count and the total of their days.
''' </summary>
Public Class rptTurnAroundTimeSummary

    Public CriteriaString As String
    Public DoShading As Boolean
    Public iDocCount As Integer
    Public iDays As Integer
    ''' <summary>The page count of the run, kept by the dialog after the not-returned pages are added.</summary>
    Public iPages As Integer

    Private _rowCount As Integer = 0

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub rptTurnAroundTimeSummary_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        lblCountyName.Text = AppOptions.GetOption("county_name")
        lblDate.Text = Format(Now(), "Long Date") & " " & Format(Now(), "Short Time")
        lblCriteria.Text = CriteriaString
        txtDocCount.Text = iDocCount
        ' With no documents the average is left empty rather than divided by zero.
        txtAverageDays.Text = If(iDocCount = 0, "", Format(iDays / iDocCount, "0.##"))
    End Sub

    ''' <summary>With shading every second row is gray; without it a rule separates the rows.</summary>
    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        _rowCount += 1
        If DoShading Then
            If _rowCount Mod 2 = 0 Then
                Detail1.BackColor = System.Drawing.Color.FromArgb(220, 220, 220)
            Else
                Detail1.BackColor = System.Drawing.Color.White
            End If
        Else
            Line1.Visible = True
        End If
    End Sub

    Private Sub PageFooter1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.BeforePrint
        txtPageOf.Text = "Page " & txtPage.Text & " of " & txtPageCount.Text
    End Sub
End Class
End Namespace
