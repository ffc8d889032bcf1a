' Builds a plain-text summary of a data-integration run from the read results and the wizard
' settings, and writes it to the configured output folder. The file name comes from the Step2
' choice (analyze, create, update or delete), the StartTime stamp and, for create, update and
' delete, whether the run is only validating. The text starts with the review title with its HTML
' tags removed. One block of counts follows, chosen by the same Step2 choice. Inside a block, the
' Step1 choice, the legal-indexing option and the invalid-instrument option add or drop lines,
' while IsValidating only changes the wording and never which totals are read. Option Compare Text
' makes the string = comparisons in this file ignore case.
Option Compare Text

Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports Atalasoft.Imaging
Imports Atalasoft.Imaging.Codec
Imports Atalasoft.Imaging.Drawing
Imports BrateNo.Common
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Collections
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Core.Controls
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Extensions
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.DataIntegrationWizard
Imports NameParser
Imports BrateNo.DataAccess.Extensions
Imports IxroliaAtalasoft.Common.Imaging
Imports MoreLinq
Imports IOPath = System.IO.Path

Partial Public Class DataIntegrationProcessor

#Region "Write Main Results"

    ''' <summary>
    ''' Takes all of the results read from the source file, and any previous step results, and writes them to a text file to show the user exactly what will happen.
    ''' </summary>
    ''' <param name="args">Information used for processing files (UserCanceled can be set to true).</param>
    ''' <param name="results">The results from reading the file.</param>
    ''' <remarks></remarks>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.UserCancellable)>
    Private Sub _WriteDataMainResults(args As DataIntegrationWizardDataArgs, results As DataIntegrationWorkerReadFileResults)
        ' Nothing is built or written when either the read results or the wizard data are missing,
        ' so the caller gets no file and no error from this method.
        If results IsNot Nothing AndAlso _wizardData IsNot Nothing Then

            ' The data file reader's choices (AnalyzeData, Create, the update choices) share the
            ' names of the matching profile choices. The name stays empty for any Step2Choice not listed below; the If/ElseIf chain
            ' further down checks the same choices, so such a run gets a file holding only the
            ' title.
            Dim outputFileName As String = String.Empty
            ' Each name carries a 14-digit stamp from StartTime, running from year down to second,
            ' so the name is fixed for the run rather than read from the clock at write time.
            Select Case _wizardData.Step2Choice
                Case DataIntegrationWizardStep2Choice.OnlyAnalyzeFile, DataIntegrationWizardStep2Choice.AnalyzeData
                    ' Analysis names never get the validate_ marker, because IsValidating is not
                    ' read for these two choices.
                    outputFileName = String.Format("data_analyze_{0}.txt", StartTime.ToString("yyyyMMddHHmmss"))

                Case DataIntegrationWizardStep2Choice.CreateProfiles, DataIntegrationWizardStep2Choice.Create
                    ' With IsValidating true the name reads data_create_validate_summary_ followed
                    ' by the stamp, otherwise data_create_summary_ followed by the stamp, so a
                    ' validation run and a real run get separate files.
                    outputFileName = String.Format("data_create_{0}summary_{1}.txt", If(args.IsValidating, "validate_", String.Empty), StartTime.ToString("yyyyMMddHHmmss"))

                ' All five update-style choices share one file name, and the update block further
                ' down groups the same five.
                Case DataIntegrationWizardStep2Choice.UpdateExistingProfiles, DataIntegrationWizardStep2Choice.UpdateOrCreateProfiles,
                     DataIntegrationWizardStep2Choice.updateDataOnly, DataIntegrationWizardStep2Choice.UpdateDocumentAndData, DataIntegrationWizardStep2Choice.UpdateDataOnlyIfExists
                    outputFileName = String.Format("data_update_{0}summary_{1}.txt", If(args.IsValidating, "validate_", String.Empty), StartTime.ToString("yyyyMMddHHmmss"))

                ' Delete follows the same validate_ pattern as create and update.
                Case DataIntegrationWizardStep2Choice.DeleteProfiles
                    outputFileName = String.Format("data_delete_{0}summary_{1}.txt", If(args.IsValidating, "validate_", String.Empty), StartTime.ToString("yyyyMMddHHmmss"))
            End Select

            ' Path.Combine returns the folder unchanged when the name is empty and throws when the
            ' folder setting is Nothing, so OutputFileFolder must be filled before this runs.
            Dim outputFilePath = IOPath.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, outputFileName)
            ' Every line is gathered here and written in one call at the end, so an exception
            ' while counting means _WriteAllTextToFile is never reached.
            Dim outputFileString As StringBuilder = New StringBuilder()

            'Get the formatted text, but strip out the html
            Dim titleForOutputFile = Regex.Replace(GetFormattedReviewText(args.BaseTitle, args.SecondaryTitle, args.ConnectionText, True), "<.*?>", String.Empty)
            ' The title is always the first line, before any block-specific counts.
            outputFileString.AppendLine(titleForOutputFile)

            ' Keep this chain naming the same Step2 choices as the Select Case above, so that each
            ' file's body matches the kind of file its name announces.
            If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.OnlyAnalyzeFile OrElse _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeData Then
                ' Every count in this method is formatted with "N0", which groups thousands and
                ' drops decimals in the current culture; for example, 12345 prints as "12,345"
                ' under an English culture.
                outputFileString.AppendLine(String.Format("Number of records in source file: {0}", results.RecordCount.ToString("N0")))
                outputFileString.AppendLine(String.Format("Number of documents found in source files: {0}", results.Documents.Count.ToString("N0")))
                ' These two lines split the documents by WasFoundInSystemOrSource, so they always
                ' add up to the document count above, e.g. 40 found and 10 not found for 50
                ' documents.
                outputFileString.AppendLine(String.Format("Number of documents found in MelriBex  (Doc # + Department): {0}", results.Documents.Where(Function(item) item.WasFoundInSystemOrSource).Count().ToString("N0")))
                outputFileString.AppendLine(String.Format("Number of documents not found in MelriBex (Doc # + Department): {0}", results.Documents.Where(Function(item) Not item.WasFoundInSystemOrSource).Count().ToString("N0")))

                ' Image presence lines appear only when Step1 searched for images; the
                ' mapped-image section further down belongs to the MapToSourceImages choice
                ' instead.
                If _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.SearchForImages Then
                    ' Count > 0 and Count = 0 split the documents, so these two lines also sum to
                    ' the document total.
                    outputFileString.AppendLine(String.Format("Number of documents with images in source directory: {0}", results.Documents.Where(Function(item) item.Images.Count > 0).Count().ToString("N0")))
                    outputFileString.AppendLine(String.Format("Number of documents with no images in source directory: {0}", results.Documents.Where(Function(item) item.Images.Count() = 0).Count().ToString("N0")))
                End If

                ' ByCity reports both city and subdivision gaps, BySubdivision reports only
                ' subdivision gaps, and any other indexing option adds neither pair.
                Select Case _wizardData.SharedSettingsPage1.LegalIndexing
                    Case LegalIndexingOptions.BySubdivision
                        ' LegalsWithMissingSubdivisions is a number on each document: the first
                        ' line counts documents where it is above zero and the second sums it, so
                        ' a document with 3 such legals adds 1 to the first line and 3 to the
                        ' second.
                        outputFileString.AppendLine(String.Format("Number of documents missing the legals subdivision: {0}", results.Documents.Where(Function(doc) doc.LegalsWithMissingSubdivisions > 0).Count().ToString("N0")))
                        outputFileString.AppendLine(String.Format("Number of legals missing subdivision: {0}", results.Documents.Sum(Function(doc) doc.LegalsWithMissingSubdivisions).ToString("N0")))

                    Case LegalIndexingOptions.ByCity
                        outputFileString.AppendLine(String.Format("Number of documents missing the legals city: {0}", results.Documents.Where(Function(doc) doc.LegalsWithMissingCities > 0).Count().ToString("N0")))
                        outputFileString.AppendLine(String.Format("Number of legals missing city: {0}", results.Documents.Sum(Function(doc) doc.LegalsWithMissingCities).ToString("N0")))
                        outputFileString.AppendLine(String.Format("Number of documents missing the legals subdivision: {0}", results.Documents.Where(Function(doc) doc.LegalsWithMissingSubdivisions > 0).Count().ToString("N0")))
                        outputFileString.AppendLine(String.Format("Number of legals missing subdivision: {0}", results.Documents.Sum(Function(doc) doc.LegalsWithMissingSubdivisions).ToString("N0")))
                End Select

                ' DuplicateLines, InvalidInstruments, InvalidFields and FutureDateFields are
                ' collections held on the results as a whole rather than per document, so their
                ' Count is read directly.
                outputFileString.AppendLine(String.Format("Number of lines duplicated in the source file: {0}", results.DuplicateLines.Count.ToString("N0")))
                ' Lines with extra fields and lines with missing fields are summed across every
                ' document and then added, e.g. 2 lines too long plus 5 too short prints 7.
                outputFileString.AppendLine(String.Format("Number of lines with incorrect field counts (does not match 1st row): {0}", (results.Documents.Sum(Function(doc) doc.LinesWithExtraFields.Count) + results.Documents.Sum(Function(doc) doc.LinesWithMissingFields.Count)).ToString("N0")))
                outputFileString.AppendLine(String.Format("Number of invalid instruments: {0}", results.InvalidInstruments.Count.ToString("N0")))
                ' This counts documents, while the line above counts entries in the results-wide
                ' invalid instrument collection, so the two figures can differ.
                outputFileString.AppendLine(String.Format("Number of documents with invalid instruments: {0}", results.Documents.Where(Function(doc) Not doc.HasValidInstrument).Count().ToString("N0")))
                outputFileString.AppendLine(String.Format("Number of documents containing legals with invalid city mappings: {0}", results.Documents.Where(Function(doc) doc.LegalsWithInvalidCities.Any).Count().ToString("N0")))
                outputFileString.AppendLine(String.Format("Number of invalid city mappings: {0}", results.Documents.Sum(Function(d) d.LegalsWithInvalidCities.Count).ToString("N0")))
                ' The two document counts are added, so a document with both invalid subdivisions
                ' and invalid city/subdivision combinations counts once in each term; for example,
                ' 4 plus 3 prints 7 even if two documents are in both groups.
                outputFileString.AppendLine(String.Format("Number of documents containing invalid subdivision mappings: {0}", results.Documents.Where(Function(d) d.LegalsWithInvalidSubdivisions.Any).Count() + results.Documents.Where(Function(d) d.LegalsWithInvalidCitySubdivisionCombinations.Any).Count().ToString("N0")))
                ' This likewise adds the legals from both lists, and the indented lines below
                ' break that total into its two parts.
                outputFileString.AppendLine(String.Format("Number of invalid subdivision mappings: {0}", results.Documents.Sum(Function(d) d.LegalsWithInvalidSubdivisions.Count) + results.Documents.Sum(Function(e) e.LegalsWithInvalidCitySubdivisionCombinations.Count).ToString("N0")))
                outputFileString.AppendLine(String.Format("     Subdivisions that do not exist in MelriBex: {0}", results.Documents.Sum(Function(d) d.LegalsWithInvalidSubdivisions.Count).ToString("N0")))
                ' The combination part is printed only under city indexing.
                If _wizardData.SharedSettingsPage1.LegalIndexing = LegalIndexingOptions.ByCity Then
                    outputFileString.AppendLine(String.Format("     Subdivisions with invalid City/Subdivision combination: {0}", results.Documents.Sum(Function(d) d.LegalsWithInvalidCitySubdivisionCombinations.Count).ToString("N0")))
                End If
                ' InvalidFields and FutureDateFields are counted as entries in their collections,
                ' not as documents.
                outputFileString.AppendLine(String.Format("Number of invalid field values: {0}", results.InvalidFields.Count.ToString("N0")))
                outputFileString.AppendLine(String.Format("Number of future date values: {0}", results.FutureDateFields.Count.ToString("N0")))

                ' Sums each document's MissingRelatedDocNumbers, so one document listing 3 unknown
                ' related numbers adds 3.
                outputFileString.AppendLine(String.Format("Number of related document numbers not in system: {0}", results.Documents.Sum(Function(doc) doc.MissingRelatedDocNumbers.Count).ToString("N0")))
                ' Mapped-image statistics appear only when Step1 mapped to source images.
                If _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.MapToSourceImages Then
                    outputFileString.AppendLine()
                    outputFileString.AppendLine(String.Format("Number of .tif files mapped): {0}", results.Documents.Sum(Function(d) d.TifFilesOnDiskCount).ToString("N0")))
                    outputFileString.AppendLine(String.Format("Number of single page .tif files mapped: {0}", results.Documents.Sum(Function(d) d.TifFilesOnDiskCount).ToString("N0")))
                    ' MultiPageTiffCount is a per-document number and is summed like the other
                    ' image totals.
                    outputFileString.AppendLine(String.Format("Number of multi-page .tif files mapped: {0}", results.Documents.Sum(Function(d) d.MultiPageTiffCount).ToString("N0")))
                    ' Sums each document's ImagesWithInvalidFileNameFormats list, so this counts
                    ' images rather than documents.
                    outputFileString.AppendLine(String.Format("Number of .tif files with invalid file formats: {0}", results.Documents.Sum(Function(d) d.ImagesWithInvalidFileNameFormats.Count).ToString("N0")))
                    ' ImagesThatWillBeAdded.Any and its negation on the next line split the
                    ' documents, so the two lines add up to the document total.
                    outputFileString.AppendLine(String.Format("Number of documents that have valid images: {0}", results.Documents.Where(Function(d) d.ImagesThatWillBeAdded.Any).Count().ToString("N0")))
                    outputFileString.AppendLine(String.Format("Number of documents that have no valid images: {0}", results.Documents.Where(Function(d) d.ImagesThatWillBeAdded.Any = False).Count().ToString("N0")))
                    ' This counts images, summing NonSequentialPages across documents.
                    outputFileString.AppendLine(String.Format("Number of images classified as non-sequential (missing at least one previous page): {0}", results.Documents.Sum(Function(d) d.NonSequentialPages.Count).ToString("N0")))
                    outputFileString.AppendLine(String.Format("Number of images duplicated in the mapped location: {0}", results.Documents.Sum(Function(d) d.DuplicateImageFiles.Count).ToString("N0")))
                    ' InvalidTIFImages, like DuplicateImageFiles above, is summed as a count of
                    ' images across all documents.
                    outputFileString.AppendLine(String.Format("Number of invalid .tif files: {0}", results.Documents.Sum(Function(d) d.InvalidTIFImages.Count).ToString("N0")))
                    outputFileString.AppendLine()
                    outputFileString.AppendLine("File Extension Breakdown")
                    ' Flattens every document's FileTypes into one sequence and keeps the first
                    ' entry for each StringValue, which gives one row per extension name. The
                    ' result selector ignores the document and returns the entry itself.
                    Dim fileTypesBreakdown As List(Of StringIntegerContainer) = results.Documents.SelectMany(Function(d) d.FileTypes, Function(d, ft) ft).DistinctBy(Function(ft) ft.StringValue).ToList()
                    ' Rows print in StringValue order, so the breakdown reads alphabetically.
                    For Each item In fileTypesBreakdown.OrderBy(Function(ft) ft.StringValue)
                        ' The figure is how many FileTypes entries across all documents carry this
                        ' extension, not the integer stored in those entries. Under Option Compare
                        ' Text the = match ignores case. For example, two documents holding 2 and
                        ' 1 ".tif" entries give ".tif: 3".
                        Dim count As Integer = results.Documents.Sum(Function(d) d.FileTypes.Where(Function(ft) ft.StringValue = item.StringValue).Count)
                        ' These counts skip "N0" formatting, so large values print without
                        ' thousands separators.
                        outputFileString.AppendLine(String.Format("{0}: {1}", item.StringValue, count))
                    Next
                End If

            ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateProfiles OrElse _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.Create Then
                ' The create block repeats the analyze totals where they overlap, and adds what
                ' was created, or would be.
                outputFileString.AppendLine(String.Format("Number of records in source file: {0}", results.RecordCount.ToString("N0")))
                outputFileString.AppendLine(String.Format("Number of documents found in source files: {0}", results.Documents.Count.ToString("N0")))
                ' IsValidating only changes the wording, giving "Number of documents that would be
                ' created: 12" versus "Number of documents created: 12". The figure comes from
                ' WasOrWillBeAdded either way.
                outputFileString.AppendLine(String.Format("Number of documents {0}created: {1}", If(args.IsValidating, "that would be ", String.Empty), results.Documents.Where(Function(item) item.WasOrWillBeAdded).Count().ToString("N0")))
                ' Together with the line above, this splits all documents by WasOrWillBeAdded.
                outputFileString.AppendLine(String.Format("Number of documents {0}created: {1}", If(args.IsValidating, "that would not be ", "not "), results.Documents.Where(Function(item) Not item.WasOrWillBeAdded).Count().ToString("N0")))
                ' Conversion errors are counted only among documents not found in the system, so a
                ' document already present that has a conversion error is left out here.
                outputFileString.AppendLine(String.Format("     Number of documents with data conversion errors: {0}", results.Documents.Where(Function(item) Not item.WasFoundInSystemOrSource AndAlso item.DataTypeValidationError).Count().ToString("N0")))
                outputFileString.AppendLine(String.Format("     Number of documents already in system: {0}", results.Documents.Where(Function(item) item.WasFoundInSystemOrSource).Count().ToString("N0")))
                ' ErrorSaving is counted regardless of the other flags, so one document can appear
                ' under more than one of these indented reasons.
                outputFileString.AppendLine(String.Format("     Number of documents which had an error upon saving {0}", results.Documents.Where(Function(item) item.ErrorSaving).Count().ToString("N0")))
                ' The invalid-instrument reason is written only when the profile option adds new
                ' instruments as invalid.
                If _wizardData.SharedSettingsPage2.InvalidMappedInstrumentOption = DataIntegrationWizardInvalidInstrumentOptions.AddNewInstrumentsAsInvalid Then
                    outputFileString.AppendLine(String.Format("     Number of documents with an invalid instrument code: {0}", results.Documents.Where(Function(item) Not item.HasValidInstrument).Count().ToString("N0")))
                End If
                outputFileString.AppendLine()
                ' These added totals are plain numbers on the results rather than collections, so
                ' they are formatted directly instead of through Count.
                outputFileString.AppendLine(String.Format("Number of grantors {0}added: {1}", If(args.IsValidating, "that would be ", String.Empty), results.AddedGrantors.ToString("N0")))
                outputFileString.AppendLine(String.Format("Number of grantees {0}added: {1}", If(args.IsValidating, "that would be ", String.Empty), results.AddedGrantees.ToString("N0")))
                outputFileString.AppendLine(String.Format("Number of assessor numbers {0}added: {1}", If(args.IsValidating, "that would be ", String.Empty), results.AddedAssessors.ToString("N0")))
                outputFileString.AppendLine(String.Format("Number of related documents {0}added: {1}", If(args.IsValidating, "that would be ", String.Empty), results.AddedRelatedDocuments.ToString("N0")))
                outputFileString.AppendLine(String.Format("Number of legals {0}added: {1}", If(args.IsValidating, "that would be ", String.Empty), results.AddedLegals.ToString("N0")))
                ' TRS records are indented as a part of the legals line above.
                outputFileString.AppendLine(String.Format("     Number of trs records {0}added: {1}", If(args.IsValidating, "that would be ", String.Empty), results.AddedTRSRecords.ToString("N0")))
                outputFileString.AppendLine(String.Format("Number of birth records {0}added: {1}", If(args.IsValidating, "that would be ", String.Empty), results.AddedBirthRecords.ToString("N0")))
                outputFileString.AppendLine(String.Format("Number of death records {0}added: {1}", If(args.IsValidating, "that would be ", String.Empty), results.AddedDeathRecords.ToString("N0")))
                outputFileString.AppendLine(String.Format("Number of PT55 records {0}added: {1}", If(args.IsValidating, "that would be ", String.Empty), results.AddedPT55Records.ToString("N0")))
                ' Party name records are indented as a part of the PT55 records line above.
                outputFileString.AppendLine(String.Format("     Number of PT55 Party Name records {0}added: {1}", If(args.IsValidating, "that would be ", String.Empty), results.AddedPT55PartyNames.ToString("N0")))
                outputFileString.AppendLine()
                ' As in the analyze block, image presence lines depend on Step1 searching for
                ' images.
                If _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.SearchForImages Then
                    outputFileString.AppendLine(String.Format("Number of documents with images in source directory: {0}", results.Documents.Where(Function(doc) doc.Images.Count > 0).Count().ToString("N0")))
                    outputFileString.AppendLine(String.Format("Number of documents with no images in source directory: {0}", results.Documents.Where(Function(item) item.Images.Count() = 0).Count().ToString("N0")))
                End If

                ' The legal gaps follow the same indexing rules as in the analyze block.
                Select Case _wizardData.SharedSettingsPage1.LegalIndexing
                    Case LegalIndexingOptions.BySubdivision
                        outputFileString.AppendLine(String.Format("Number of documents missing the legals subdivision: {0}", results.Documents.Where(Function(doc) doc.LegalsWithMissingSubdivisions > 0).Count().ToString("N0")))
                        outputFileString.AppendLine(String.Format("Number of legals missing subdivision: {0}", results.Documents.Sum(Function(doc) doc.LegalsWithMissingSubdivisions).ToString("N0")))

                    Case LegalIndexingOptions.ByCity
                        outputFileString.AppendLine(String.Format("Number of documents missing the legals city: {0}", results.Documents.Where(Function(doc) doc.LegalsWithMissingCities > 0).Count().ToString("N0")))
                        outputFileString.AppendLine(String.Format("Number of legals missing city: {0}", results.Documents.Sum(Function(doc) doc.LegalsWithMissingCities).ToString("N0")))
                        outputFileString.AppendLine(String.Format("Number of documents missing the legals subdivision: {0}", results.Documents.Where(Function(doc) doc.LegalsWithMissingSubdivisions > 0).Count().ToString("N0")))
                        outputFileString.AppendLine(String.Format("Number of legals missing subdivision: {0}", results.Documents.Sum(Function(doc) doc.LegalsWithMissingSubdivisions).ToString("N0")))
                End Select
                ' Source-file problems are counted as in the analyze block, apart from the
                ' field-count line.
                outputFileString.AppendLine(String.Format("Number of lines duplicated in the source file: {0}", results.DuplicateLines.Count.ToString("N0")))
                outputFileString.AppendLine(String.Format("Number of invalid field values: {0}", results.InvalidFields.Count.ToString("N0")))
                outputFileString.AppendLine(String.Format("Number of future date values: {0}", results.FutureDateFields.Count.ToString("N0")))

                ' This is the same per-document sum of MissingRelatedDocNumbers as in the analyze
                ' block.
                outputFileString.AppendLine(String.Format("Number of related document numbers not in system: {0}", results.Documents.Sum(Function(doc) doc.MissingRelatedDocNumbers.Count).ToString("N0")))
                outputFileString.AppendLine()

                ' Instruments are reported in three steps: entries in the invalid list, documents
                ' carrying one, and how many of the invalid ones were added or left out, or would
                ' be.
                outputFileString.AppendLine(String.Format("Number of invalid instruments: {0}", results.InvalidInstruments.Count.ToString("N0")))
                outputFileString.AppendLine(String.Format("Number of documents with invalid instruments: {0}", results.Documents.Where(Function(doc) Not doc.HasValidInstrument).Count().ToString("N0")))
                ' AddedInstruments and InstrumentsNotAdded are separate collections, and this code
                ' does not require them to add up to the invalid count above.
                outputFileString.AppendLine(String.Format("Number of invalid instruments {0}added to MelriBex: {1}", If(args.IsValidating, "that would be ", ""), results.AddedInstruments.Count.ToString("N0")))
                outputFileString.AppendLine(String.Format("Number of invalid instruments {0}added to MelriBex: {1}", If(args.IsValidating, "that would NOT be ", "NOT "), results.InstrumentsNotAdded.Count.ToString("N0")))
                outputFileString.AppendLine()

                outputFileString.AppendLine(String.Format("Number of documents containing legals with invalid city mappings: {0}", results.Documents.Where(Function(doc) doc.LegalsWithInvalidCities.Any).Count().ToString("N0")))
                outputFileString.AppendLine(String.Format("Number of invalid city mappings: {0}", results.Documents.Sum(Function(d) d.LegalsWithInvalidCities.Count).ToString("N0")))
                ' Cities follow the same added and not-added pattern as instruments, reading
                ' AddedCities and CitiesNotAdded.
                outputFileString.AppendLine(String.Format("Number of invalid cities {0}added to MelriBex: {1}", If(args.IsValidating, "that would be ", ""), results.AddedCities.Count.ToString("N0")))
                outputFileString.AppendLine(String.Format("Number of invalid cities {0}added to MelriBex: {1}", If(args.IsValidating, "that would NOT be ", "NOT "), results.CitiesNotAdded.Count.ToString("N0")))
                outputFileString.AppendLine()

                ' As in the analyze block, the two document counts are added, so a document in
                ' both lists counts twice.
                outputFileString.AppendLine(String.Format("Number of documents containing invalid subdivision mappings: {0}", results.Documents.Where(Function(d) d.LegalsWithInvalidSubdivisions.Any).Count() + results.Documents.Where(Function(d) d.LegalsWithInvalidCitySubdivisionCombinations.Any).Count().ToString("N0")))
                outputFileString.AppendLine(String.Format("Number of invalid subdivision mappings: {0}", results.Documents.Sum(Function(d) d.LegalsWithInvalidSubdivisions.Count) + results.Documents.Sum(Function(e) e.LegalsWithInvalidCitySubdivisionCombinations.Count).ToString("N0")))
                outputFileString.AppendLine(String.Format("     Subdivisions that do not exist in MelriBex: {0}", results.Documents.Sum(Function(d) d.LegalsWithInvalidSubdivisions.Count).ToString("N0")))
                If _wizardData.SharedSettingsPage1.LegalIndexing = LegalIndexingOptions.ByCity Then
                    outputFileString.AppendLine(String.Format("     Subdivisions with invalid City/Subdivision combination: {0}", results.Documents.Sum(Function(d) d.LegalsWithInvalidCitySubdivisionCombinations.Count).ToString("N0")))
                End If
                ' Subdivisions follow the same added and not-added pattern, reading
                ' AddedSubdivisions and SubdivisionsNotAdded.
                outputFileString.AppendLine(String.Format("Number of invalid subdivisions {0}added to MelriBex: {1}", If(args.IsValidating, "that would be ", ""), results.AddedSubdivisions.Count.ToString("N0")))
                outputFileString.AppendLine(String.Format("Number of invalid subdivisions {0}added to MelriBex: {1}", If(args.IsValidating, "that would NOT be ", "NOT "), results.SubdivisionsNotAdded.Count.ToString("N0")))
                ' The mapped-image section matches the analyze block, plus one line counting
                ' documents that have non-sequential pages.
                If _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.MapToSourceImages Then
                    outputFileString.AppendLine()
                    outputFileString.AppendLine(String.Format("Number of .tif files mapped): {0}", results.Documents.Sum(Function(d) d.TifFilesOnDiskCount).ToString("N0")))
                    outputFileString.AppendLine(String.Format("Number of single page .tif files mapped: {0}", results.Documents.Sum(Function(d) d.TifFilesOnDiskCount).ToString("N0")))
                    outputFileString.AppendLine(String.Format("Number of multi-page .tif files mapped: {0}", results.Documents.Sum(Function(d) d.MultiPageTiffCount).ToString("N0")))
                    outputFileString.AppendLine(String.Format("Number of .tif files with invalid file formats: {0}", results.Documents.Sum(Function(d) d.ImagesWithInvalidFileNameFormats.Count).ToString("N0")))
                    outputFileString.AppendLine(String.Format("Number of documents that have valid images: {0}", results.Documents.Where(Function(d) d.ImagesThatWillBeAdded.Any).Count().ToString("N0")))
                    outputFileString.AppendLine(String.Format("Number of documents that have no valid images: {0}", results.Documents.Where(Function(d) d.ImagesThatWillBeAdded.Any = False).Count().ToString("N0")))
                    ' Counts documents with at least one non-sequential image, while the next line
                    ' counts the images themselves; one document with two such images adds 1 here
                    ' and 2 there.
                    outputFileString.AppendLine(String.Format("Number of documents that have non-sequential pages: {0}", results.Documents.Where(Function(d) d.NonSequentialPages.Any).Count().ToString("N0")))
                    outputFileString.AppendLine(String.Format("Number of images classified as non-sequential (missing at least one previous page): {0}", results.Documents.Sum(Function(d) d.NonSequentialPages.Count).ToString("N0")))
                    outputFileString.AppendLine(String.Format("Number of images duplicated in the mapped location: {0}", results.Documents.Sum(Function(d) d.DuplicateImageFiles.Count).ToString("N0")))
                    outputFileString.AppendLine(String.Format("Number of invalid .tif files: {0}", results.Documents.Sum(Function(d) d.InvalidTIFImages.Count).ToString("N0")))
                    outputFileString.AppendLine()
                    outputFileString.AppendLine("File Extension Breakdown")
                    ' The extension breakdown is built exactly as in the analyze block.
                    Dim fileTypesBreakdown As List(Of StringIntegerContainer) = results.Documents.SelectMany(Function(d) d.FileTypes, Function(d, ft) ft).DistinctBy(Function(ft) ft.StringValue).ToList()
                    For Each item In fileTypesBreakdown.OrderBy(Function(ft) ft.StringValue)
                        Dim count As Integer = results.Documents.Sum(Function(d) d.FileTypes.Where(Function(ft) ft.StringValue = item.StringValue).Count)
                        outputFileString.AppendLine(String.Format("{0}: {1}", item.StringValue, count))
                    Next
                End If

            ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.UpdateExistingProfiles OrElse _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.UpdateOrCreateProfiles OrElse
                _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.updateDataOnly OrElse _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.UpdateDocumentAndData OrElse _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.UpdateDataOnlyIfExists Then
                ' The update block first lists documents not updated, with their reasons indented
                ' below, and then the updated count and the added child records.
                outputFileString.AppendLine(String.Format("Number of records in source file: {0}", results.RecordCount.ToString("N0")))
                outputFileString.AppendLine(String.Format("Number of documents found in source files: {0}", results.Documents.Count.ToString("N0")))
                ' The trailing note is needed because the reasons overlap. The conversion-error
                ' line is limited to documents not updated, but the not-found line counts every
                ' document missing from the system, so the indented lines need not sum to this
                ' figure.
                outputFileString.AppendLine(String.Format("Number of documents {0}updated: {1} (same document can be in multiple categories below)", If(args.IsValidating, "that would not be ", "not "), results.Documents.Where(Function(item) Not item.WasOrWillBeUpdated).Count().ToString("N0")))
                outputFileString.AppendLine(String.Format("     Number of documents with data conversion errors: {0}", results.Documents.Where(Function(item) Not item.WasOrWillBeUpdated AndAlso item.DataTypeValidationError).Count().ToString("N0")))
                outputFileString.AppendLine(String.Format("     Number of documents not found in system: {0}", results.Documents.Where(Function(item) Not item.WasFoundInSystemOrSource).Count().ToString("N0")))
                ' As in the create block, this reason appears only when new instruments are added
                ' as invalid.
                If _wizardData.SharedSettingsPage2.InvalidMappedInstrumentOption = DataIntegrationWizardInvalidInstrumentOptions.AddNewInstrumentsAsInvalid Then
                    outputFileString.AppendLine(String.Format("     Number of documents with an invalid instrument code: {0}", results.Documents.Where(Function(item) Not item.HasValidInstrument).Count().ToString("N0")))
                End If
                outputFileString.AppendLine()
                ' Together with the not-updated line above, this splits all documents by
                ' WasOrWillBeUpdated.
                outputFileString.AppendLine(String.Format("Number of documents {0}updated: {1}", If(args.IsValidating, "that would be ", String.Empty), results.Documents.Where(Function(item) item.WasOrWillBeUpdated).Count().ToString("N0")))
                outputFileString.AppendLine(String.Format("Number of grantors {0}added: {1}", If(args.IsValidating, "that would be ", String.Empty), results.AddedGrantors.ToString("N0")))
                outputFileString.AppendLine(String.Format("Number of grantees {0}added: {1}", If(args.IsValidating, "that would be ", String.Empty), results.AddedGrantees.ToString("N0")))
                outputFileString.AppendLine(String.Format("Number of assessor numbers {0}added: {1}", If(args.IsValidating, "that would be ", String.Empty), results.AddedAssessors.ToString("N0")))
                outputFileString.AppendLine(String.Format("Number of related documents {0}added: {1}", If(args.IsValidating, "that would be ", String.Empty), results.AddedRelatedDocuments.ToString("N0")))
                outputFileString.AppendLine(String.Format("Number of legals {0}added: {1}", If(args.IsValidating, "that would be ", String.Empty), results.AddedLegals.ToString("N0")))
                outputFileString.AppendLine(String.Format("     Number of trs records {0}added: {1}", If(args.IsValidating, "that would be ", String.Empty), results.AddedTRSRecords.ToString("N0")))
                outputFileString.AppendLine(String.Format("Number of birth records {0}added: {1}", If(args.IsValidating, "that would be ", String.Empty), results.AddedBirthRecords.ToString("N0")))
                outputFileString.AppendLine(String.Format("Number of death records {0}added: {1}", If(args.IsValidating, "that would be ", String.Empty), results.AddedDeathRecords.ToString("N0")))
                outputFileString.AppendLine(String.Format("Number of PT55 records {0}added: {1}", If(args.IsValidating, "that would be ", String.Empty), results.AddedPT55Records.ToString("N0")))
                outputFileString.AppendLine(String.Format("     Number of PT55 Party Name records {0}added: {1}", If(args.IsValidating, "that would be ", String.Empty), results.AddedPT55PartyNames.ToString("N0")))
                outputFileString.AppendLine()
                ' Legal gaps follow the same indexing rules as the other blocks.
                Select Case _wizardData.SharedSettingsPage1.LegalIndexing
                    Case LegalIndexingOptions.BySubdivision
                        outputFileString.AppendLine(String.Format("Number of documents missing the legals subdivision: {0}", results.Documents.Where(Function(doc) doc.LegalsWithMissingSubdivisions > 0).Count().ToString("N0")))
                        outputFileString.AppendLine(String.Format("Number of legals missing subdivision: {0}", results.Documents.Sum(Function(doc) doc.LegalsWithMissingSubdivisions).ToString("N0")))

                    Case LegalIndexingOptions.ByCity
                        outputFileString.AppendLine(String.Format("Number of documents missing the legals city: {0}", results.Documents.Where(Function(doc) doc.LegalsWithMissingCities > 0).Count().ToString("N0")))
                        outputFileString.AppendLine(String.Format("Number of legals missing city: {0}", results.Documents.Sum(Function(doc) doc.LegalsWithMissingCities).ToString("N0")))
                        outputFileString.AppendLine(String.Format("Number of documents missing the legals subdivision: {0}", results.Documents.Where(Function(doc) doc.LegalsWithMissingSubdivisions > 0).Count().ToString("N0")))
                        outputFileString.AppendLine(String.Format("Number of legals missing subdivision: {0}", results.Documents.Sum(Function(doc) doc.LegalsWithMissingSubdivisions).ToString("N0")))
                End Select
                ' Results-wide problem collections are counted directly, as in the create block.
                outputFileString.AppendLine(String.Format("Number of lines duplicated in the source file: {0}", results.DuplicateLines.Count.ToString("N0")))
                outputFileString.AppendLine(String.Format("Number of invalid field values: {0}", results.InvalidFields.Count.ToString("N0")))
                outputFileString.AppendLine(String.Format("Number of future date values: {0}", results.FutureDateFields.Count.ToString("N0")))

                outputFileString.AppendLine(String.Format("Number of related document numbers not in system: {0}", results.Documents.Sum(Function(doc) doc.MissingRelatedDocNumbers.Count).ToString("N0")))
                outputFileString.AppendLine()

                ' Instruments are reported in the same three steps as in the create block.
                outputFileString.AppendLine(String.Format("Number of invalid instruments: {0}", results.InvalidInstruments.Count.ToString("N0")))
                outputFileString.AppendLine(String.Format("Number of documents with invalid instruments: {0}", results.Documents.Where(Function(doc) Not doc.HasValidInstrument).Count().ToString("N0")))
                outputFileString.AppendLine(String.Format("Number of invalid instruments {0}added to MelriBex: {1}", If(args.IsValidating, "that would be ", ""), results.AddedInstruments.Count.ToString("N0")))
                outputFileString.AppendLine(String.Format("Number of invalid instruments {0}added to MelriBex: {1}", If(args.IsValidating, "that would NOT be ", "NOT "), results.InstrumentsNotAdded.Count.ToString("N0")))
                outputFileString.AppendLine()

                ' Cities use the same added and not-added pattern as in the create block.
                outputFileString.AppendLine(String.Format("Number of documents containing legals with invalid city mappings: {0}", results.Documents.Where(Function(doc) doc.LegalsWithInvalidCities.Any).Count().ToString("N0")))
                outputFileString.AppendLine(String.Format("Number of invalid city mappings: {0}", results.Documents.Sum(Function(d) d.LegalsWithInvalidCities.Count).ToString("N0")))
                outputFileString.AppendLine(String.Format("Number of invalid cities {0}added to MelriBex: {1}", If(args.IsValidating, "that would be ", ""), results.AddedCities.Count.ToString("N0")))
                outputFileString.AppendLine(String.Format("Number of invalid cities {0}added to MelriBex: {1}", If(args.IsValidating, "that would NOT be ", "NOT "), results.CitiesNotAdded.Count.ToString("N0")))
                outputFileString.AppendLine()

                ' The two document counts are added here too, so a document in both subdivision
                ' lists counts twice.
                outputFileString.AppendLine(String.Format("Number of documents containing invalid subdivision mappings: {0}", results.Documents.Where(Function(d) d.LegalsWithInvalidSubdivisions.Any).Count() + results.Documents.Where(Function(d) d.LegalsWithInvalidCitySubdivisionCombinations.Any).Count().ToString("N0")))
                outputFileString.AppendLine(String.Format("Number of invalid subdivision mappings: {0}", results.Documents.Sum(Function(d) d.LegalsWithInvalidSubdivisions.Count) + results.Documents.Sum(Function(e) e.LegalsWithInvalidCitySubdivisionCombinations.Count).ToString("N0")))
                outputFileString.AppendLine(String.Format("Number of invalid subdivisions {0}added to MelriBex: {1}", If(args.IsValidating, "that would be ", ""), results.AddedSubdivisions.Count.ToString("N0")))
                outputFileString.AppendLine(String.Format("Number of invalid subdivisions {0}added to MelriBex: {1}", If(args.IsValidating, "that would NOT be ", "NOT "), results.SubdivisionsNotAdded.Count.ToString("N0")))
                ' The mapped-image section, with its non-sequential document line, matches the
                ' create block.
                If _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.MapToSourceImages Then
                    outputFileString.AppendLine()
                    outputFileString.AppendLine(String.Format("Number of .tif files mapped): {0}", results.Documents.Sum(Function(d) d.TifFilesOnDiskCount).ToString("N0")))
                    outputFileString.AppendLine(String.Format("Number of single page .tif files mapped: {0}", results.Documents.Sum(Function(d) d.TifFilesOnDiskCount).ToString("N0")))
                    outputFileString.AppendLine(String.Format("Number of multi-page .tif files mapped: {0}", results.Documents.Sum(Function(d) d.MultiPageTiffCount).ToString("N0")))
                    outputFileString.AppendLine(String.Format("Number of .tif files with invalid file formats: {0}", results.Documents.Sum(Function(d) d.ImagesWithInvalidFileNameFormats.Count).ToString("N0")))
                    outputFileString.AppendLine(String.Format("Number of documents that have valid images: {0}", results.Documents.Where(Function(d) d.ImagesThatWillBeAdded.Any).Count().ToString("N0")))
                    outputFileString.AppendLine(String.Format("Number of documents that have no valid images: {0}", results.Documents.Where(Function(d) d.ImagesThatWillBeAdded.Any = False).Count().ToString("N0")))
                    outputFileString.AppendLine(String.Format("Number of documents that have non-sequential pages: {0}", results.Documents.Where(Function(d) d.NonSequentialPages.Any).Count().ToString("N0")))
                    outputFileString.AppendLine(String.Format("Number of images classified as non-sequential (missing at least one previous page): {0}", results.Documents.Sum(Function(d) d.NonSequentialPages.Count).ToString("N0")))
                    outputFileString.AppendLine(String.Format("Number of images duplicated in the mapped location: {0}", results.Documents.Sum(Function(d) d.DuplicateImageFiles.Count).ToString("N0")))
                    outputFileString.AppendLine(String.Format("Number of invalid .tif files: {0}", results.Documents.Sum(Function(d) d.InvalidTIFImages.Count).ToString("N0")))
                    outputFileString.AppendLine()
                    outputFileString.AppendLine("File Extension Breakdown")
                    ' Rows are built, sorted and counted exactly as in the analyze block.
                    Dim fileTypesBreakdown As List(Of StringIntegerContainer) = results.Documents.SelectMany(Function(d) d.FileTypes, Function(d, ft) ft).DistinctBy(Function(ft) ft.StringValue).ToList()
                    For Each item In fileTypesBreakdown.OrderBy(Function(ft) ft.StringValue)
                        Dim count As Integer = results.Documents.Sum(Function(d) d.FileTypes.Where(Function(ft) ft.StringValue = item.StringValue).Count)
                        outputFileString.AppendLine(String.Format("{0}: {1}", item.StringValue, count))
                    Next
                End If

            ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.DeleteProfiles Then
                ' The delete block reports the lookup results, the reasons documents are kept, and
                ' then the image counts on the database and on disk.
                outputFileString.AppendLine(String.Format("Number of records in source file: {0}", results.RecordCount.ToString("N0")))
                outputFileString.AppendLine(String.Format("Number of lines duplicated in the source file: {0}", results.DuplicateLines.Count.ToString("N0")))
                outputFileString.AppendLine(String.Format("Number of documents found in source files: {0}", results.Documents.Count.ToString("N0")))
                ' The label names a wider match key (Doc #, Department, Book, Page, VolCert) than
                ' the Doc # plus Department named in the analyze block.
                outputFileString.AppendLine(String.Format("Number of documents found in MelriBex (Doc # + Department + Book + Page + VolCert): {0}", results.Documents.Where(Function(item) item.WasFoundInSystemOrSource).Count().ToString("N0")))
                outputFileString.AppendLine(String.Format("Number of documents not found in MelriBex (Doc # + Department + Book + Page + VolCert): {0}", results.Documents.Where(Function(item) Not item.WasFoundInSystemOrSource).Count().ToString("N0")))
                ' The print queue and receipt lines count documents by their association flags
                ' alone; this code does not also require the documents to be found.
                outputFileString.AppendLine(String.Format("Number of documents in the public print queue ({0} deleted): {1}", If(args.IsValidating, "that would not be ", "not "), results.Documents.Where(Function(item) item.IsAssociatedWithPrintQueue).Count().ToString("N0")))
                outputFileString.AppendLine(String.Format("Number of documents associated with receipts ({0} deleted): {1}", If(args.IsValidating, "that would not be ", "not "), results.Documents.Where(Function(item) item.IsAssociatedWithReceipt).Count().ToString("N0")))
                ' Only documents that are both found and flagged by WasOrWillBeDeleted are counted
                ' as deleted.
                outputFileString.AppendLine(String.Format("Number of documents {0}deleted: {1}", If(args.IsValidating, "that would be ", String.Empty), results.Documents.Where(Function(item) item.WasFoundInSystemOrSource AndAlso item.WasOrWillBeDeleted).Count().ToString("N0")))
                ' Images known to the database are taken as those found on disk plus those not
                ' found, e.g. 3 on disk and 1 missing give 4.
                outputFileString.AppendLine(String.Format("Number of images found in database: {0}", results.Documents.Sum(Function(doc) doc.ImagesFoundOnDisk.Count + doc.ImagesNotFoundOnDisk.Count).ToString("N0")))
                outputFileString.AppendLine(String.Format("Number of images found on disk: {0}", results.Documents.Sum(Function(doc) doc.ImagesFoundOnDisk.Count).ToString("N0")))
                outputFileString.AppendLine(String.Format("Number of images not found on disk: {0}", results.Documents.Sum(Function(doc) doc.ImagesNotFoundOnDisk.Count).ToString("N0")))
                ' Images deleted from the database and from disk come from separate per-document
                ' lists, so the two totals can differ.
                outputFileString.AppendLine(String.Format("Number of images {0}deleted from database: {1}", If(args.IsValidating, "that will be ", String.Empty), results.Documents.Sum(Function(doc) doc.ImagesDeletedFromDatabase.Count).ToString("N0")))
                outputFileString.AppendLine(String.Format("Number of images {0}deleted from disk: {1}", If(args.IsValidating, "that will be ", String.Empty), results.Documents.Sum(Function(doc) doc.ImagesDeletedFromDisk.Count).ToString("N0")))
                ' The line for images that could not be deleted is written only on a real run,
                ' never during validation.
                If args.IsValidating = False Then
                    outputFileString.AppendLine(String.Format("Number of images that could not be deleted from disk due to errors: {0}", results.Documents.Sum(Function(doc2) doc2.ImagesErrorWhileDeleting.Count).ToString("N0")))
                End If
            End If

            ' The whole summary goes to disk in this one call, at the path built from the output
            ' folder and the chosen name.
            _WriteAllTextToFile(outputFileString.ToString(), outputFilePath)
        End If

    End Sub

#End Region

End Class
