' Writes a plain-text report of the invalid instruments found when the data integration wizard
' reads a file. The sub picks a file name from the wizard's step choices and the validating flag,
' then builds the text: the review header with tags removed, summary counts, a sorted list of
' invalid instruments and a list of documents that lack a valid instrument. Non-analyze runs also
' get lists of the instruments added and not added. It reads the shared _wizardData and StartTime
' and passes the finished text to _WriteAllTextToFile.
#Region " Imports "

Imports Atalasoft.Imaging
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Constants
Imports BrateNo.Common.Converters
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.DataIntegrationWizard
Imports BrateNo.DataAccess

#End Region

Partial Public Class DataIntegrationProcessor

#Region " Properties "

#End Region
#Region " Private Methods "

    ''' <summary>
    ''' Returns without writing anything when the wizard data or the read results are missing.
    ''' </summary>
    Private Sub _WriteDataInvalidInstrumentsResults(args As DataIntegrationWizardDataArgs, results As DataIntegrationWorkerReadFileResults)
        If _wizardData Is Nothing OrElse results Is Nothing Then
            Return
        End If

        ' Names follow prefix_timestamp.txt. The prefix encodes the Step2 mode, whether images
        ' were included and, when validating, "validate". A validating update run gives
        ' data_update_validate_invalid_instruments_ followed by the 14-digit stamp.
        Dim fileName = String.Empty
        If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.Analyze Then
            If _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.DataAndImages Then
                ' The yyyyMMddHHmmss stamp makes names sort by start time, so runs that start in
                ' different seconds get different files.
                fileName = String.Format("data_and_images_analyze_invalid_instruments_{0}.txt", StartTime.ToString("yyyyMMddHHmmss"))
            Else
                fileName = String.Format("data_analyze_invalid_instruments_{0}.txt", StartTime.ToString("yyyyMMddHHmmss"))
            End If
        ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.Create Then
            If _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.DataAndImages Then
                fileName = String.Format("{0}_{1}.txt", If(args.IsValidating, "data_and_images_create_validate_invalid_instruments", "data_and_images_create_invalid_instruments"), StartTime.ToString("yyyyMMddHHmmss"))
            ElseIf _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.SelectExistingDataFile OrElse _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.UploadNewDataFile Then
                fileName = String.Format("{0}_{1}.txt", If(args.IsValidating, "data_create_validate_invalid_instruments", "data_create_invalid_instruments"), StartTime.ToString("yyyyMMddHHmmss"))
            End If
        ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.Update Then
            ' Update ignores Step1Choice, so its file name never says whether images were part of
            ' the run.
            fileName = String.Format("{0}_{1}.txt", If(args.IsValidating, "data_update_validate_invalid_instruments", "data_update_invalid_instruments"), StartTime.ToString("yyyyMMddHHmmss"))
        End If

        Dim outputFile = System.IO.Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, fileName)
        Dim lines = New System.Text.StringBuilder
        ' The lazy pattern strips each tag on its own, so text between tags survives:
        ' "<b>Title</b>" becomes "Title".
        Dim reviewData = Text.RegularExpressions.Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty)
        lines.AppendLine(reviewData)
        If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.Analyze Then
            ' N0 uses the current culture's group separator and no decimals, so 1234 prints as
            ' 1,234 in en-US.
            lines.AppendLine(String.Format("Number of invalid instruments: {0}", results.InvalidInstruments.Count.ToString("N0")))
            lines.AppendLine(String.Format("Number of documents with invalid instruments: {0}", (From doc In results.Documents Where Not doc.HasValidInstrument).Count().ToString("N0")))
        Else
            lines.AppendLine(String.Format("Number of invalid instruments: {0}", results.InvalidInstruments.Count.ToString("N0")))
            lines.AppendLine(String.Format("Number of documents with invalid instruments: {0}", (From doc In results.Documents Where Not doc.HasValidInstrument).Count().ToString("N0")))
            ' When validating, the wording reads "that would be added" or "that would NOT be
            ' added". Otherwise it reads "added" or "NOT added".
            lines.AppendLine(String.Format("Number of invalid instruments {0}added to MelriBex: {1}", If(args.IsValidating, "that would be ", String.Empty), results.AddedInstruments.Count.ToString("N0")))
            lines.AppendLine(String.Format("Number of invalid instruments {0}added to MelriBex: {1}", If(args.IsValidating, "that would NOT be ", "NOT "), results.InstrumentsNotAdded.Count.ToString("N0")))
        End If
        lines.AppendLine()
        lines.AppendLine("Invalid Instruments:")
        ' The default ordering of the item type sorts the instruments, so the list does not follow
        ' the input order.
        For Each line In (From item In results.InvalidInstruments Order By item Select item)
            lines.AppendLine(line)
        Next
        lines.AppendLine()
        lines.AppendLine("Documents With Invalid Instruments:")
        ' Only documents without a valid instrument are listed, ordered by DocumentNumber, with
        ' their book, page and mapped instrument.
        For Each line In (From item In (From doc In results.Documents Where Not doc.HasValidInstrument) Order By item.DocumentNumber Select item).ToList()
            lines.AppendLine(String.Concat(line.DocumentNumber, " Book: ", line.Book, " Page: ", line.Page, " Instrument: ", line.MappedInstrument))
        Next
        ' Analyze runs add no instruments, so the added and not-added sections appear only for
        ' create and update runs.
        If _wizardData.Step2Choice <> DataIntegrationWizardStep2Choice.Analyze Then
            lines.AppendLine()
            lines.AppendLine(String.Format("Invalid Instruments {0}Added To MelriBex:", If(args.IsValidating, "that Would Be: ", String.Empty)))
            For Each line In (From item In results.AddedInstruments Order By item Select item).ToList()
                lines.AppendLine(line)
            Next
            lines.AppendLine()
            lines.AppendLine(String.Format("Invalid Instruments {0}Added To MelriBex:", If(args.IsValidating, "That Would Not Be ", "Not ")))
            For Each add In (From item In results.InstrumentsNotAdded Order By item Select item).ToList()
                lines.AppendLine(add)
            Next
        End If

        ' The report is written in a single call, after all of its text has been built.
        _WriteAllTextToFile(lines.ToString(), outputFile)
    End Sub

#End Region

End Class
