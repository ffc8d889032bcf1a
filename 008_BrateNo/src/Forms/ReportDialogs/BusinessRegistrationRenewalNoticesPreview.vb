' Shows renewal notices for business registrations in a report preview built on the shared preview
' base. When the data-fetch step finishes, the handler takes the reports and the registrations
' they cover from the async result and starts the render worker. When rendering completes, every
' report's pages are merged into the viewer and the notices are counted. The user can then write
' one event log entry for each registration.
Imports GrapeCity.ActiveReports

Namespace BrateNo.Forms.ReportDialogs
Public Class BusinessRegistrationRenewalNoticesPreview
    Inherits Core.ReportPreviewBase

    Public Event Closing()

    ''' <summary>
    ''' Filled only from the preview args; each element supplies one event log entry's item id.
    ''' </summary>
    Private _businessRegistrationRenewalsGeneratedFor As List(Of BusinessRegistration)

    Public Sub New(ByVal indicator As ProcessIndicatorControl, ByVal criteriaForm As Form, Optional ByVal getDataProgressMessage As String = "Fetching report data...", Optional ByVal renderReportProgressMessage As String = "Rendering report...")
        MyBase.New(indicator, criteriaForm, getDataProgressMessage, renderReportProgressMessage)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' Takes a prebuilt report and hands it to the base with the criteria form and progress
    ''' messages.
    ''' </summary>
    Public Sub New(ByVal indicator As ProcessIndicatorControl, ByVal report As SectionReport, ByVal criteriaForm As Form, Optional ByVal getDataProgressMessage As String = "Fetching report data...", Optional ByVal renderReportProgressMessage As String = "Rendering report...")
        MyBase.New(indicator, report, criteriaForm, getDataProgressMessage, renderReportProgressMessage)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.


    End Sub

    ''' <summary>
    ''' Runs after the render worker completes; pages are appended in the order of Reports.
    ''' </summary>
    Protected Overrides Sub _RunAndAppendReportsAsyncFinished(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Dim numberOfRenewalsGenerated As Integer = 0
        For Each rpt As SectionReport In Reports
            arView.Document.Pages.AddRange(rpt.Document.Pages)
            ' Rows of the institution-types report are not notices, so they are left out of the
            ' count: notice reports with 3 and 2 rows plus that report give 5.
            If rpt.GetType IsNot GetType(BrateNo.Reports.InstTypesWithNoBusRegRenewalReportDefinition) Then
                numberOfRenewalsGenerated += rpt.DataSource.Count
            End If
        Next
        arView.Visible = True
        Indicator.Visible = False
        If numberOfRenewalsGenerated > 0 Then
            ' One notice gives "the 1 notice generated"; any other count uses the plural.
            Dim occurrencesString As String = IIf(numberOfRenewalsGenerated = 1, "notice", "notices")
            Dim message As String = String.Format("Would you like to write event log entries showing renewal notices have been sent for the {0} {1} generated?", numberOfRenewalsGenerated, occurrencesString)
            If MessageBox.Show(message, "Write Event Logs", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
                Dim _service = New Services.UtilitiesService(SqlConnectionString)
                ' A single args object is reused, and each iteration overwrites the timestamp and
                ' item id before adding the entry.
                Dim eventLog = New BrateNo.Common.Arguments.EventLogArgs
                eventLog.Title = "Renewal Notice Generated"
                eventLog.UserId = CurrentUser.UserID
                eventLog.ItemType = BrateNo.Common.Enums.EventItemTypes.Document
                eventLog.Workstation = GetMachineName()
                For Each reg In _businessRegistrationRenewalsGeneratedFor
                    eventLog.EntryDateTime = Date.Now
                    eventLog.Details = String.Format("Renewal notice flagged as sent by user.")
                    eventLog.ItemId = reg.DocID
                    _service.AddEventLog(eventLog)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs when the data-fetch step finishes. Reports are taken from the result only if none are
    ''' set yet, so reports already assigned are kept.
    ''' </summary>
    Protected Overrides Sub _HandleIndicatorProcessFinished(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        'The args will be present for a preview only.  For printing and downloading, re-generation of the report is unneccesary.
        If TypeOf (e.Result) Is Classes.ReportDesigner.Reports.RunBusinessRegistrationRenewalNoticesAsyncArgs AndAlso Reports Is Nothing Then
            Dim args = DirectCast(e.Result, Classes.ReportDesigner.Reports.RunBusinessRegistrationRenewalNoticesAsyncArgs)
            Reports = args.ReportsToRun
            _businessRegistrationRenewalsGeneratedFor = args.BusinessRegistrationsIncludedInReport
        End If
        ' The label switches to the render message before the render worker starts.
        Indicator.lblStatus.Text = RenderReportProgressMessage
        RenderReportBackgroundThreadWorker.RunWorkerAsync()  'Otherwise, the indicator will be hidden before the worker is finished.
    End Sub
End Class
End Namespace
