Imports BrateNo.Classes.ReportDesigner.Reports

Namespace BrateNo.Classes.Options.SqlBuilder
    ''' <summary>
    ''' Builder that implements the IProgressable interface and makes the renewal notices of the
    ''' concealed pistol licences found: one report per instrument type, in the renewal format that
    ''' instrument type names, over the licences of that type; the licences of types with no
    ''' renewal format are listed in one InstrumentTypesNotAssociatedWithCPLRenewalReportDefinition.
    ''' </summary>
    Public Class CPLRenewalReportBuilder
        Implements IProgressable
        ''' <summary>
        ''' The licences to report on, as passed in. Span, the start count and the grouping by
        ''' instrument type all use this list.
        ''' </summary>
        Private ReadOnly _licenses As List(Of ConcealedPistolLicense)

        Public Sub New(licenses As List(Of ConcealedPistolLicense))
            _licenses = licenses
        End Sub

        ''' <summary>
        ''' Does the whole build inline. The outcome reaches callers only through events:
        ''' ProcessComplete carries the RunCPLNoticesAsyncArgs, and ProcessFailed carries the
        ''' exception.
        ''' </summary>
        Private Sub _GetReportData()
            RaiseEvent ProcessStarting(Me, New System.ComponentModel.DoWorkEventArgs(_licenses.Count))
            Dim args As New RunCPLNoticesAsyncArgs With {
                .ConcealedPistolLicensesIncludedInReport = New List(Of ConcealedPistolLicense),
                .ReportsToRun = New List(Of GrapeCity.ActiveReports.SectionReport)}
            ' Licences of instrument types with no CPL renewal definition. After all groups are
            ' processed, they make up one extra listing report.
            Dim withoutFormat As New List(Of ConcealedPistolLicense)
            ' A failure at any group ends the run with ProcessFailed and no partial result. No
            ' per-step StepFailed is raised.
            Try
                Dim instrumentService As New Services.InstrumentService(SqlConnectionString)
                Dim reportsService As New Services.ReportsService(SqlConnectionString)
                Dim stepNumber As Integer = 0
                ' Each distinct InstrumentTypeId is one step. For example, licences of types 2, 5
                ' and 5 give steps 1 and 2.
                For Each instrumentGroup In _licenses.GroupBy(Function(license) license.InstrumentTypeId)
                    stepNumber += 1
                    ' Progress is reported as a message only; the percentage is always 0.
                    RaiseEvent ProcessProgressed(Me, New System.ComponentModel.ProgressChangedEventArgs(0, "Processing Pistol License Renewals " & stepNumber))
                    ' An instrument type of 0 never queries the service and falls into
                    ' withoutFormat. So does a returned definition id of 0.
                    Dim reportDefinitionId As Integer = If(instrumentGroup.Key = 0, 0, instrumentService.GetReportDefinitionIdForInstrumentTypeAndReportType(instrumentGroup.Key, BrateNo.Common.Enums.ReportTypes.ConcealedPistolLicenseRenewal))
                    If reportDefinitionId = 0 Then
                        withoutFormat.AddRange(instrumentGroup)
                    Else
                        Dim definition As New Classes.ReportDesigner.ReportDefinition()
                        ' The definition has to be opened before the name, binding script and data
                        ' source are applied to its Report.
                        definition.Open(reportDefinitionId, BrateNo.ReportDesigner.ReportTypeEnum.ConcealedPistolLicenseRenewal)
                        definition.Name = "Pistol License Renewal"
                        definition.InjectBindingScript()
                        ' Report data is fetched by the licence ids of this group only.
                        definition.Report.DataSource = reportsService.GetCPLRenewalReportData(instrumentGroup.Select(Function(license) license.ConcealedPistolLicenseId).ToList())
                        args.ReportsToRun.Add(definition.Report)
                        ' Licences that fell into withoutFormat are never added to this included
                        ' list.
                        args.ConcealedPistolLicensesIncludedInReport.AddRange(instrumentGroup)
                    End If
                Next
                If withoutFormat.Any() Then
                    ' Added only if some licence lacked a format, and always after the per-type
                    ' reports.
                    args.ReportsToRun.Add(New BrateNo.Reports.InstrumentTypesNotAssociatedWithCPLRenewalReportDefinition With {.DataSource = withoutFormat})
                End If
                ' With no licences, this still fires, carrying empty report and licence lists.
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
                ' Measured in licences, while progress steps are per instrument-type group.
                Return _licenses.Count
            End Get
        End Property

        Public ReadOnly Property Title As String Implements IProgressable.Title
            Get
                Return "Pistol License Renewals"
            End Get
        End Property

        Public Sub Start() Implements IProgressable.Start
            ' Synchronous: all events have fired by the time Start returns.
            _GetReportData()
        End Sub
    End Class

End Namespace
