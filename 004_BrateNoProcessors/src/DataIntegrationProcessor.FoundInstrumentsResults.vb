' Builds plain-text report files from the results of an instrument import run and writes them into
' the output folder held in the shared wizard settings. Each writer does the same steps: check the
' wizard state and results, build a file name stamped with StartTime, put a header with its markup
' tags stripped at the top, append counts and per-instrument lines, then pass the text to
' _WriteAllTextToFile. The main writer switches its content on the Step 2 choice (analyze versus
' create) and on whether the run is only validating. The other two writers each report one problem
' on its own: missing instrument codes or book type ids that do not exist.
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports BrateNo.Common
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.POCO
Imports BrateNo.Common.Enums

Partial Public Class DataIntegrationProcessor

#Region "Import Instruments"

#Region "Writing Output Files For Analyze Functions"

    ''' <summary>
    ''' Writes one report only when at least one instrument qualifies for the current Step 2 choice;
    ''' otherwise it creates no file at all.
    ''' </summary>
    Private Sub _WriteImportInstrumentsFoundInstrumentsResults(args As DataIntegrationWizardDataArgs, results As POCO.DataIntegrationWizard.DataIntegrationWorkerImportInstrumentResults)
        ' With no wizard state there is no Step 2 choice or output folder to use, so nothing is
        ' written.
        If _wizardData Is Nothing OrElse results Is Nothing Then
            Exit Sub
        End If

        ' AndAlso binds tighter than OrElse, so this reads as (analyze and found) or (create and
        ' not added). An instrument counts as found in the system or source in analyze mode, and
        ' as not added in create mode.
        If results.Instruments.Any(
                        Function(item As POCO.DataIntegrationWizard.DataIntegrationWizardImportedInstrument) _
                            _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeInstrumentImport AndAlso
                            item.WasFoundInSystemOrSource OrElse
                        _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateInstruments AndAlso Not item.WasOrWillBeAdded) Then

            ' The Any check above passes only for the two choices handled below, so the name is
            ' always replaced before it is used.
            Dim outputFileName = String.Empty

            If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeInstrumentImport Then
                ' The stamp is 14 digits (year, month, day, hour, minute, second), so reports from
                ' separate runs get separate file names.
                outputFileName = $"{"instrument_import_validate_instruments_found"}_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
            ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateInstruments Then
                ' In create mode, a validating run and a real run give different file name
                ' prefixes, so a trial report does not replace a real one.
                outputFileName =
                    $"{If(args.IsValidating, "instrument_import_create_validate_instruments_not_created", "instruments_import_create_instruments_not_created")}_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
            End If
            Dim outputFile = Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, outputFileName)

            Dim sb As New StringBuilder()
            ' The lazy pattern strips each tag on its own, so "<b>Title</b>" becomes "Title" and
            ' the text between tags stays.
            Dim header = Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty)
            sb.AppendLine(header)

            If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeInstrumentImport Then
                ' "N0" adds group separators by the current culture, so a count of 1234 prints as
                ' "1,234" under en-US.
                sb.AppendLine(
                    $"Number of instruments found in MelriBex (ID or Code depending on mapping): {results.Instruments.Where(Function(item As POCO.DataIntegrationWizard.DataIntegrationWizardImportedInstrument) item.WasFoundInSystemOrSource).Count.ToString("N0")}")
                sb.AppendLine()

                For Each i As POCO.DataIntegrationWizard.DataIntegrationWizardImportedInstrument In results.Instruments.Where(
                    Function(s As POCO.DataIntegrationWizard.DataIntegrationWizardImportedInstrument) s.WasFoundInSystemOrSource).ToList()
                    sb.AppendLine($"     {i.InstrumentName} - ID: {i.InstrumentId} Code: {i.InstrumentCode}")
                Next
            ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateInstruments Then
                ' The wording changes with validation: "that would not be created" for a trial run
                ' and "not created" for a real one.
                sb.AppendLine(
                    $"Number of Instruments {If(args.IsValidating, "that would not be ", "not ")}created: {results.Instruments.Where(Function(item As POCO.DataIntegrationWizard.DataIntegrationWizardImportedInstrument) Not item.WasOrWillBeAdded).Count.ToString("N0")}")
                sb.AppendLine()

                ' Instruments found in the system are listed first; each line below starts with
                ' five spaces so it sits under its heading.
                sb.AppendLine(
                    $"   Instruments already in system (ID or Code depending on mapping): {results.Instruments.Where(Function(item As POCO.DataIntegrationWizard.DataIntegrationWizardImportedInstrument) item.WasFoundInSystemOrSource).Count}:")

                For Each i As POCO.DataIntegrationWizard.DataIntegrationWizardImportedInstrument In results.Instruments.Where(
                    Function(s As POCO.DataIntegrationWizard.DataIntegrationWizardImportedInstrument) s.WasFoundInSystemOrSource).ToList()
                    sb.AppendLine($"     {i.InstrumentName} - ID: {i.InstrumentId} Code: {i.InstrumentCode}")
                Next

                sb.AppendLine()
                ' Only instruments that were not added and have a data type validation error are
                ' counted here.
                sb.AppendLine($"   Instruments with data conversion erors {results.Instruments.Where(Function(item As POCO.DataIntegrationWizard.DataIntegrationWizardImportedInstrument) Not item.WasOrWillBeAdded AndAlso item.DataTypeValidationError).Count}:")

                For Each i As POCO.DataIntegrationWizard.DataIntegrationWizardImportedInstrument In results.Instruments.Where(
                    Function(s As POCO.DataIntegrationWizard.DataIntegrationWizardImportedInstrument) Not s.WasOrWillBeAdded AndAlso
                             s.DataTypeValidationError).ToList()
                    sb.AppendLine($"     {i.InstrumentName} - ID: {i.InstrumentId} Code: {i.InstrumentCode}")
                Next

                sb.AppendLine()

                ' The BookType section appears only when some source column is mapped to BookType.
                ' Unmapped columns have a null MappedMelriBexField and are skipped by the null
                ' check.
                If _wizardData.MappedFieldSettings.MappedFields.Where(
                        Function(item As POCO.DataIntegrationWizard.DataIntegrationWizardMappedField) _
                            item.MappedMelriBexField IsNot Nothing AndAlso
                            item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.BookType).Any() Then
                    ' This count covers every instrument with a non-existent book type id, not
                    ' only the ones left out.
                    sb.AppendLine(
                        $"   Instruments with a BookTypeId that does not exist in MelriBex: {results.Instruments.Where(Function(item As POCO.DataIntegrationWizard.DataIntegrationWizardImportedInstrument) item.HasNonExistentBookTypeId).Count.ToString("N0")}")

                    For Each i As POCO.DataIntegrationWizard.DataIntegrationWizardImportedInstrument In results.Instruments.Where(
                        Function(s As POCO.DataIntegrationWizard.DataIntegrationWizardImportedInstrument) s.HasNonExistentBookTypeId).ToList()
                        sb.AppendLine($"     {i.InstrumentName} - ID: {i.InstrumentId} Code: {i.InstrumentCode} BookTypeId: {i.BookTypeId}")
                    Next
                End If

                sb.AppendLine()

                ' The missing-code section is written only when some source column is mapped to
                ' the instrument code field; unmapped columns are skipped by the null check.
                If _wizardData.MappedFieldSettings.MappedFields.Where(
                        Function(item As POCO.DataIntegrationWizard.DataIntegrationWizardMappedField) _
                            item.MappedMelriBexField IsNot Nothing AndAlso
                            item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.InstrumentCode).Any() Then
                    sb.AppendLine($"   Instruments with no instrument code: {results.Instruments.Where(Function(item As POCO.DataIntegrationWizard.DataIntegrationWizardImportedInstrument) item.MissingInstrumentCode).Count.ToString("N0")}")

                    For Each i As POCO.DataIntegrationWizard.DataIntegrationWizardImportedInstrument In results.Instruments.Where(
                        Function(s As POCO.DataIntegrationWizard.DataIntegrationWizardImportedInstrument) s.MissingInstrumentCode).ToList()
                        ' These lines print no code because these instruments have none.
                        sb.AppendLine($"     {i.InstrumentName} - ID: {i.InstrumentId}")
                    Next
                End If
            End If

            ' The whole report is written in one call once all sections are built.
            _WriteAllTextToFile(sb.ToString(), outputFile)
        End If
    End Sub

    ''' <summary>
    ''' Writes the missing instrument code report with no Step 2 check, so the file is written even
    ''' when the count is zero.
    ''' </summary>
    Private Sub _WriteAnalyzeImportInstrumentsMissingInstrumentCodeResults(args As DataIntegrationWizardDataArgs, results As POCO.DataIntegrationWizard.DataIntegrationWorkerImportInstrumentResults)
        If _wizardData Is Nothing OrElse results Is Nothing Then
            Exit Sub
        End If

        ' The name pattern matches the other writers: a fixed prefix, then the StartTime stamp,
        ' then ".txt".
        Dim outputFileName = $"{"instrument_import_analyze_missing_instrument_code"}_{StartTime.ToString("yyyyMMddHHmmss")}.txt"

        Dim outputFile = Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, outputFileName)

        Dim sb As New StringBuilder()
        ' This header is built the same way as in the other writers, so all reports open alike.
        Dim header = Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty)
        sb.AppendLine(header)

        ' The count and the list below use the same filter, so the number matches the lines
        ' listed.
        sb.AppendLine($"Number of Instruments with no Instrument Code: {results.Instruments.Where(Function(s As POCO.DataIntegrationWizard.DataIntegrationWizardImportedInstrument) s.MissingInstrumentCode).Count.ToString("N0")}")
        sb.AppendLine()

        For Each i As POCO.DataIntegrationWizard.DataIntegrationWizardImportedInstrument In results.Instruments.Where(
            Function(s As POCO.DataIntegrationWizard.DataIntegrationWizardImportedInstrument) s.MissingInstrumentCode).ToList()
            sb.AppendLine($"     {i.InstrumentName} - ID: {i.InstrumentId}")
        Next

        _WriteAllTextToFile(sb.ToString(), outputFile)
    End Sub

    ''' <summary>
    ''' Writes the book type report; like the missing-code writer, it checks nothing past null
    ''' wizard state or results.
    ''' </summary>
    Private Sub _WriteAnalyzeImportInstrumentsBookTypeDoesNotExistResults(args As DataIntegrationWizardDataArgs, results As POCO.DataIntegrationWizard.DataIntegrationWorkerImportInstrumentResults)
        If _wizardData Is Nothing OrElse results Is Nothing Then
            Exit Sub
        End If

        Dim outputFileName = $"{"instrument_import_analyze_book_types_that_dont_exist"}_{StartTime.ToString("yyyyMMddHHmmss")}.txt"

        Dim outputFile = Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, outputFileName)

        Dim sb As New StringBuilder()
        Dim header = Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty)
        sb.AppendLine(header)

        sb.AppendLine(
            $"Number of Instruments with a BookTypeId that does not exist in MelriBex: {results.Instruments.Where(Function(s As POCO.DataIntegrationWizard.DataIntegrationWizardImportedInstrument) s.HasNonExistentBookTypeId).Count.ToString("N0")}")
        sb.AppendLine()

        For Each i As POCO.DataIntegrationWizard.DataIntegrationWizardImportedInstrument In results.Instruments.Where(
            Function(s As POCO.DataIntegrationWizard.DataIntegrationWizardImportedInstrument) s.HasNonExistentBookTypeId).ToList()
            ' These fields are split by semicolons, while the book type section of the main report
            ' splits them by spaces only.
            sb.AppendLine($"     {i.InstrumentName} - ID: {i.InstrumentId}; Code: {i.InstrumentCode}; BookTypeId: {i.BookTypeId}")
        Next

        ' The report is saved in the folder from the shared wizard settings, using the name built
        ' above.
        _WriteAllTextToFile(sb.ToString(), outputFile)
    End Sub

#End Region

#End Region

End Class
