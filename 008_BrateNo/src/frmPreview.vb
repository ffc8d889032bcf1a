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
End Class
End Namespace
