Imports System.ComponentModel
Imports GrapeCity.ActiveReports

Namespace BrateNo.Forms.Core
''' <summary>
''' A window that shows report pages in arView. Given an indicator, it first runs the indicator's
''' job (fetching the data) and shows its progress, then runs the reports on
''' RenderReportBackgroundThreadWorker and shows their pages. The criteria form that handed over the
''' job is closed with the preview when it was left hidden.
''' </summary>
Public Class ReportPreviewBase
    Inherits System.Windows.Forms.Form

    Friend WithEvents arView As GrapeCity.ActiveReports.Viewer.Win.Viewer
    Protected WithEvents Indicator As ProcessIndicatorControl
    ''' <summary>
    ''' Runs the reports off the UI thread; its completion event returns on the UI thread to fill
    ''' the viewer.
    ''' </summary>
    Protected WithEvents RenderReportBackgroundThreadWorker As BackgroundWorker
    Protected Property RenderReportProgressMessage As String = "Rendering report..."
    Protected Property GetDataProgressMessage As String = "Fetching report data..."
    ''' <summary>The reports to run and show, in order.</summary>
    Protected Property Reports As List(Of SectionReport)
    ''' <summary>
    ''' Nothing when no criteria form was given; OnFormClosed then closes nothing.
    ''' </summary>
    Private ReadOnly _criteriaForm As Form

    ''' <summary>
    ''' With no indicator, OnShown starts nothing, so the data-then-render chain does not run by
    ''' itself.
    ''' </summary>
    Public Sub New()
        arView = New GrapeCity.ActiveReports.Viewer.Win.Viewer With {.Dock = DockStyle.Fill, .Name = "arView"}
        Controls.Add(arView)
        RenderReportBackgroundThreadWorker = New BackgroundWorker
    End Sub

    Public Sub New(ByVal criteriaForm As Form)
        Me.New()
        _criteriaForm = criteriaForm
    End Sub

    ''' <summary>
    ''' With an indicator the viewer stays hidden until the rendered pages are added.
    ''' </summary>
    Public Sub New(ByVal indicator As ProcessIndicatorControl,
                   ByVal criteriaForm As Form,
                   Optional ByVal getDataProgressMessage As String = "Fetching report data...",
                   Optional ByVal renderReportProgressMessage As String = "Rendering report...")
        Me.New(criteriaForm)
        Me.GetDataProgressMessage = getDataProgressMessage
        Me.RenderReportProgressMessage = renderReportProgressMessage
        Me.Indicator = indicator
        If indicator IsNot Nothing Then
            arView.Visible = False
            ' With no anchors the indicator keeps its relative place when the window resizes, so
            ' once centred in OnShown it stays near the centre.
            indicator.Anchor = AnchorStyles.None
            Controls.Add(indicator)
            indicator.BringToFront()
        End If
    End Sub

    Public Sub New(ByVal indicator As ProcessIndicatorControl,
                   ByVal report As SectionReport,
                   ByVal criteriaForm As Form,
                   Optional ByVal getDataProgressMessage As String = "Fetching report data...",
                   Optional ByVal renderReportProgressMessage As String = "Rendering report...")
        Me.New(indicator, criteriaForm, getDataProgressMessage, renderReportProgressMessage)
        ' A Nothing report leaves Reports Nothing, and the render step then runs no report.
        If report IsNot Nothing Then Reports = New List(Of SectionReport) From {report}
    End Sub

    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        MyBase.OnShown(e)
        If Indicator IsNot Nothing Then
            ' Centres the indicator, clamped at 0 for a window smaller than it: a client width of
            ' 800 and an indicator of 300 give x = 250.
            Indicator.Location = New Point(Math.Max(0, (ClientSize.Width - Indicator.Width) \ 2), Math.Max(0, (ClientSize.Height - Indicator.Height) \ 2))
            Indicator.lblStatus.Text = GetDataProgressMessage
            ' Starting the indicator's job comes first; its ProcessFinished event then starts
            ' rendering.
            Indicator.Start()
        End If
    End Sub

    Private Sub Indicator_ProcessFinished(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles Indicator.ProcessFinished
        _HandleIndicatorProcessFinished(sender, e)
    End Sub

    ''' <summary>The data job has ended: render the reports.</summary>
    Protected Overridable Sub _HandleIndicatorProcessFinished(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
        ' Overrides may replace this step, but the render worker runs only if they start it.
        Indicator.lblStatus.Text = RenderReportProgressMessage
        RenderReportBackgroundThreadWorker.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Reports run one after another in list order; an exception here ends the work and arrives as
    ''' e.Error.
    ''' </summary>
    Private Sub RenderReportBackgroundThreadWorker_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles RenderReportBackgroundThreadWorker.DoWork
        If Reports Is Nothing Then Return
        For Each rpt In Reports
            rpt.Run()
        Next
    End Sub

    Private Sub RenderReportBackgroundThreadWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles RenderReportBackgroundThreadWorker.RunWorkerCompleted
        ' On a failure the message replaces the status text, and the viewer stays hidden with the
        ' indicator showing.
        If e.Error IsNot Nothing Then
            Indicator.lblStatus.Text = e.Error.Message
            Return
        End If
        _RunAndAppendReportsAsyncFinished(sender, e)
    End Sub

    ''' <summary>The reports have run: show their pages.</summary>
    Protected Overridable Sub _RunAndAppendReportsAsyncFinished(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
        If Reports IsNot Nothing Then
            For Each rpt In Reports
                ' Every report's pages are appended in order to one viewer document, so several
                ' reports show as one run of pages.
                arView.Document.Pages.AddRange(rpt.Document.Pages)
            Next
        End If
        arView.Document = arView.Document
        arView.Visible = True
        Indicator.Visible = False
    End Sub

    Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
        MyBase.OnFormClosed(e)
        ' The criteria form is closed only if it still exists and is hidden; a visible one stays
        ' open for another run.
        If _criteriaForm IsNot Nothing AndAlso Not _criteriaForm.IsDisposed AndAlso Not _criteriaForm.Visible Then _criteriaForm.Close()
    End Sub
End Class
End Namespace
