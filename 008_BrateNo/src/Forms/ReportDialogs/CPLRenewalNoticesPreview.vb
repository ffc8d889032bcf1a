' Previews concealed pistol license renewal notices and offers to log that they were sent. When
' the data-fetching worker finishes, its result supplies the reports to run and the licenses they
' cover, and the render worker is started. After rendering, every report's pages are appended to
' one viewer and the notice rows are counted. If any notices exist, the user may choose to write
' one event log entry per license. The license list must be filled by the fetch handler before the
' render handler runs, because the logging loop reads it.
Imports BrateNo.Classes.ReportDesigner.Reports
Imports BrateNo.Forms.Core
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.SectionReportModel
Imports BrateNo.Common.Enums

Namespace BrateNo.Forms.ReportDialogs
Public Class CPLRenewalNoticesPreview
#Region " Constructors / Destructors "
    Public Sub New(ByVal indicator As ProcessIndicatorControl,
                   ByVal criteriaForm As Form,
                   Optional ByVal getDataProgressMessage As String = "Fetching report data...",
                   Optional ByVal renderReportProgressMessage As String = "Rendering report...")
        MyBase.New(indicator, criteriaForm, getDataProgressMessage, renderReportProgressMessage)
        InitializeComponent()
    End Sub
    Public Sub New(ByVal indicator As ProcessIndicatorControl,
                   ByVal report As SectionReport,
                   ByVal criteriaForm As Form,
                   Optional ByVal getDataProgressMessage As String = "Fetching report data...",
                   Optional ByVal renderReportProgressMessage As String = "Rendering report...")
        MyBase.New(indicator, report, criteriaForm, getDataProgressMessage, renderReportProgressMessage)
        InitializeComponent()
    End Sub
    Public Sub New()
        InitializeComponent()
    End Sub
#End Region
#Region " Members "
    ''' <summary>
    ''' Filled from the fetch result and read when event log entries are written.
    ''' </summary>
    Private _concealedPistolLicensesRenewalsGeneratedFor As List(Of ConcealedPistolLicense)
    Public Event Closing()
#End Region
#Region " Overrides "
    Protected Overrides Sub _RunAndAppendReportsAsyncFinished(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Dim concealedPistolLicenseRenewalNoticesGenerated As Integer = 0
        For Each rpt As SectionReport In Reports
            arView.Document.Pages.AddRange(rpt.Document.Pages)
            ' The report of instrument types not linked to a renewal adds pages to the viewer but
            ' no notices, so its rows are left out of the count.
            If Not TypeOf rpt Is BrateNo.Reports.InstrumentTypesNotAssociatedWithCPLRenewalReportDefinition Then
                concealedPistolLicenseRenewalNoticesGenerated += rpt.DataSource.Count
            End If
        Next
        arView.Visible = True
        Indicator.Visible = False
        If concealedPistolLicenseRenewalNoticesGenerated > 0 Then
            ' A count of 1 gives "notice", while 0 or 3 gives "notices"; 0 never gets here.
            Dim noticeText As String = If(concealedPistolLicenseRenewalNoticesGenerated <> 1, "notices", "notice")
            Dim message As String = String.Format("Would you like to write event log entries showing renewal notices have been sent for the {0} {1} generated?", concealedPistolLicenseRenewalNoticesGenerated, noticeText)
            Dim messageBoxResult = MessageBox.Show(message, "Write Event Logs", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If messageBoxResult = Windows.Forms.DialogResult.Yes Then
                Dim utility As New Services.UtilitiesService(SqlConnectionString)
                Dim eventArgs As New BrateNo.Common.Arguments.EventLogArgs
                eventArgs.Title = "Renewal Notice Generated"
                eventArgs.UserId = CurrentUser.UserID
                eventArgs.ItemType = EventItemTypes.Document
                eventArgs.Workstation = GetMachineName()
                ' Entries are written one per license in the list, not per counted row. One
                ' arguments object is reused, and only the time, details and item id change for
                ' each entry.
                For Each cpl As ConcealedPistolLicense In _concealedPistolLicensesRenewalsGeneratedFor
                    eventArgs.EntryDateTime = DateTime.Now
                    eventArgs.Details = String.Format("Renewal notice flagged as sent by user.")
                    eventArgs.ItemId = cpl.DocID
                    utility.AddEventLog(eventArgs)
                Next
            End If
        End If
    End Sub
    Protected Overrides Sub _HandleIndicatorProcessFinished(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        ' Reports are taken from the result only when it is a RunCPLNoticesAsyncArgs and none are
        ' set yet, so reports that already exist are kept.
        If TypeOf e.Result Is RunCPLNoticesAsyncArgs AndAlso Reports Is Nothing Then
            With DirectCast(e.Result, RunCPLNoticesAsyncArgs)
                Me.Reports = .ReportsToRun
                _concealedPistolLicensesRenewalsGeneratedFor = .ConcealedPistolLicensesIncludedInReport
            End With
        End If
        Indicator.lblStatus.Text = RenderReportProgressMessage
        RenderReportBackgroundThreadWorker.RunWorkerAsync()
    End Sub
#End Region
End Class
End Namespace
