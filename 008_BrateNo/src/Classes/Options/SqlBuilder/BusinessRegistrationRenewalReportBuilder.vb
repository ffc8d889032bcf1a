Imports BrateNo.Classes.ReportDesigner.Reports

Namespace BrateNo.Classes.Options.SqlBuilder
    ''' <summary>
    ''' Builder that implements the IProgressable interface and makes the renewal notices of the
    ''' business registrations found: one report per instrument type, in the renewal format that
    ''' instrument type names, over the registrations of that type; the registrations of types with
    ''' no renewal format are listed in one InstTypesWithNoBusRegRenewalReportDefinition.
    ''' </summary>
    Public Class BusinessRegistrationRenewalReportBuilder
        Implements IProgressable
        ''' <summary>
        ''' The registrations to report on, exactly as given to the constructor. The progress count,
        ''' the grouping and Span all read this same list.
        ''' </summary>
        Private ReadOnly _registrations As List(Of BusinessRegistration)

        Public Sub New(registrations As List(Of BusinessRegistration))
            _registrations = registrations
        End Sub

        ''' <summary>
        ''' Builds everything on the calling thread. It ends by raising ProcessComplete with the
        ''' args as its result, or ProcessFailed with the exception, and returns nothing itself.
        ''' </summary>
        Private Sub _GetReportData()
            RaiseEvent ProcessStarting(Me, New System.ComponentModel.DoWorkEventArgs(_registrations.Count))
            Dim args As New RunBusinessRegistrationRenewalNoticesAsyncArgs With {
                .BusinessRegistrationsIncludedInReport = New List(Of BusinessRegistration),
                .ReportsToRun = New List(Of GrapeCity.ActiveReports.SectionReport)}
            ' Registrations whose instrument type yields no report definition. They are gathered
            ' across all groups and listed together after the loop.
            Dim withoutFormat As New List(Of BusinessRegistration)
            ' Any exception in a lookup or report build ends the run with ProcessFailed and a
            ' Nothing result, so the reports already built are dropped. StepFailed is never
            ' raised.
            Try
                Dim instrumentService As New Services.InstrumentService(SqlConnectionString)
                Dim reportsService As New Services.ReportsService(SqlConnectionString)
                Dim stepNumber As Integer = 0
                ' One pass per distinct InstrumentTypeId. For example, types 3, 3 and 7 give two
                ' passes, with messages ending in 1 and 2.
                For Each instrumentGroup In _registrations.GroupBy(Function(registration) registration.InstrumentTypeId)
                    stepNumber += 1
                    ' The percentage stays 0; only the step number in the message advances.
                    RaiseEvent ProcessProgressed(Me, New System.ComponentModel.ProgressChangedEventArgs(0, "Processing Business Registration Renewals " & stepNumber))
                    ' Type 0 skips the lookup and is treated as having no renewal format. A
                    ' definition id of 0 from the service is treated the same way.
                    Dim reportDefinitionId As Integer = If(instrumentGroup.Key = 0, 0, instrumentService.GetReportDefinitionIdForInstrumentTypeAndReportType(instrumentGroup.Key, BrateNo.Common.Enums.ReportTypes.BusinessRegistrationRenewal))
                    If reportDefinitionId = 0 Then
                        withoutFormat.AddRange(instrumentGroup)
                    Else
                        Dim definition As New Classes.ReportDesigner.ReportDefinition()
                        ' Open must come first, because Report, which the next lines name, bind
                        ' and fill, comes from the opened definition.
                        definition.Open(reportDefinitionId, BrateNo.ReportDesigner.ReportTypeEnum.BusinessRegistrationRenewal)
                        definition.Name = "Business Registration Renewal"
                        definition.InjectBindingScript()
                        definition.Report.DataSource = reportsService.GetBusinessRegistrationRenewalReportData(instrumentGroup.Select(Function(registration) registration.BusinessRegistrationID).ToList())
                        args.ReportsToRun.Add(definition.Report)
                        ' Only registrations that got a per-type report are recorded as included;
                        ' those in withoutFormat are not.
                        args.BusinessRegistrationsIncludedInReport.AddRange(instrumentGroup)
                    End If
                Next
                ' The fallback listing goes after every per-type report, and only when some
                ' registration lacked a format.
                If withoutFormat.Any() Then
                    args.ReportsToRun.Add(New BrateNo.Reports.InstTypesWithNoBusRegRenewalReportDefinition With {.DataSource = withoutFormat})
                End If
                ' Empty input still completes, with both lists in the args left empty.
                RaiseEvent ProcessComplete(Me, New System.ComponentModel.RunWorkerCompletedEventArgs(args, Nothing, False))
            Catch ex As Exception
                RaiseEvent ProcessFailed(Me, New System.ComponentModel.RunWorkerCompletedEventArgs(Nothing, ex, False))
            End Try
        End Sub

        Public Event ProcessFailed As EventHandler(Of System.ComponentModel.RunWorkerCompletedEventArgs) Implements IProgressable.ProcessFailed
        Public Event ProcessProgressed As EventHandler(Of System.ComponentModel.ProgressChangedEventArgs) Implements IProgressable.ProcessProgressed
        Public Event StepFailed As EventHandler(Of System.ComponentModel.RunWorkerCompletedEventArgs) Implements IProgressable.StepFailed
        Public Event ProcessComplete As EventHandler(Of System.ComponentModel.RunWorkerCompletedEventArgs) Implements IProgressable.ProcessComplete
        Public Event ProcessStarting As EventHandler(Of System.ComponentModel.DoWorkEventArgs) Implements IProgressable.ProcessStarting

        Public ReadOnly Property Span As Integer Implements IProgressable.Span
            Get
                ' Counts registrations, although progress messages advance once per
                ' instrument-type group.
                Return _registrations.Count
            End Get
        End Property

        Public ReadOnly Property Title As String Implements IProgressable.Title
            Get
                Return "Business Registration Renewals"
            End Get
        End Property

        Public Sub Start() Implements IProgressable.Start
            ' Runs synchronously, so every event, including completion or failure, fires before
            ' Start returns.
            _GetReportData()
        End Sub
    End Class

End Namespace
