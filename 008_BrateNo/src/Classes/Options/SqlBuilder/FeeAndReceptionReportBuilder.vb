' Loads fee and reception report data from a reports service using the stored criteria, and binds
' the result to an ActiveReports section report. Start runs the whole load synchronously: it
' raises ProcessStarting, one ProcessProgressed, then calls the service. The Finally block then
' assigns the report's data source and data and raises ProcessComplete. That block runs even after
' an error, so on failure ProcessFailed and an error progress message come first, and the report
' receives a newly constructed FeeAndReceptionReportData.
Imports System.ComponentModel
Imports BrateNo.Common.Reports.Criteria
Imports BrateNo.Common.Reports.Interfaces
Imports BrateNo.Common.Reports.POCO

Namespace BrateNo.Classes.Options.SqlBuilder
 Public Class FeeAndReceptionReportBuilder
	Implements IProgressable

	Private ReadOnly _criteria As FeeAndReceptionReportCriteria(Of FeeAndReceptionReportIntermediateItem)
	Private ReadOnly _report As IFeeAndReceptionReport

	Event ProcessFailed As EventHandler(Of System.ComponentModel.RunWorkerCompletedEventArgs) Implements IProgressable.ProcessFailed
	Event ProcessProgressed As EventHandler(Of System.ComponentModel.ProgressChangedEventArgs) Implements IProgressable.ProcessProgressed
	ReadOnly Property Span As Integer Implements IProgressable.Span
		Get
		End Get
	End Property
	Event StepFailed As EventHandler(Of System.ComponentModel.RunWorkerCompletedEventArgs) Implements IProgressable.StepFailed
	ReadOnly Property Title As String Implements IProgressable.Title
		Get
			Return "Fee and Reception Report"
		End Get
	End Property
	Event ProcessComplete As EventHandler(Of System.ComponentModel.RunWorkerCompletedEventArgs) Implements IProgressable.ProcessComplete
	Event ProcessStarting As EventHandler(Of System.ComponentModel.DoWorkEventArgs) Implements IProgressable.ProcessStarting


	Public Sub New(ByVal criteria As FeeAndReceptionReportCriteria(Of FeeAndReceptionReportIntermediateItem), ByVal report As GrapeCity.ActiveReports.SectionReport)
		_criteria = criteria
		' DirectCast throws here if the section report does not implement IFeeAndReceptionReport,
		' so a wrong report type fails at construction rather than when the data is bound.
		_report = DirectCast(report, IFeeAndReceptionReport)
	End Sub

	Private Sub _GetReportData()
		RaiseEvent ProcessStarting(Me, New DoWorkEventArgs(100))
		' Created up front so the Finally block has an object to bind even when the service call
		' throws.
		Dim Results As New FeeAndReceptionReportData
		Try
			Const Index As Integer = 1
			RaiseEvent ProcessProgressed(Me, New ProgressChangedEventArgs(0, "Processing Fee & Reception Report " & Index))

			Dim Service As New Services.ReportsService(SqlConnectionString)
			Results = Service.GetFeeAndReceptionReportData(_criteria)


		Catch ex As Exception
			RaiseEvent ProcessFailed(Me, New RunWorkerCompletedEventArgs(String.Format("An Error occured with {0}", 0.ToString), ex, False))
			RaiseEvent ProcessProgressed(Me, New ProgressChangedEventArgs(0, String.Format("An Error occurred on item {0}", 0)))
		Finally

			' Runs on both success and failure, so the report is always bound and ProcessComplete
			' is always raised, including after ProcessFailed.
			_report.ReportDataSource = Results.Documents
			_report.ReportData = Results
			RaiseEvent ProcessComplete(Me, New RunWorkerCompletedEventArgs(Nothing, Nothing, False))
		End Try
	End Sub


	''' <summary>
	''' Blocks until loading finishes, and every event handler runs on the caller's thread.
	''' </summary>
	Public Sub Start() Implements IProgressable.Start
		_GetReportData()
	End Sub

 End Class
End Namespace
