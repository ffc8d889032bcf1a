' Builds a landscape section report of receipt totals per month, with one column per account
' group. DataInitialize loads the account groups, adds a GroupNTotal field for each and links the
' matching label and text boxes by name. FetchData fills those fields once per month by summing
' ReportData. The report footer works out the grand totals per group straight from ReportData.
' ReportData must be set before the report runs, and DataInitialize must run first because
' FetchData and the footer loop over the AccountGroups it loads.
Imports BrateNo.Common
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports System.Linq

Namespace BrateNo.Reports
    Public Class RevenueSummaryByMonthReport
        Inherits GrapeCity.ActiveReports.SectionReport
        Public Property CriteriaString As String
        Public Property DoShading As Boolean
        ''' <summary>
        ''' Serves as both the bound data source and the input for every total; items are matched on
        ''' ReceiptYearAndMonth and AccountGroupId and summed on ReceiptTotal.
        ''' </summary>
        Public Property ReportData As List(Of BrateNo.Common.Reports.POCO.RevenueSummaryReportItem)
        Private Property AccountGroups As List(Of BrateNo.Common.Entities.AccountGroupEntity)
        ''' <summary>
        ''' Counts formatted month headers and drives the alternating shading; it starts at 0, so
        ''' the first header is shaded.
        ''' </summary>
        Private Property CurrentRow As Integer
        ''' <summary>
        ''' Month keys whose totals are already filled in, so several rows for the same month are
        ''' summed only once.
        ''' </summary>
        Private Property ProcessedYearsAndMonths As List(Of String)
        Public Sub New()
            MyBase.New()
            InitializeComponent()
            Me.ProcessedYearsAndMonths = New List(Of String)
        End Sub

        Private Sub RevenueSummaryByMonthReport_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize
            Me.DataSource = Me.ReportData
            Dim accountService = New Services.AccountService(SqlConnectionString)
            ' The order of the returned groups sets the column numbering: the first group uses the
            ' Group1 controls, the second Group2, and so on.
            Me.AccountGroups = accountService.GetAllAccountGroups()
            Dim counter = 1
            For Each accountGroup In Me.AccountGroups
                ' For the third group this gives "Group3Total", and the controls looked up are
                ' LabelGroup3Name, TextBoxGroup3Total and TextBoxGroup3ReportTotal.
                Dim totalFieldName As String = String.Format("Group{0}Total", counter)
                Me.Fields.Add(totalFieldName)
                ' Only twelve column sets exist. For a thirteenth account group the lookup returns
                ' Nothing, and that group's columns are skipped below.
                Dim labelGroup As GrapeCity.ActiveReports.SectionReportModel.Label = Me.GetControlFromStringName(String.Format("LabelGroup{0}Name", counter))
                Dim textBoxGroupTotal As GrapeCity.ActiveReports.SectionReportModel.TextBox = Me.GetControlFromStringName(String.Format("TextBoxGroup{0}Total", counter))

                Dim textBoxGroupReportTotal As GrapeCity.ActiveReports.SectionReportModel.TextBox = Me.GetControlFromStringName(String.Format("TextBoxGroup{0}ReportTotal", counter))

                If labelGroup IsNot Nothing Then
                    labelGroup.Visible = True
                    labelGroup.Text = accountGroup.ReportName
                End If

                If textBoxGroupTotal IsNot Nothing Then
                    textBoxGroupTotal.Visible = True
                    textBoxGroupTotal.DataField = totalFieldName
                End If

                ' Only made visible here; its text is set in the report footer handler.
                If textBoxGroupReportTotal IsNot Nothing Then textBoxGroupReportTotal.Visible = True

                counter += 1
            Next

            ' Holds the sum of all receipts in the current month, across every group.
            Me.Fields.Add("MonthTotal")
        End Sub

        Private Sub RevenueSummaryByMonthReport_FetchData(sender As Object, eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
            Dim yearAndMonth As String = CStr(Me.Fields("ReceiptYearAndMonth").Value)
            If Not Me.ProcessedYearsAndMonths.Contains(yearAndMonth) Then
                Dim counter = 1
                For Each accountGroup In Me.AccountGroups
                    Dim totalFieldName As String = String.Format("Group{0}Total", counter)
                    ' Zeroing first means an empty ReportData shows 0 instead of a leftover value.
                    Me.Fields(totalFieldName).Value = 0
                    counter += 1
                Next
                Me.Fields("MonthTotal").Value = 0

                If Me.ReportData.Count > 0 Then
                    Dim reportPeriods = Me.ReportData.Where(Function(reportItem) reportItem.ReceiptYearAndMonth = yearAndMonth).ToList

                    counter = 1
                    For Each accountGroup In Me.AccountGroups
                        Dim totalFieldName As String = String.Format("Group{0}Total", counter)
                        ' If a month has items for group 5 worth 10 and 20 and for group 7 worth
                        ' 30, group 5's column gets 30 and MonthTotal gets 60. Items whose group
                        ' is not in AccountGroups still count toward MonthTotal.
                        Dim groupTotal As Decimal = reportPeriods.Where(Function(reportItem) reportItem.AccountGroupId = accountGroup.Id) _
                            .Sum(Function(reportItem) reportItem.ReceiptTotal)
                        Me.Fields(totalFieldName).Value = groupTotal
                        counter += 1
                    Next

                    ' total per period:
                    Me.Fields("MonthTotal").Value = reportPeriods.Sum(Function(reportItem) reportItem.ReceiptTotal)
                End If

                Me.ProcessedYearsAndMonths.Add(yearAndMonth)
            End If
        End Sub

        Private Sub RevenueSummaryByMonthReport_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
            Me.LabelCountyName.Text = AppOptions.GetOption("county_name")
            Me.PageSettings.Orientation = PageOrientation.Landscape
            Me.LabelDate.Text = Format(Now(), "Long Date") & " " & Format(Now(), "Short Time")

            Me.TextBoxCriteria.Text = Me.CriteriaString
        End Sub

        Private Sub PageFooter_BeforePrint(sender As Object, e As EventArgs) Handles PageFooter.BeforePrint
            ' Joins the page number and page count boxes into one "Page x of y" text.
            TextBoxPageOf.Text = String.Format("Page {0} of {1}", Me.TextBoxPage.Text, Me.TextBoxPageCount.Text)
        End Sub

        Private Sub ReportFooter1_BeforePrint(sender As Object, e As EventArgs) Handles ReportFooter1.BeforePrint
            Dim counter = 1
            For Each accountGroup In Me.AccountGroups
                Dim textBoxGroupReportTotal As GrapeCity.ActiveReports.SectionReportModel.TextBox = Me.GetControlFromStringName(String.Format("TextBoxGroup{0}ReportTotal", counter))

                ' Grand totals come from all of ReportData rather than from the per-month fields.
                ' The counter matches the numbering used in DataInitialize, so each total lands
                ' under its group's column.
                Dim groupTotal As Decimal = Me.ReportData.Where(Function(reportItem) reportItem.AccountGroupId = accountGroup.Id) _
                            .Sum(Function(reportItem) reportItem.ReceiptTotal)
                If textBoxGroupReportTotal IsNot Nothing Then textBoxGroupReportTotal.Text = FormatCurrency(groupTotal)

                counter += 1
            Next
            Me.TextBoxReportTotal.Text = FormatCurrency(Me.ReportData.Sum(Function(reportItem) reportItem.ReceiptTotal))
        End Sub

        ''' <summary>
        ''' Matches control names ignoring case and surrounding spaces, and returns the first match
        ''' across all sections. Exit Try leaves both loops at once. A name that is not found, or
        ''' any exception, returns Nothing.
        ''' </summary>
        Private Function GetControlFromStringName(ByVal name As String) As GrapeCity.ActiveReports.SectionReportModel.ARControl
            Dim result As GrapeCity.ActiveReports.SectionReportModel.ARControl = Nothing
            Try
                For Each sect As GrapeCity.ActiveReports.SectionReportModel.Section In Me.Sections
                    For Each ctrl As GrapeCity.ActiveReports.SectionReportModel.ARControl In sect.Controls
                        If ctrl.Name.ToUpper.Trim = name.ToUpper.Trim Then
                            result = ctrl
                            Exit Try
                        End If
                    Next
                Next
            Catch ex As Exception

            End Try
            Return result
        End Function

        Private Sub GroupHeaderReceiptNumber_Format(sender As Object, e As EventArgs) Handles GroupHeaderReceiptYearAndMonth.Format
            If Me.DoShading = True Then

                ' True for even counts, so rows 0, 2, 4 are gray and rows 1, 3 are white.
                If Me.CurrentRow / 2.0 = Int(Me.CurrentRow / 2) Then
                    Me.GroupHeaderReceiptYearAndMonth.BackColor = Color.FromArgb(220, 220, 220)
                Else
                    Me.GroupHeaderReceiptYearAndMonth.BackColor = Color.White
                End If

            Else

                ' With shading off, the separator line marks the rows instead.
                Me.LineSeparator.Visible = True

            End If

            Me.CurrentRow = Me.CurrentRow + 1
        End Sub

    End Class
End Namespace
