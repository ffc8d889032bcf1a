Imports GrapeCity.ActiveReports

Namespace BrateNo
''' <summary>
''' The report preview: callers run a report and hand its document to arView, or hand over a data
''' job and a report for the window to run.
''' </summary>
Public Class frmPreview
    Inherits BrateNo.Forms.Core.ReportPreviewBase

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal criteriaForm As Form)
        MyBase.New(criteriaForm)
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

    ''' <summary>
    ''' Runs the report and shows it under the title as a window of the criteria form's owner, the
    ''' main window that hosts the previews; the criteria form closes.
    ''' </summary>
    Public Shared Sub ShowReport(ByVal criteriaForm As Form, ByVal title As String, ByVal report As SectionReport)
        report.Run()
        Dim preview As New frmPreview(criteriaForm) With {.Text = title, .MdiParent = criteriaForm.Owner}
        preview.arView.Document = report.Document
        preview.Show()
        criteriaForm.Close()
    End Sub

    ''' <summary>As ShowReport, the reports run in turn and their pages shown one after another.</summary>
    Public Shared Sub ShowReports(ByVal criteriaForm As Form, ByVal title As String, ByVal reports As IEnumerable(Of SectionReport))
        Dim preview As New frmPreview(criteriaForm) With {.Text = title, .MdiParent = criteriaForm.Owner}
        For Each report In reports
            report.Run()
            preview.arView.Document.Pages.AddRange(report.Document.Pages)
        Next
        preview.arView.Document = preview.arView.Document
        preview.Show()
        criteriaForm.Close()
    End Sub
End Class
End Namespace
