' Loads birth and death records through the reports service and binds them to an ActiveReports
' section report, reporting progress through the IProgressable events. Start runs the whole load
' on the calling thread, raising ProcessStarting, one progress step and then ProcessComplete. On
' failure it raises ProcessFailed and an error progress message, yet ProcessComplete still follows
' and the report receives an empty list.
Imports BrateNo.Common.Reports.POCO
Imports BrateNo.Common.ReportCriteriaForms

Namespace BrateNo.Classes.Options.SqlBuilder
    ''' <summary>
    ''' Builder that implements the IProgressable interface and creates a dataset from
    ''' the BirthDeathRecordsReportCriteria.
    ''' </summary>
    Public Class BirthDeathRecordsReportBuilder
        Implements IProgressable
        Private ReadOnly _criteria As BirthDeathRecordsReportCriteria
        Private ReadOnly _report As Reports.BirthDeathRecordsReport

        ''' <summary>
        ''' The report must really be a BirthDeathRecordsReport, or the CType cast throws
        ''' InvalidCastException when the builder is constructed.
        ''' </summary>
        Public Sub New(criteria As BirthDeathRecordsReportCriteria, report As GrapeCity.ActiveReports.SectionReport)
            _criteria = criteria
            _report = CType(report, Reports.BirthDeathRecordsReport)
        End Sub

        Private Sub _GetReportData()
            RaiseEvent ProcessStarting(Me, New System.ComponentModel.DoWorkEventArgs(100))
            Dim dataset As New List(Of BirthDeathRecordsData)
            Try
                RaiseEvent ProcessProgressed(Me, New System.ComponentModel.ProgressChangedEventArgs(0, "Processing Birth & Death Records Report " & 1))

                Dim svc = New Services.ReportsService(SqlConnectionString)

                dataset = svc.GetBirthDeathRecords(_criteria)
            Catch ex As Exception
                ' The message string goes in as the Result and the exception as Error. Item 0 is
                ' reported because there is only a single load step.
                RaiseEvent ProcessFailed(Me, New System.ComponentModel.RunWorkerCompletedEventArgs(String.Format("An Error occured with {0}", 0.ToString), ex, False))
                RaiseEvent ProcessProgressed(Me, New System.ComponentModel.ProgressChangedEventArgs(0, String.Format("An Error occurred on item {0}", 0)))
            Finally
                ' Finally runs on both success and failure, so the report always gets a data
                ' source: the service result, or the empty list created before the Try if the call
                ' threw.
                _report.DataSource = dataset
                RaiseEvent ProcessComplete(Me, New System.ComponentModel.RunWorkerCompletedEventArgs(Nothing, Nothing, False))
            End Try
        End Sub

        Public Event ProcessFailed As EventHandler(Of System.ComponentModel.RunWorkerCompletedEventArgs) Implements IProgressable.ProcessFailed
        Public Event ProcessProgressed As EventHandler(Of System.ComponentModel.ProgressChangedEventArgs) Implements IProgressable.ProcessProgressed
        Public Event StepFailed As EventHandler(Of System.ComponentModel.RunWorkerCompletedEventArgs) Implements IProgressable.StepFailed
        Public Event ProcessComplete As EventHandler(Of System.ComponentModel.RunWorkerCompletedEventArgs) Implements IProgressable.ProcessComplete
        Public Event ProcessStarting As EventHandler(Of System.ComponentModel.DoWorkEventArgs) Implements IProgressable.ProcessStarting

        Public ReadOnly Property Span As Integer Implements IProgressable.Span
            Get

            End Get
        End Property

        Public ReadOnly Property Title As String Implements IProgressable.Title
            Get
                ' This is read from the criteria each time, so it follows any change to them.
                Return _criteria.GetTitle
            End Get
        End Property

        ''' <summary>
        ''' Blocks until the data is loaded and every event has been raised, so a caller wanting a
        ''' background load must call this on another thread.
        ''' </summary>
        Public Sub Start() Implements IProgressable.Start
            _GetReportData()
        End Sub
    End Class

End Namespace
