' Private helpers of the data-integration processor: one writes a plain-text summary of a
' township/range import, others derive a record date, read numeric and path options, and pick a
' machine name. The remaining helpers set up deferred creation of the data-access objects. All of
' them read instance state filled elsewhere: _wizardData supplies the step-2 choice and page-1
' settings, StartTime stamps the report name, and _connectionString picks which constructor each
' data-access object gets. _InitializeDals must run before any of the lazy data-access fields are
' read.
Imports System.Data.SqlTypes
Imports System.Text.RegularExpressions
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Diagnostics.Exception
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Extensions
Imports BrateNo.Common.Objects
Imports BrateNo.Common.POCO.Common
Imports BrateNo.Common.POCO.DataIntegrationWizard
Imports BrateNo.Data.Enums
Imports BrateNo.DataAccess.DAL
Imports DocuSecurityUtility

''' <summary>
''' Irregular process for pulling together logic from the tasks of Document Management > Receipt or Document > Document Entry
''' </summary>
Partial Public Class DataIntegrationProcessor

#Region "Fields"
#End Region

#Region "Exposed Properties"
#Region "CBP"
#End Region
#End Region

#Region "Private Properties"
#End Region

#Region "Methods"

#Region "Private Methods"
    ''' <summary>
    ''' Builds the summary report for the current step-2 choice and writes it to the output folder.
    ''' In validating mode the wording switches to the conditional, so a dry run and a real run give
    ''' comparable reports.
    ''' </summary>
    Private Sub _WriteImportTRSMainResults(args As DataIntegrationWizardDataArgs, results As DataIntegrationWorkerImportTRSResults)
        ' Nothing is written when there are no results or no wizard data. args itself is not
        ' checked here.
        If results Is Nothing OrElse _wizardData Is Nothing Then Return
        ' Both file names end in a fourteen-digit timestamp from StartTime, so runs started in
        ' different seconds do not overwrite each other. Under any other step-2 choice the name
        ' stays empty.
        Dim path As String = String.Empty
        If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeImportFile Then
            path = $"trs_import_analyze_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
        ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateTownship Then
            path = $"trs_import_create_{If(args.IsValidating, "validate_", String.Empty)}summary_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
        End If
        Dim filePath As String = IO.Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, path)
        Dim strBuilder As New Text.StringBuilder
        ' The review text is reused with every tag removed by a non-greedy match, so
        ' "<b>Title</b>" becomes "Title" rather than losing everything between the first "<" and
        ' the last ">".
        Dim txt As String = Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty)
        strBuilder.AppendLine(txt)
        ' Counts use the "N0" format, which adds group separators and no decimals; under an
        ' English culture 12345 prints as "12,345".
        If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeImportFile Then
            strBuilder.AppendLine($"Number of records in source file: {results.RecordCount.ToString("N0")}")
            strBuilder.AppendLine($"Number of trs records found in source files: {results.TRSRecords.Count.ToString("N0")}")
            strBuilder.AppendLine($"Number of trs records found in MelriBex  (TRS ID or Township, TwpDir, Range, Range Dir based on mapping): {results.TRSRecords.Where(Function(item) item.WasFoundInSystemOrSource).Count.ToString("N0")}")
            strBuilder.AppendLine($"Number of trs records not found in MelriBex (City ID or Name & CityId depending on mapping): {results.TRSRecords.Where(Function(item) Not item.WasFoundInSystemOrSource).Count.ToString("N0")}")
            strBuilder.AppendLine($"Number of lines duplicated in the source file: {results.DuplicateLines.Count.ToString("N0")}")
            ' Lines whose field count differs from the first row are reported as one figure: 2
            ' lines with extra fields and 3 with missing fields print as 5.
            strBuilder.AppendLine($"Number of lines with incorrect field counts (does not match 1st row): {(results.LinesWithExtraFields.Count + results.LinesWithMissingFields.Count).ToString("N0")}")
            strBuilder.AppendLine($"Number of trs records where data {If(args.IsValidating, "would be", "was")} truncated: {results.TruncatedFields.Count.ToString("N0")}")
        ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateTownship Then
            ' The create report repeats the source counts, then splits the records by
            ' WasOrWillBeAdded into created and not created.
            strBuilder.AppendLine($"Number of records in source file: {results.RecordCount.ToString("N0")}")
            strBuilder.AppendLine($"Number of trs records found in source files: {results.TRSRecords.Count.ToString("N0")}")
            strBuilder.AppendLine($"Number of lines duplicated in the source file: {results.DuplicateLines.Count.ToString("N0")}")
            strBuilder.AppendLine($"Number of lines with incorrect field counts (does not match 1st row): {(results.LinesWithExtraFields.Count + results.LinesWithMissingFields.Count).ToString("N0")}")
            strBuilder.AppendLine($"Number of trs records where data {If(args.IsValidating, "would be ", "was")} truncated: {results.TruncatedFields.Count.ToString("N0")}")
            strBuilder.AppendLine($"Number of trs records recordsies {If(args.IsValidating, "that would be ", String.Empty)}created: {results.TRSRecords.Where(Function(item) item.WasOrWillBeAdded).Count.ToString("N0")}")
            strBuilder.AppendLine($"Number of trs records {If(args.IsValidating, "that would not be ", "not ")}created: {results.TRSRecords.Where(Function(item) Not item.WasOrWillBeAdded).Count.ToString("N0")}")

            ' These indented lines break down the not-created group. Conversion errors only count
            ' records that were not found and are flagged DataTypeValidationError; records already
            ' present are those with WasFoundInSystemOrSource set.
            strBuilder.AppendLine($"     Number of trs records with data conversion errors: {results.TRSRecords.Where(Function(item) Not item.WasFoundInSystemOrSource AndAlso item.DataTypeValidationError).Count.ToString("N0")}")
            strBuilder.AppendLine($"     Number of trs records already in system: {results.TRSRecords.Where(Function(item) item.WasFoundInSystemOrSource).Count.ToString("N0")}")
        End If
        ' The report is assembled in memory and written in a single call at the end.
        _WriteAllTextToFile(strBuilder.ToString, filePath)
    End Sub

    ''' <summary>
    ''' Joins the date part of DefaultRecordDate with the time-of-day part of DefaultRecordTime. A
    ''' date of 5 March with a time of 14:30:00 gives 5 March at 14:30:00.
    ''' </summary>
    Private Function _GetRecordDate() As Date
        Dim recordDate As Date
        ' A missing date, or one equal to Date.MinValue, falls through to the SQL fallback.
        If _wizardData.SharedSettingsPage1.DefaultRecordDate.HasValue AndAlso _wizardData.SharedSettingsPage1.DefaultRecordDate.Value > Date.MinValue Then
            recordDate = New Date(_wizardData.SharedSettingsPage1.DefaultRecordDate.Value.Year,
                                  _wizardData.SharedSettingsPage1.DefaultRecordDate.Value.Month,
                                  _wizardData.SharedSettingsPage1.DefaultRecordDate.Value.Day,
                                  _wizardData.SharedSettingsPage1.DefaultRecordTime.Hour,
                                  _wizardData.SharedSettingsPage1.DefaultRecordTime.Minute,
                                  _wizardData.SharedSettingsPage1.DefaultRecordTime.Second,
                                  _wizardData.SharedSettingsPage1.DefaultRecordTime.Millisecond)
        Else
            ' SqlDateTime.MinValue is the smallest value SQL Server's datetime type accepts, so
            ' the fallback can still be stored in such a column, unlike Date.MinValue.
            Dim min = SqlDateTime.MinValue
            recordDate = min.Value
        End If
        Return recordDate
    End Function

    ''' <summary>
    ''' Reads three option values through OptionsDal on the configured connection and stores them in
    ''' instance properties.
    ''' </summary>
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.CodeSimplification)>
    Private Sub _GetOptions()
        Dim optionsDal As New OptionsDal(_connectionString)
        Dim minTRSTwpDigitsOption As String = optionsDal.GetOptionValue(New OptionCriteria("max_twp_digits"))
        Dim minTRSRgeDigitsOption As String = optionsDal.GetOptionValue(New OptionCriteria("max_rge_digits"))
        ' Any text that IsNumeric rejects, including an empty value, becomes 0. Numeric text goes
        ' through CInt, so "2.6" becomes 3.
        MinimumTownshipDigits = If(IsNumeric(minTRSTwpDigitsOption), CInt(minTRSTwpDigitsOption), 0)
        MinimumRangeDigits = If(IsNumeric(minTRSRgeDigitsOption), CInt(minTRSRgeDigitsOption), 0)
        ' Trailing backslashes are stripped so callers can append their own separator. "C:\res\\"
        ' becomes "C:\res".
        ResourcePath = optionsDal.GetOptionValue(New OptionCriteria("resource_path")).TrimEnd("\"c)
    End Sub

    ''' <summary>
    ''' Prefers the CLIENTNAME environment variable and otherwise falls back to the local machine
    ''' name.
    ''' </summary>
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.ExternalResources)>
    Private Function _GetMachineName() As String
        Dim machineName As String

        Try
            ' GetEnvironmentVariable returns Nothing when the variable is unset, and VB's "="
            ' treats Nothing as equal to "", so the check below still falls back.
            machineName = Environment.GetEnvironmentVariable("CLIENTNAME")

            If machineName = "Console" Then machineName = "" 'Or you could return the error
        Catch ex As Exception
            machineName = ""
        End Try

        If machineName = "" Then
            machineName = Environment.MachineName
        End If

        Return machineName
    End Function

    ''' <summary>
    ''' Wraps each data-access object in a Lazy so none is built until its Value is first read. The
    ''' factories read _connectionString at that moment, so a connection string set after this call
    ''' but before first use is still picked up.
    ''' </summary>
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.CodeSimplification)>
    Private Sub _InitializeDals()
        _documentDal = New Lazy(Of DocumentDal)(Function() _LoadDocumentDal())
        _imageDal = New Lazy(Of ImageDal)(Function() _LoadImageDal())
        _utilitiesDal = New Lazy(Of UtilitiesDal)(Function() _LoadUtilitiesDal)
        _legalsDal = New Lazy(Of LegalsDal)(Function() _LoadLegalsDal)
        _instrumentDal = New Lazy(Of InstrumentDal)(Function() _LoadInstrumentDal)
        _customerDal = New Lazy(Of CustomerDal)(Function() _LoadCustomerDal)
        _receiptDal = New Lazy(Of ReceiptDal)(Function() _LoadReceiptDal)
    End Sub

    ''' <summary>
    ''' A blank or whitespace-only connection string selects the parameterless constructor;
    ''' otherwise the string is passed through. The other loaders below follow the same rule.
    ''' </summary>
    Private Function _LoadReceiptDal() As ReceiptDal
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New ReceiptDal()
        Else
            Return New ReceiptDal(_connectionString)
        End If
    End Function

    Private Function _LoadCustomerDal() As CustomerDal
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New CustomerDal()
        Else
            Return New CustomerDal(_connectionString)
        End If
    End Function

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.CodeSimplification)>
    Private Function _LoadDocumentDal() As DocumentDal
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New DocumentDal()
        Else
            Return New DocumentDal(_connectionString)
        End If
    End Function

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.CodeSimplification)>
    Private Function _LoadImageDal() As ImageDal
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New ImageDal()
        Else
            Return New ImageDal(_connectionString)
        End If
    End Function

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.CodeSimplification)>
    Private Function _LoadInstrumentDal() As InstrumentDal
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New InstrumentDal()
        Else
            Return New InstrumentDal(_connectionString)
        End If
    End Function

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.CodeSimplification)>
    Private Function _LoadLegalsDal() As LegalsDal
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New LegalsDal()
        Else
            Return New LegalsDal(_connectionString)
        End If
    End Function

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.CodeSimplification)>
    Private Function _LoadUtilitiesDal() As UtilitiesDal
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New UtilitiesDal()
        Else
            Return New UtilitiesDal(_connectionString)
        End If
    End Function

#End Region
#End Region
End Class
