' Prints a sales listing with a header of county name, current date and time, caller-supplied
' criteria and book/page labels. Report start attaches three subreports, the legal one configured
' from stored options. Each detail format takes the next Documents row by a running counter and
' binds its AdditionalGrantors, AdditionalGrantees and SubLegals child rows to those subreports,
' then shades alternate rows. The footer joins page number and page count.
Option Explicit On

Namespace BrateNo
Public Class rptSalesAssessors

    ''' <summary>
    ''' Index of the next Documents row to bind; it rises only while rows remain, so formats beyond
    ''' the last row bind nothing new.
    ''' </summary>
    Private mRow As Integer = 0

    ''' <summary>
    ''' Set by the caller before the report starts; ReportStart copies it into the criteria label.
    ''' </summary>
    Public CriteriaString As String

    Private Sub PageFooter1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.BeforePrint
        txtPageOf.Text = "Page " & txtPage.Text & " of " & txtPageCount.Text
    End Sub

    Private Sub rptSalesAssessors_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReportStart
        '*** Set the county name, current date and time, and selection criteria in the header
        Me.lblCountyName.Text = AppOptions.GetOption("county_name")

        Me.lblDate.Text = Format(Now, "Long Date") & " " & Format(Now, "Short Time")
        Me.lblCriteria.Text = CriteriaString

        'add the subreports
        subGrantors.Report = New rptSubParty()
        subGrantees.Report = New rptSubPartyWithAddress()

        Dim initInfo As New BrateNo.Common.Reports.InitializationInfo.FeeAndReceptionLegalsSubreportInitializationInfo()
        Dim legalSubreport As BrateNo.Reports.FeeAndReceptionLegalsSubreport

        ' Every option below is read through this service on the module's connection string.
        Dim optionService = New Services.UtilitiesService(modMain.SqlConnectionString)
        With initInfo
            .CustomLabel1 = optionService.GetOption(New BrateNo.Common.Criteria.OptionCriteria() With {.OptionKey = "legal_custom1_label"})
            .CustomLabel2 = optionService.GetOption(New BrateNo.Common.Criteria.OptionCriteria() With {.OptionKey = "legal_custom2_label"})
            .CustomLabel3 = optionService.GetOption(New BrateNo.Common.Criteria.OptionCriteria() With {.OptionKey = "legal_custom3_label"})
            .LegalSubdivisionOnly = optionService.GetBooleanOption(New BrateNo.Common.Criteria.OptionCriteria() With {.OptionKey = "lgl_subdiv_only"})
            .ShowCustomLabel1 = optionService.GetBooleanOption(New BrateNo.Common.Criteria.OptionCriteria() With {.OptionKey = "show_custom1"})
            .ShowCustomLabel2 = optionService.GetBooleanOption(New BrateNo.Common.Criteria.OptionCriteria() With {.OptionKey = "show_custom2"})
            .ShowCustomLabel3 = optionService.GetBooleanOption(New BrateNo.Common.Criteria.OptionCriteria() With {.OptionKey = "show_custom3"})
            .UseSectionTownshipRange = optionService.GetBooleanOption(New BrateNo.Common.Criteria.OptionCriteria() With {.OptionKey = "use_str"})
        End With

        ' Built only after initInfo is filled, since the constructor takes it.
        legalSubreport = New BrateNo.Reports.FeeAndReceptionLegalsSubreport(initInfo)

        SubLegals.Report = legalSubreport

        Me.BookPageReportLabel.Text = modMain.BookLabel & " - " & modMain.PageLabel
    End Sub

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format

        If CType(DataSource, DataSet).Tables("Documents").Rows.Count > mRow Then
            Dim ChildRow As DataRow = CType(DataSource, DataSet).Tables("Documents").Rows(mRow)
            subGrantors.Report.DataSource = ChildRow.GetChildRows("AdditionalGrantors")
            subGrantees.Report.DataSource = ChildRow.GetChildRows("AdditionalGrantees")
            SubLegals.Report.DataSource = ChildRow.GetChildRows("SubLegals")

            ' Advancing after binding pairs each detail format with the following document row.
            mRow += 1
        End If

        ' Parity of the advanced counter: the first row gives mRow 1, and 1/2 is 0.5, not 0, so
        ' white; the second gives 2, so light gray.
        If mRow / 2 = Int(mRow / 2) Then
            Detail1.BackColor = Color.FromArgb(&HDC, &HDC, &HDC)
        Else
            Detail1.BackColor = Color.White
        End If

    End Sub
End Class
End Namespace
