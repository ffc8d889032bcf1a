' Writes a plain-text report of a data integration run's per-document results to the output
' folder. The wizard's Step 2 choice picks the file name, the summary counts and the detail
' sections. The partial class's _wizardData supplies the choice, the output folder and the
' instrument option, and StartTime stamps the file name so the reports from one run share a
' suffix. A header from GetFormattedReviewText, stripped of markup, comes first, followed by
' counts and, for delete and ignore-not-found runs, per-document lists saved with
' _WriteAllTextToFile. For the other choices the built text is prepended to whatever file already
' sits at the same path.
Imports BrateNo.Common.POCO.DataIntegrationWizard

Partial Public Class DataIntegrationProcessor

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.UiRelated)>
    Private Sub _WriteDataFoundDocumentsResults(args As Common.Arguments.DataIntegrationWizardDataArgs,
                                                results As DataIntegrationWorkerReadFileResults)

        ' Both the shared wizard data and the results are required; without either there is
        ' nothing to report, so the method returns silently.
        If _wizardData Is Nothing OrElse results Is Nothing Then Exit Sub

        ' The file is produced only when at least one document matches the condition for the
        ' active choice, so a delete run where no document WasOrWillBeDeleted writes nothing. For
        ' any choice not listed here the condition is false and no report is written.
        If results.Documents.Any(Function(item) (_wizardData.Step2Choice = Common.Enums.DataIntegrationWizardStep2Choice.EnterDocsFoundCreateDocsNotFound AndAlso item.WasFoundInSystemOrSource = True) OrElse
                                          (_wizardData.Step2Choice = Common.Enums.DataIntegrationWizardStep2Choice.EnterDocsFoundIgnoreDocsNotFound AndAlso item.WasOrWillBeAdded = False) OrElse
                                          (_wizardData.Step2Choice = Common.Enums.DataIntegrationWizardStep2Choice.ReplaceFoundDocsDeleteDocsNotFound AndAlso item.WasOrWillBeDeleted = True) OrElse
                                          ((_wizardData.Step2Choice = Common.Enums.DataIntegrationWizardStep2Choice.MergeValuesWithData OrElse _wizardData.Step2Choice = Common.Enums.DataIntegrationWizardStep2Choice.ReplaceValuesWithData) AndAlso item.WasOrWillBeUpdated = True)) Then

            ' Stays empty if none of the branches below match, though the gate above already
            ' excludes such choices.
            Dim fileName = String.Empty

            If _wizardData.Step2Choice = Common.Enums.DataIntegrationWizardStep2Choice.EnterDocsFoundCreateDocsNotFound Then
                ' This choice uses the validate name whether or not args.IsValidating is set,
                ' while the other choices switch between a validate name and a real-run name. The
                ' fourteen-digit timestamp runs from year to second, so the file names sort by
                ' start time.
                fileName = String.Format("{0}_{1}.txt", data_validate_docs_found_file_name, StartTime.ToString("yyyyMMddHHmmss"))
            ElseIf _wizardData.Step2Choice = Common.Enums.DataIntegrationWizardStep2Choice.EnterDocsFoundIgnoreDocsNotFound Then
                fileName = String.Format("{0}_{1}.txt", If(args.IsValidating, data_validate_docs_not_created_file_name, data_docs_not_created_file_name), StartTime.ToString("yyyyMMddHHmmss"))

            ElseIf _wizardData.Step2Choice = Common.Enums.DataIntegrationWizardStep2Choice.ReplaceValuesWithData OrElse _wizardData.Step2Choice = Common.Enums.DataIntegrationWizardStep2Choice.MergeValuesWithData Then
                fileName = String.Format("{0}_{1}.txt", If(args.IsValidating, data_validate_docs_updated_file_name, data_docs_updated_file_name), StartTime.ToString("yyyyMMddHHmmss"))

            ElseIf _wizardData.Step2Choice = Common.Enums.DataIntegrationWizardStep2Choice.ReplaceFoundDocsDeleteDocsNotFound Then
                fileName = String.Format("{0}_{1}.txt", If(args.IsValidating, data_validate_docs_deleted_file_name, data_docs_deleted_file_name), StartTime.ToString("yyyyMMddHHmmss"))
            End If

            ' The same path is read back in the final Else branch, so the name built above must
            ' match the one used for the existing file.
            Dim filePath = IO.Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, fileName)

            Dim sb As New Text.StringBuilder
            ' The review text carries HTML-like tags. The lazy pattern removes each tag on its
            ' own, so "<b>Title</b>" becomes "Title" instead of losing everything between the
            ' first "<" and the last ">".
            Dim str = Text.RegularExpressions.Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty)
            sb.AppendLine(str)

            If _wizardData.Step2Choice = Common.Enums.DataIntegrationWizardStep2Choice.EnterDocsFoundCreateDocsNotFound Then
                ' "N0" formats with group separators and no decimals, so 1234 becomes "1,234"
                ' under a culture that groups with commas.
                sb.AppendLine(String.Format("Number of documents found in MelriBex (Doc # + Department): {0}",
                                            results.Documents.Where(Function(item) item.WasFoundInSystemOrSource = True).Count.ToString("N0")))
            ElseIf _wizardData.Step2Choice = Common.Enums.DataIntegrationWizardStep2Choice.EnterDocsFoundIgnoreDocsNotFound Then
                sb.AppendLine(String.Format("Number of documents {0}created: {1}",
                                            If(args.IsValidating, "that would not be ", "not "),
                                            results.Documents.Where(Function(item) item.WasOrWillBeAdded = False).Count.ToString("N0")))
            ElseIf _wizardData.Step2Choice = Common.Enums.DataIntegrationWizardStep2Choice.ReplaceValuesWithData OrElse _wizardData.Step2Choice = Common.Enums.DataIntegrationWizardStep2Choice.MergeValuesWithData Then
                ' The updated count takes documents that were found and have no data type error,
                ' not the WasOrWillBeUpdated flag used by the gate, so the two figures can differ.
                sb.AppendLine(String.Format("Number of documents {0}updated: {1}",
                                            If(args.IsValidating, "that would be ", String.Empty),
                                            results.Documents.Where(Function(item) item.DataTypeValidationError = False AndAlso item.WasFoundInSystemOrSource = True).Count.ToString("N0")))
            ElseIf _wizardData.Step2Choice = Common.Enums.DataIntegrationWizardStep2Choice.ReplaceFoundDocsDeleteDocsNotFound Then
                sb.AppendLine(String.Format("Number of documents {0}deleted: {1}",
                                            If(args.IsValidating, "that would be ", String.Empty),
                                            results.Documents.Where(Function(item) item.WasOrWillBeDeleted = True).Count.ToString("N0")))
                ' The database image total is found plus not-found per document. Documents with (3
                ' found, 1 missing) and (0 found, 2 missing) give 6 in the database, 3 on disk and
                ' 3 not on disk.
                sb.AppendLine(String.Format("Number of images found in database: {0}", results.Documents.Sum(Function(doc) doc.ImagesFoundOnDisk.Count + doc.ImagesNotFoundOnDisk.Count).ToString("N0")))
                sb.AppendLine(String.Format("Number of images found on disk: {0}", results.Documents.Sum(Function(doc) doc.ImagesFoundOnDisk.Count).ToString("N0")))
                sb.AppendLine(String.Format("Number of images not found on disk: {0}", results.Documents.Sum(Function(doc) doc.ImagesNotFoundOnDisk.Count).ToString("N0")))
                sb.AppendLine(String.Format("Number of images {0}deleted from database: {1}",
                                            If(args.IsValidating, "that will be ", String.Empty),
                                            results.Documents.Sum(Function(doc) doc.ImagesDeletedFromDatabase.Count).ToString("N0")))
                sb.AppendLine(String.Format("Number of images {0}deleted from disk: {1}",
                                            If(args.IsValidating, "that will be ", String.Empty),
                                            results.Documents.Sum(Function(doc) doc.ImagesDeletedFromDisk.Count).ToString("N0")))
                ' Deletion errors can only arise during a real run, so this line is left out of a
                ' validation report.
                If args.IsValidating = False Then
                    sb.AppendLine(String.Format("Number of images that could not be deleted from disk due to errors: {0}",
                                            results.Documents.Sum(Function(doc2) doc2.ImagesErrorWhileDeleting.Count).ToString("N0")))
                End If
            End If

            ' The blank line separates the summary block from the detail listing that follows, or
            ' from the existing file content.
            sb.AppendLine()

            If _wizardData.Step2Choice = Common.Enums.DataIntegrationWizardStep2Choice.ReplaceFoundDocsDeleteDocsNotFound Then
                ' Only deleted documents are listed. Each shows its number, then indented page
                ' numbers for missing images and for images whose deletion failed, and each
                ' section header is omitted when its list is empty.
                For Each currentDoc As DataIntegrationWizardDocument In results.Documents.Where(Function(doc) doc.WasOrWillBeDeleted = True).ToList
                    sb.AppendLine(currentDoc.DocumentNumber)

                    If currentDoc.ImagesNotFoundOnDisk.Any Then
                        sb.AppendLine("    Pages Not Found On Disk:")
                        sb.AppendLine()
                        For Each page As Integer In currentDoc.ImagesNotFoundOnDisk
                            sb.AppendLine(String.Format("        {0}", page))
                        Next
                    End If

                    If currentDoc.ImagesErrorWhileDeleting.Any Then
                        sb.AppendLine("    Pages Not Deleted From Disk Due To Error Deleting:")
                        sb.AppendLine()
                        For Each page2 As Integer In currentDoc.ImagesErrorWhileDeleting
                            sb.AppendLine(String.Format("        {0}", page2))
                        Next
                    End If
                Next

                _WriteAllTextToFile(sb.ToString(), filePath)

            ElseIf _wizardData.Step2Choice = Common.Enums.DataIntegrationWizardStep2Choice.EnterDocsFoundIgnoreDocsNotFound Then
                ' These section counts are written without "N0", so large counts show no group
                ' separators.
                sb.AppendLine(String.Format("   Documents already in system: {0}:",
                                                results.Documents.Where(Function(item) item.WasFoundInSystemOrSource = True).Count))

                For Each currentDoc As DataIntegrationWizardDocument In results.Documents.Where(Function(doc) doc.WasFoundInSystemOrSource).ToList
                    sb.AppendLine(String.Format("     {0} - Book: {1} Page: {2}", currentDoc.DocumentNumber, currentDoc.Book, currentDoc.Page))
                Next

                sb.AppendLine()

                ' Only documents not already in the system are checked for conversion and save
                ' errors, since found documents are not entered under this choice.
                sb.AppendLine(String.Format("   Documents with data conversion erors {0}:",
                                                results.Documents.Where(Function(item) item.WasFoundInSystemOrSource = False AndAlso item.DataTypeValidationError = True).Count))
                For Each currentDoc As DataIntegrationWizardDocument In results.Documents.Where(Function(doc) doc.WasFoundInSystemOrSource = False AndAlso doc.DataTypeValidationError).ToList
                    sb.AppendLine(String.Format("     {0} - Book: {1} Page: {2}", currentDoc.DocumentNumber, currentDoc.Book, currentDoc.Page))
                Next

                sb.AppendLine()

                sb.AppendLine(String.Format("   Documents that errored upon saving {0}:",
                                                results.Documents.Where(Function(item) item.WasFoundInSystemOrSource = False AndAlso item.ErrorSaving = True).Count))

                For Each currentDoc As DataIntegrationWizardDocument In results.Documents.Where(Function(doc) doc.WasFoundInSystemOrSource = False AndAlso doc.ErrorSaving = True).ToList
                    sb.AppendLine(String.Format("     {0} - Book: {1} Page: {2}", currentDoc.DocumentNumber, currentDoc.Book, currentDoc.Page))
                Next

                ' The invalid instrument section appears only when invalid instruments are created
                ' as unknown. It lists every document without a valid instrument, found or not,
                ' along with its mapped instrument value.
                If _wizardData.SharedSettingsPage2.InvalidMappedInstrumentOption = Common.DataIntegrationWizardInvalidInstrumentOptions.SkipDataAndCreateInvalidInstrumentsAsUnknown Then
                    sb.AppendLine()
                    sb.AppendLine(String.Format("   Documents with invalid instruments {0}:",
                                           results.Documents.Where(Function(item) item.HasValidInstrument = False).Count))

                    For Each currentDoc As DataIntegrationWizardDocument In results.Documents.Where(Function(doc) doc.HasValidInstrument = False).ToList
                        sb.AppendLine(String.Format("     {0} - Book: {1} Page: {2} Instrument: {3}", currentDoc.DocumentNumber, currentDoc.Book, currentDoc.Page, currentDoc.MappedInstrument))
                    Next
                End If

                _WriteAllTextToFile(sb.ToString(), filePath)

            Else
                ' For the create, merge and replace choices, the report is placed in front of the
                ' content already at filePath. File.ReadAllText throws when the file is absent, so
                ' a file with this exact name and timestamp is expected to exist before this call.
                Dim continueText = System.IO.File.ReadAllText(filePath)
                _WriteAllTextToFile(sb.ToString() & continueText, filePath)

            End If
        End If

    End Sub

End Class
