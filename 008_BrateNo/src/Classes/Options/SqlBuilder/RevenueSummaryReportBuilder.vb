' Loads revenue summary rows through ReportsService using Criteria and hands them, sorted to suit
' the layout, to whichever of three report classes Report holds. It implements IProgressable, so a
' caller runs it through Start and follows it by ProcessStarting, then either ProcessComplete or
' ProcessFailed. Criteria and Report must both be set first, because GetRevenueAccountData reads
' them.
Imports System.ComponentModel
Imports BrateNo.Classes.Reports

Namespace BrateNo.Classes.Options.SqlBuilder
Public Class RevenueSummaryReportBuilder
    Implements IProgressable

    Public Property Criteria As BrateNo.Common.Reports.Criteria.RevenueSummaryReportCriteria(Of BrateNo.Common.Reports.POCO.RevenueSummaryReportItem)

    Public Property Report As GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Queries the service once, then orders the rows for the report kind: by receipt number, by
    ''' day, or by year then month so the same month of different years stays apart.
    ''' </summary>
    Public Sub GetRevenueAccountData()
        ' The DoWorkEventArgs argument passed to listeners is 100.
        RaiseEvent ProcessStarting(Me, New DoWorkEventArgs(100))
        Dim svc As Services.ReportsService

        svc = New Services.ReportsService(modMain.SqlConnectionString)
        Try
            Dim data = svc.GetRevenueSummaryReportData(Criteria)
            ' The Is comparison matches exact types only, so a subclass of one of these reports
            ' takes no branch.
            If Report.GetType Is GetType(BrateNo.Reports.RevenueSummaryByReceiptReport) Then
                DirectCast(Report, BrateNo.Reports.RevenueSummaryByReceiptReport).ReportData = _
                    (From d In data Order By d.ReceiptNumber Select d).ToList
            ElseIf Report.GetType Is GetType(BrateNo.Reports.RevenueSummaryByDayReport) Then
                DirectCast(Report, BrateNo.Reports.RevenueSummaryByDayReport).ReportData = _
                    (From d In data Order By d.ReceiptDay Select d).ToList
            ElseIf Report.GetType Is GetType(BrateNo.Reports.RevenueSummaryByMonthReport) Then
                DirectCast(Report, BrateNo.Reports.RevenueSummaryByMonthReport).ReportData = _
                    (From d In data Order By d.ReceiptYear, d.ReceiptMonth Select d).ToList
            End If
            ' Completion carries no result, no error and a false cancelled flag.
            RaiseEvent ProcessComplete(Me, New RunWorkerCompletedEventArgs(Nothing, Nothing, False))
        Catch ex As Exception
            ' Any exception from the query or the assignments lands here: the message goes in
            ' Result and the exception in Error, and nothing is rethrown.
            RaiseEvent ProcessFailed(Me, _
                                     New RunWorkerCompletedEventArgs( _
                                         "An error occurred retrieving revenue summary data.", _
                                         ex,
                                         False))
        End Try
    End Sub
#Region " Events "

    Public Event ProcessComplete As EventHandler(Of System.ComponentModel.RunWorkerCompletedEventArgs) _
    Implements IProgressable.ProcessComplete

    Public Event ProcessFailed As EventHandler(Of System.ComponentModel.RunWorkerCompletedEventArgs) _
    Implements IProgressable.ProcessFailed

    Public Event ProcessProgressed As EventHandler(Of System.ComponentModel.ProgressChangedEventArgs) _
    Implements IProgressable.ProcessProgressed

    Public Event ProcessStarting As EventHandler(Of System.ComponentModel.DoWorkEventArgs) _
    Implements IProgressable.ProcessStarting

    Public Event StepFailed As EventHandler(Of System.ComponentModel.RunWorkerCompletedEventArgs) _
    Implements IProgressable.StepFailed

#End Region

#Region " Properties "

    Public ReadOnly Property Span() As Integer Implements IProgressable.Span
        Get
        End Get
    End Property

#End Region

#Region " Methods "

    ''' <summary>
    ''' Runs the fetch synchronously, so the events it raises fire before Start returns.
    ''' </summary>
    Public Sub Start() Implements IProgressable.Start
        GetRevenueAccountData()
    End Sub

#End Region

#Region " Functions "

    Public ReadOnly Property Title() As String Implements IProgressable.Title
        Get
            Return "Revenue Summary"
        End Get
    End Property

#End Region

End Class

End Namespace
