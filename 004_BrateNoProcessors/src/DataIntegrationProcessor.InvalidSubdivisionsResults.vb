' Writes a plain-text report of the invalid subdivision mappings found while reading the input
' file. It runs only when both the wizard data and the read results exist. The wizard's step 2
' choice and the validation flag pick the file name and which summary lines appear. The legal
' indexing option decides which per-document detail sections are listed. The finished text goes to
' the configured output folder through _WriteAllTextToFile.
Imports System.Text.RegularExpressions
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.DataIntegrationWizard

Partial Public Class DataIntegrationProcessor

    Private Sub _WriteDataInvalidSubdivisionsResults(args As DataIntegrationWizardDataArgs, results As DataIntegrationWorkerReadFileResults)
        ' If either the wizard data or the results are missing, the method returns without
        ' creating a file.
        If _wizardData IsNot Nothing AndAlso results IsNot Nothing Then
            Dim fileName As String = String.Empty

            ' The timestamp comes from StartTime in the 14-digit yyyyMMddHHmmss form, down to the
            ' second. Every report from one run therefore shares the same suffix.
            If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.DataAnalyzeInvalidSubdivisionMappings Then
                fileName = $"data_analyze_invalid_subdivision_mappings_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
            ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateDocumentRelationships Then
                ' While validating, the name gets a "validate" marker, so a dry run does not reuse
                ' the name of a real create run.
                fileName = $"{If(args.IsValidating, "data_create_validate_invalid_subdivision_mappings", "data_create_invalid_subdivisions")}_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
            ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.UpdateDocumentRelationships OrElse _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.UpdateDocumentRelationshipsAndSubdivisionSetIDs Then
                ' Both update choices share one file name.
                fileName = $"{If(args.IsValidating, "data_update_validate_invalid_subdivision_mappings", "data_update_invalid_subdivision_mappings")}_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
            End If

            Dim filePath As String = IO.Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, fileName)
            Dim stringBuilder As New Text.StringBuilder
            ' The lazy pattern "<.*?>" removes each markup tag on its own and keeps the text
            ' between tags. For example, "<b>Run</b> A" becomes "Run A", while a greedy pattern
            ' would have deleted everything from the first "<" to the last ">".
            Dim title As String = Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty)

            stringBuilder.AppendLine(title)

            ' This counts each document that has at least one invalid legal of either kind
            ' once. The two sums below count the individual entries, so a document with three
            ' invalid subdivisions adds 1 here and 3 to cntInvalidSubdivisions.
            Dim cntDocsWithInvalidMappings As Integer = results.Documents.Where(Function(d) d.LegalsWithInvalidSubdivisions.Any() OrElse d.LegalsWithInvalidCitySubdivisionCombinations.Any()).Count
            ' These sums count individual entries, unlike the per-document count above.
            Dim cntInvalidSubdivisions As Integer = results.Documents.Sum(Function(d) d.LegalsWithInvalidSubdivisions.Count)
            Dim cntInvalidCityAndSubdBComb As Integer = results.Documents.Sum(Function(d) d.LegalsWithInvalidCitySubdivisionCombinations.Count)

            If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.DataAnalyzeInvalidSubdivisionMappings Then
                ' The "N0" format adds thousands separators from the current culture and no
                ' decimals, so 1234 prints as "1,234" under an English culture.
                stringBuilder.AppendLine($"Number of documents containing invalid subdivision mappings: {cntDocsWithInvalidMappings.ToString("N0")}")
                ' The total always adds both kinds. With subdivision-only indexing, any
                ' city/subdivision combination entries are still in this total even though their
                ' breakdown line is not printed. For example, 3 invalid subdivisions and 2
                ' combinations print 5.
                stringBuilder.AppendLine($"Number of invalid subdivision mappings: {(cntInvalidSubdivisions + cntInvalidCityAndSubdBComb).ToString("N0")}")
                stringBuilder.AppendLine($"     Subdivisions that do not exist in MelriBex: {cntInvalidSubdivisions.ToString("N0")}")

                If _wizardData.SharedSettingsPage1.LegalIndexing = LegalIndexingOptions.CitySubdivision Then
                    stringBuilder.AppendLine($"     Subdivisions with invalid City/Subdivision combination: {cntInvalidCityAndSubdBComb.ToString("N0")}")
                End If
            Else
                ' The create and update choices repeat the analyze summary and then add the added
                ' and not-added subdivision counts.
                stringBuilder.AppendLine($"Number of documents containing invalid subdivision mappings: {cntDocsWithInvalidMappings.ToString("N0")}")
                stringBuilder.AppendLine($"Number of invalid subdivision mappings: {(cntInvalidSubdivisions + cntInvalidCityAndSubdBComb).ToString("N0")}")
                stringBuilder.AppendLine($"     Subdivisions that do not exist in MelriBex: {cntInvalidSubdivisions.ToString("N0")}")

                If _wizardData.SharedSettingsPage1.LegalIndexing = LegalIndexingOptions.CitySubdivision Then
                    stringBuilder.AppendLine($"     Subdivisions with invalid City/Subdivision combination: {cntInvalidCityAndSubdBComb.ToString("N0")}")
                End If

                ' The validation flag only changes the wording, from "added" to "that would be
                ' added". The counts come straight from results.AddedSubdivisions and
                ' results.SubdivisionsNotAdded.
                stringBuilder.AppendLine($"Number of subdivisions with invalid mappings {If(args.IsValidating, "that would be ", String.Empty)}added to MelriBex: {results.AddedSubdivisions.Count.ToString("N0")}")
                stringBuilder.AppendLine($"Number of subdivisions with invalid mappings {If(args.IsValidating, "that would NOT be ", "NOT ")}added to MelriBex: {results.SubdivisionsNotAdded.Count.ToString("N0")}")
            End If

            stringBuilder.AppendLine()
            stringBuilder.AppendLine()

            ' Only the two listed indexing options produce per-document detail. Any other option
            ' leaves just the title and the summary.
            If _wizardData.SharedSettingsPage1.LegalIndexing = LegalIndexingOptions.SubdivisionOnly Then
                stringBuilder.AppendLine("Documents with a subdivision that does not exist in MelriBex: ")
                stringBuilder.AppendLine()

                ' Documents are listed in document-number order, and only those with at least one
                ' invalid subdivision appear. Each document's entries are sorted by their own
                ' value.
                For Each document In results.Documents.Where(Function(doc) doc.LegalsWithInvalidSubdivisions.Any()).OrderBy(Function(r) r.DocumentNumber).ToList
                    stringBuilder.AppendLine($"Document: {document.DocumentNumber}")

                    For Each invalidSub In document.LegalsWithInvalidSubdivisions.OrderBy(Function(r) r).ToList
                        stringBuilder.AppendLine($"     Invalid Subdivision: {invalidSub}")
                    Next

                    stringBuilder.AppendLine()
                Next
            ElseIf _wizardData.SharedSettingsPage1.LegalIndexing = LegalIndexingOptions.CitySubdivision Then
                stringBuilder.AppendLine("Documents with a subdivision that does not exist in MelriBex: ")
                stringBuilder.AppendLine()

                ' City/subdivision indexing repeats the subdivision-only section first. It then
                ' adds a second section for combinations.
                For Each document In results.Documents.Where(Function(doc) doc.LegalsWithInvalidSubdivisions.Any()).OrderBy(Function(r) r.DocumentNumber).ToList
                    stringBuilder.AppendLine($"Document: {document.DocumentNumber}")

                    For Each invalidSub In document.LegalsWithInvalidSubdivisions.OrderBy(Function(r) r).ToList
                        stringBuilder.AppendLine($"     Invalid Subdivision: {invalidSub}")
                    Next

                    stringBuilder.AppendLine()
                Next

                stringBuilder.AppendLine()
                stringBuilder.AppendLine()
                stringBuilder.AppendLine("Documents with a city/subdivision combination that does not exist in MelriBex (City & Subdivision exist independently): ")
                stringBuilder.AppendLine()

                ' A document with both kinds of entry appears in both sections. Combination
                ' entries are sorted by City and then by Subdivision.
                For Each document In results.Documents.Where(Function(doc) doc.LegalsWithInvalidCitySubdivisionCombinations.Any()).OrderBy(Function(r) r.DocumentNumber).ToList
                    stringBuilder.AppendLine($"Document: {document.DocumentNumber}")

                    For Each invalidSub In document.LegalsWithInvalidCitySubdivisionCombinations.OrderBy(Function(r) r.City).ThenBy(Function(r) r.Subdivision).ToList
                        stringBuilder.AppendLine($"     City: {invalidSub.City} - Subdivision: {invalidSub.Subdivision}")
                    Next

                    stringBuilder.AppendLine()
                Next
            End If

            ' The full report is built in memory and written in a single call, after all sections
            ' have been appended.
            _WriteAllTextToFile(stringBuilder.ToString, filePath)
        End If
    End Sub
End Class
