' Builds a landscape revenue summary with one row per receipt day and one column per account
' group, plus a total for each day and for the whole report. DataInitialize first collapses
' ReportData to one item per day and account group and binds it as the data source. It then loads
' the account groups and adds the GroupNTotal and DayTotal fields, which FetchData fills once per
' day using the shared ReportData and ProcessedDays. Report-wide group totals are written into
' footer text boxes, then read back into the shared RevenueSummaryFooterSubreportArgs, which feed
' an optional footer subreport. Group numbering follows the order of the AccountGroups list in
' every method.
Imports BrateNo.Services
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.POCO
Imports BrateNo.Common.Reports.POCO

Namespace BrateNo.Reports
Public Class RevenueSummaryByDayReport
    Inherits GrapeCity.ActiveReports.SectionReport
#Region "Properties"
    Public Property CriteriaString As String
    Public Property DoShading As Boolean
    ''' <summary>
    ''' Set by the caller before the run; DataInitialize replaces it with the aggregated, day-sorted
    ''' list that becomes the data source.
    ''' </summary>
    Public Property ReportData As List(Of RevenueSummaryReportItem)
    Private Property AccountGroups As List(Of AccountGroupEntity)
    ''' <summary>
    ''' Counts formatted day headers so that shading alternates from one row to the next.
    ''' </summary>
    Private Property CurrentRow As Integer
    Public Property OfficeState As String
    Private Property ReportArgs As RevenueSummaryFooterSubreportArgs
    Private Property FooterSubreport As RevenueSummaryFooterSubreport
    ''' <summary>
    ''' Days whose GroupNTotal and DayTotal values have already been computed, so that repeated
    ''' records for the same day skip the work.
    ''' </summary>
    Public Property ProcessedDays As List(Of DateTime)
#End Region
    ''' <summary>
    ''' Reads the office state and an optional title from stored options, and keeps the args object,
    ''' which DataInitialize later fills in before handing it to the footer subreport.
    ''' </summary>
    Public Sub New(args As RevenueSummaryFooterSubreportArgs)
        MyBase.New()

        'This call is required by the Report Designer.
        InitializeComponent()
        Dim os As New UtilitiesService(SqlConnectionString)
        OfficeState = os.GetOption(New OptionCriteria("office_state"))
        Dim title As String = os.GetOption(New OptionCriteria("rpt_rev_summary_title"))
        ' A blank or missing option leaves the title set in the designer.
        If Not String.IsNullOrWhiteSpace(title) Then
            LabelReportTitle.Text = title
        End If

        ReportArgs = args

        ProcessedDays = New List(Of DateTime)
    End Sub

#Region "ActiveReports Event Handlers"
    Private Sub RevenueSummaryByDayReport_ReportStart(sender As Object, e As System.EventArgs) Handles MyBase.ReportStart
        LabelCountyName.Text = AppOptions.GetOption("county_name")
        PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Landscape

        ' The timestamp is taken once, when the run starts, not when each page prints.
        LabelDate.Text = Format(Now(), "Long Date") & " " & Format(Now(), "Short Time")
        TextBoxCriteria.Text = CriteriaString
    End Sub
    ''' <summary>
    ''' Runs once per data record. After aggregation each record is one day-and-group pair, so a day
    ''' can have several records, but only the first record of each day computes that day's columns.
    ''' </summary>
    Private Sub RevenueSummaryByDayReport_FetchData(sender As Object, eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles MyBase.FetchData
        If Fields("ReceiptDay") IsNot Nothing Then
            Dim day = CDate(Fields("ReceiptDay").Value)
            Dim groupNo As Integer = 1

            ' Example: records (day1, group A, 10) and (day1, group B, 5), with A listed first,
            ' give Group1Total=10, Group2Total=5 and DayTotal=15 on the first fetch; the second
            ' fetch for day1 finds the day in ProcessedDays and skips.
            If Not ProcessedDays.Contains(day) Then

                ' Zeroing every column first makes a group with no receipts that day show 0
                ' instead of a value left over from an earlier day.
                For Each accountGroup As AccountGroupEntity In AccountGroups
                    Fields(String.Format("Group{0}Total", groupNo)).Value = 0
                    groupNo += 1
                Next

                Fields("DayTotal").Value = 0

                ' With an empty ReportData the zeros set above stay in place.
                If ReportData.Count > 0 Then
                    ' DateTime.Compare matches only identical values, time part included.
                    Dim reportItems As IEnumerable(Of RevenueSummaryReportItem) = ReportData.Where(Function(reportItem As RevenueSummaryReportItem) DateTime.Compare((reportItem.ReceiptDay), day) = 0)
                    groupNo = 1

                    For Each accountGroup As AccountGroupEntity In AccountGroups
                        ' Items whose AccountGroupId matches no loaded group add to no column, but
                        ' they are still counted in DayTotal below.
                        Dim total As Decimal = reportItems.Where(Function(reportItem As RevenueSummaryReportItem) reportItem.AccountGroupId = accountGroup.Id).Sum(Function(reportItem As RevenueSummaryReportItem) reportItem.ReceiptTotal)
                        Fields(String.Format("Group{0}Total", groupNo)).Value = total
                        groupNo += 1
                    Next

                    Fields("DayTotal").Value = reportItems.Sum(Function(reportItem As RevenueSummaryReportItem) reportItem.ReceiptTotal)
                End If

                ProcessedDays.Add(day)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Must finish before any FetchData call, because it shapes ReportData, sets DataSource, loads
    ''' AccountGroups and adds the fields that FetchData writes to.
    ''' </summary>
    Private Sub RevenueSummaryByDayReport_DataInitialize(sender As Object, e As System.EventArgs) Handles Me.DataInitialize
        ' Example: three items for day1 and group 7 with totals 10, 20 and 5 become one item with
        ' a total of 35. CustomerName comes from the first item of the group, and ReceiptDateTime
        ' is replaced by the day value.
        ReportData = ReportData.GroupBy(Function(item) New With {Key item.ReceiptDay, Key item.AccountGroupId}).ToList() _
            .Select(Function(grouping) New RevenueSummaryReportItem() With {
                .AccountGroupId = grouping.Key.AccountGroupId,
                .CustomerName = grouping.First().CustomerName,
                .ReceiptDay = grouping.Key.ReceiptDay,
                .ReceiptDateTime = grouping.Key.ReceiptDay,
                .ReceiptTotal = grouping.Sum(Function(item) item.ReceiptTotal)
            }) _
            .OrderBy(Function(item) item.ReceiptDay).ToList()

        DataSource = ReportData

        Dim accountService As New AccountService(SqlConnectionString)
        AccountGroups = accountService.GetAllAccountGroups()
        Dim groupNumber As Integer = 1

        For Each accountGroup As AccountGroupEntity In AccountGroups
            Dim fieldName As String = String.Format("Group{0}Total", groupNumber)
            Fields.Add(fieldName)
            ' Column numbers follow the order of AccountGroups, and FetchData and _SetReportTotals
            ' use the same order. Only twelve sets of column controls exist; a later group's
            ' columns are skipped.
            Dim label As GrapeCity.ActiveReports.SectionReportModel.Label = GetControlFromStringName(String.Format("LabelGroup{0}Name", groupNumber))
            Dim total As GrapeCity.ActiveReports.SectionReportModel.TextBox = GetControlFromStringName(String.Format("TextBoxGroup{0}Total", groupNumber))
            Dim reportTotal As GrapeCity.ActiveReports.SectionReportModel.TextBox = GetControlFromStringName(String.Format("TextBoxGroup{0}ReportTotal", groupNumber))

            ' Only the label is checked for Nothing; the total and report total boxes are assumed
            ' to exist whenever their label does.
            If label IsNot Nothing Then
            label.Visible = True
            label.Text = accountGroup.ReportName
            total.Visible = True
            total.DataField = fieldName
            reportTotal.Visible = True
            End If

            groupNumber += 1
        Next

        Fields.Add("DayTotal")

        ' Runs after AccountGroups is loaded and ReportData is aggregated. It also has to run
        ' before _LoadGroupTotalsIntoSubreportArgs, which reads the text it writes.
        _SetReportTotals()

        ' Subreport
        Dim os As New UtilitiesService(SqlConnectionString)
        ' noSubtotals is True only when all five subtotal labels are blank; a single filled label
        ' turns subtotals on.
        Dim noSubtotals As Boolean = If(String.IsNullOrWhiteSpace(ReportArgs.SubtotalLabel1) AndAlso
            String.IsNullOrWhiteSpace(ReportArgs.SubtotalLabel2) AndAlso
            String.IsNullOrWhiteSpace(ReportArgs.SubtotalLabel3) AndAlso
            String.IsNullOrWhiteSpace(ReportArgs.SubtotalLabel4) AndAlso
            String.IsNullOrWhiteSpace(ReportArgs.SubtotalLabel5), True, False)
        Dim doSubtotals As Boolean = Not noSubtotals
        Dim doCertification As Boolean = os.GetBooleanOption(New OptionCriteria("rpt_rev_summary_certification"))

        ' The subreport stays hidden unless subtotals or certification are wanted.
        If doSubtotals Or doCertification Then
            ' A caller-supplied AsOfDate is kept. Otherwise the latest ReceiptDateTime is used,
            ' for example a last receipt day of March 5 gives "3/5/yyyy" in M/d/yyyy form.
            If String.IsNullOrWhiteSpace(ReportArgs.AsOfDate) AndAlso ReportData.Count > 0 Then
                ReportArgs.AsOfDate = ReportData.Max(Function(item) item.ReceiptDateTime).ToString("M/d/yyyy")
            End If

            ReportArgs.ShowCertification = doCertification
            ReportArgs.ShowSubtotals = doSubtotals

            _LoadGroupTotalsIntoSubreportArgs()

            ' Set the subreport
            SubReportFooter.Report = New RevenueSummaryFooterSubreport(ReportArgs)
            SubReportFooter.Visible = True
        End If
    End Sub

    Private Sub PageFooter_BeforePrint(sender As Object, e As System.EventArgs) Handles PageFooter.BeforePrint
        ' Builds "Page X of Y" from the text of two other page-number boxes at print time.
        TextBoxPageOf.Text = String.Format("Page {0} of {1}", TextBoxPage.Text, TextBoxPageCount.Text)
    End Sub

#End Region

#Region "Methods"
    ''' <summary>
    ''' Looks up a designer control by name across every section and returns the first match, or
    ''' Nothing when no control matches.
    ''' </summary>
    Private Function GetControlFromStringName(name As String) As GrapeCity.ActiveReports.SectionReportModel.ARControl
        Dim returnValue As GrapeCity.ActiveReports.SectionReportModel.ARControl = Nothing

        Try
            For Each section As GrapeCity.ActiveReports.SectionReportModel.Section In Sections
                For Each item As GrapeCity.ActiveReports.SectionReportModel.ARControl In section.Controls
                    ' The comparison ignores case and surrounding spaces, so "labelgroup1name "
                    ' matches LabelGroup1Name.
                    If item.Name.ToUpper.Trim = name.ToUpper.Trim Then
                        returnValue = item
                        Exit Try

                    End If
                Next

            Next

        Catch ex As Exception
            ' Any exception during the search also yields Nothing, since the return value has not
            ' been set yet.
            Exit Function
        End Try

        Return returnValue
    End Function

    ''' <summary>
    ''' Shades alternate day rows when DoShading is set, counting from the first header formatted.
    ''' </summary>
    Private Sub GroupHeaderReceiptNumber_Format(sender As Object, e As System.EventArgs) Handles GroupHeaderReceiptDay.Format
        If DoShading Then
            ' Row 0 gives 0 = 0 and is grey; row 1 gives 0.5 against 0 and is white; row 2 is grey
            ' again.
            If CurrentRow / 2 = Int(CurrentRow / 2) Then
                GroupHeaderReceiptDay.BackColor = Color.FromArgb(220, 220, 220)
            Else
                GroupHeaderReceiptDay.BackColor = Color.White
            End If
        Else
            ' With shading off, a separator line marks the rows instead.
            LineSeparator.Visible = True
        End If

        CurrentRow += 1
    End Sub

    ''' <summary>
    ''' Appends name and total pairs to the GroupTotals list in ReportArgs for the subreport. Group
    ''' 1 is always added, and each later group is added only if DataInitialize made its label
    ''' visible.
    ''' </summary>
    Private Sub _LoadGroupTotalsIntoSubreportArgs()
        Dim groupTotals As List(Of RevenueSummaryReportGroupTotal) = ReportArgs.GroupTotals

        Dim thisGroupTotal As New RevenueSummaryReportGroupTotal()
        thisGroupTotal.GroupName = LabelGroup1Name.Text
        ' Converts the currency-formatted text written by _SetReportTotals back into a Decimal.
        thisGroupTotal.GroupTotal = CDec(TextBoxGroup1ReportTotal.Text)
        groupTotals.Add(thisGroupTotal)

        If LabelGroup2Name.Visible Then
            Dim groupTotals1 As List(Of RevenueSummaryReportGroupTotal) = ReportArgs.GroupTotals
            thisGroupTotal = New RevenueSummaryReportGroupTotal()
            thisGroupTotal.GroupName = LabelGroup2Name.Text
            thisGroupTotal.GroupTotal = CDec(TextBoxGroup2ReportTotal.Text)
            groupTotals1.Add(thisGroupTotal)
        End If

        If LabelGroup3Name.Visible Then
            Dim groupTotals2 As List(Of RevenueSummaryReportGroupTotal) = ReportArgs.GroupTotals
            thisGroupTotal = New RevenueSummaryReportGroupTotal()
            thisGroupTotal.GroupName = LabelGroup3Name.Text
            thisGroupTotal.GroupTotal = CDec(TextBoxGroup3ReportTotal.Text)
            groupTotals2.Add(thisGroupTotal)
        End If

        If LabelGroup4Name.Visible Then
            Dim groupTotals3 As List(Of RevenueSummaryReportGroupTotal) = ReportArgs.GroupTotals
            thisGroupTotal = New RevenueSummaryReportGroupTotal()
            thisGroupTotal.GroupName = LabelGroup4Name.Text
            thisGroupTotal.GroupTotal = CDec(TextBoxGroup4ReportTotal.Text)
            groupTotals3.Add(thisGroupTotal)
        End If

        If LabelGroup5Name.Visible Then
            Dim groupTotals1 As List(Of RevenueSummaryReportGroupTotal) = ReportArgs.GroupTotals
            thisGroupTotal = New RevenueSummaryReportGroupTotal()
            thisGroupTotal.GroupName = LabelGroup5Name.Text
            thisGroupTotal.GroupTotal = CDec(TextBoxGroup5ReportTotal.Text)
            groupTotals1.Add(thisGroupTotal)
        End If

        If LabelGroup6Name.Visible Then
            Dim groupTotals2 As List(Of RevenueSummaryReportGroupTotal) = ReportArgs.GroupTotals
            thisGroupTotal = New RevenueSummaryReportGroupTotal()
            thisGroupTotal.GroupName = LabelGroup6Name.Text
            thisGroupTotal.GroupTotal = CDec(TextBoxGroup6ReportTotal.Text)
            groupTotals2.Add(thisGroupTotal)
        End If

        If LabelGroup7Name.Visible Then
            Dim groupTotals3 As List(Of RevenueSummaryReportGroupTotal) = ReportArgs.GroupTotals
            thisGroupTotal = New RevenueSummaryReportGroupTotal()
            thisGroupTotal.GroupName = LabelGroup7Name.Text
            thisGroupTotal.GroupTotal = CDec(TextBoxGroup7ReportTotal.Text)
            groupTotals3.Add(thisGroupTotal)
        End If

        If LabelGroup8Name.Visible Then
            Dim groupTotals1 As List(Of RevenueSummaryReportGroupTotal) = ReportArgs.GroupTotals
            thisGroupTotal = New RevenueSummaryReportGroupTotal()
            thisGroupTotal.GroupName = LabelGroup8Name.Text
            thisGroupTotal.GroupTotal = CDec(TextBoxGroup8ReportTotal.Text)
            groupTotals1.Add(thisGroupTotal)
        End If

        If LabelGroup9Name.Visible Then
            Dim groupTotals2 As List(Of RevenueSummaryReportGroupTotal) = ReportArgs.GroupTotals
            thisGroupTotal = New RevenueSummaryReportGroupTotal()
            thisGroupTotal.GroupName = LabelGroup9Name.Text
            thisGroupTotal.GroupTotal = CDec(TextBoxGroup9ReportTotal.Text)
            groupTotals2.Add(thisGroupTotal)
        End If

        If LabelGroup10Name.Visible Then
            Dim groupTotals3 As List(Of RevenueSummaryReportGroupTotal) = ReportArgs.GroupTotals
            thisGroupTotal = New RevenueSummaryReportGroupTotal()
            thisGroupTotal.GroupName = LabelGroup10Name.Text
            thisGroupTotal.GroupTotal = CDec(TextBoxGroup10ReportTotal.Text)
            groupTotals3.Add(thisGroupTotal)
        End If

        If LabelGroup11Name.Visible Then
            Dim groupTotals1 As List(Of RevenueSummaryReportGroupTotal) = ReportArgs.GroupTotals
            thisGroupTotal = New RevenueSummaryReportGroupTotal()
            thisGroupTotal.GroupName = LabelGroup11Name.Text
            thisGroupTotal.GroupTotal = CDec(TextBoxGroup11ReportTotal.Text)
            groupTotals1.Add(thisGroupTotal)
        End If

        If LabelGroup12Name.Visible Then
            Dim groupTotals2 As List(Of RevenueSummaryReportGroupTotal) = ReportArgs.GroupTotals
            thisGroupTotal = New RevenueSummaryReportGroupTotal()
            thisGroupTotal.GroupName = LabelGroup12Name.Text
            thisGroupTotal.GroupTotal = CDec(TextBoxGroup12ReportTotal.Text)
            groupTotals2.Add(thisGroupTotal)
        End If
    End Sub

    ''' <summary>
    ''' Writes each group's total over the whole aggregated ReportData into its footer box, and the
    ''' grand total into TextBoxReportTotal.
    ''' </summary>
    Private Sub _SetReportTotals()
        Dim groupNo As Integer = 1

        For Each accountGroup As AccountGroupEntity In AccountGroups
            Dim total As GrapeCity.ActiveReports.SectionReportModel.TextBox = GetControlFromStringName(String.Format("TextBoxGroup{0}ReportTotal", groupNo))
            Dim groupTotal As Decimal = (From item In ReportData
                                         Where item.AccountGroupId = accountGroup.Id
                                         Select item.ReceiptTotal).Sum()
            ' A group without a matching footer box is still summed, but its total is not shown.
            If total IsNot Nothing Then total.Text = FormatCurrency(groupTotal, 2)
            groupNo += 1
        Next

        ' The grand total sums every item, including groups with no column and items whose group
        ' is not among AccountGroups, so it can exceed the sum of the visible columns.
        TextBoxReportTotal.Text = FormatCurrency(ReportData.Sum(Function(reportItem As RevenueSummaryReportItem) reportItem.ReceiptTotal))

    End Sub
#End Region

End Class
End Namespace
