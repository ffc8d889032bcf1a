' Scans image folders during an import and decides which TIFF pages belong to which documents and
' whether each page should be added to MelriBex. _RecurseImageDirectory walks a folder tree
' depth-first and records every visible file in the results. For TIFF files with a valid name, it
' also sorts the document into found or not-found listings, against MelriBex or the data file
' depending on the wizard's Step1 choice. _RecurseImageDirectoryForImagesOnlyAttachToExisting
' groups TIFFs by document number, looks each document up, can delete its existing images, and
' then flags and copies each page. The per-page helpers run in a set order, because the existence
' checks set the flags that _DeterminIfImageShouldBeAddedToMelriBex reads.
Imports System.ComponentModel
Imports System.IO
Imports System.Transactions
Imports BrateNo.Common.Core
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Events
Imports BrateNo.Common.Extensions
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.DataIntegrationWizard
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.DataAccess.DAL
Imports NameParser
Imports Index_Extractor.Dol
Imports Index_Extractor.Types
Partial Public Class DataIntegrationProcessor

#Region "Class Level Variables"

#End Region

    ''' <summary>
    ''' Subdirectories are processed before the files of the current directory, so the deepest
    ''' folders are listed first. Every visible file is counted, not only TIFFs, and one progress
    ''' event is published per file.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.UIProcessing)>
    Private Sub _RecurseImageDirectory(directoryToProcess As String, isValidating As Boolean, results As ImageResults, Optional dataResults As DataIntegrationWorkerReadFileResults = Nothing)

        Dim directory As New DirectoryInfo(directoryToProcess)
        ' These locals are declared once per call and passed into the name check for each file, so
        ' their values carry over between loop iterations.
        Dim documentNumber As String = String.Empty
        Dim documentExists As Boolean
        Dim groupDocumentNumber As String = String.Empty
        Dim imageFileIsValid As Boolean

        ' The cancel flag is checked here and again before each file; each recursive call makes
        ' the same check on entry, so a cancel stops the walk at every level.
        If Not IsCancelling Then

            'folder level
            For Each subDirectory In directory.GetDirectories()
                _RecurseImageDirectory(subDirectory.FullName, isValidating, results, dataResults)
            Next

            'if tiff file is valid do we have a record in docpro?
            For Each imageFile In directory.GetFiles().Where(Function(file) Not file.Attributes.HasFlag(FileAttributes.Hidden)).ToList().OrderBy(Function(file) file.Name).ToList()

                If IsCancelling Then

                    Exit For

                End If

                ' Sources are matched by the name of the file's own folder. SingleOrDefault throws
                ' if more than one source listing has that DisplayText, so each folder name must
                ' appear at most once.
                Dim existingSource = results.SourceFilesListing.SingleOrDefault(Function(s) s.DisplayText = imageFile.Directory.Name)
                _SetSourceAndCheckForDuplicateSourceFile(results, imageFile, existingSource)
                _SetFileType(results, imageFile)

                ' The match is on a substring of the lower-cased extension, so both ".tif" and
                ' ".tiff" qualify.
                If imageFile.Extension.ToLower.Contains("tif") Then

                    ' Only files whose name passes the format check reach the document lookups;
                    ' invalid TIFFs still get their file details recorded below.
                    imageFileIsValid = _CheckInvalidFileNameFormatAndSetDocument(results, imageFile, documentNumber, groupDocumentNumber)

                    ' add document to document found/not found listings
                    If imageFileIsValid Then

                        Dim images As List(Of Integer)
                        Dim documentId As Integer?

                        If _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.ImportImagesNewDocumentsAndImagesAttachedToExistingDocuments Then
                            ' Both listings are searched before the existence check, so the
                            ' matching entry is ready for whichever handler runs.
                            Dim foundDocument = results.DocumentsFoundInMelriBex.SingleOrDefault(Function(d) d.DocumentNumber = groupDocumentNumber)
                            Dim notFoundDocument = results.DocumentsNotFoundInMelriBex.SingleOrDefault(Function(d) d.DocumentNumber = groupDocumentNumber)

                            ' The document is looked up by its group number within the department
                            ' chosen on the first settings page.
                            documentExists = _documentDal.Value.DoesDocumentExist(groupDocumentNumber, _wizardData.SharedSettingsPage1.DepartmentId)

                            If documentExists Then
                                _HandleDocumentFromImageFoundInMelriBex(results, documentNumber, groupDocumentNumber, isValidating, foundDocument)
                                images = foundDocument.PagesOLD
                                documentId = foundDocument.DocumentId
                            Else
                                _HandleDocumentFromImageNotFoundInMelriBex(results, documentNumber, groupDocumentNumber, notFoundDocument)
                                images = notFoundDocument.PagesOLD
                                ' 0 marks a document not yet in MelriBex.
                                documentId = 0
                            End If

                        ElseIf _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.ImportImagesNewAndExistingDocumentsFromKTDataFile Then

                            ' Without data file results this branch classifies nothing, and
                            ' documentId stays without a value.
                            If dataResults IsNot Nothing Then
                                Dim datafileDocument = dataResults.Documents.SingleOrDefault(Function(d) d.DocumentNumber = groupDocumentNumber)

                                'document in from data file
                                'document not in data file

                                If datafileDocument Is Nothing Then
                                    Dim foundDocument = results.DocumentsNotFoundInDataFile.SingleOrDefault(Function(d) d.DocumentNumber = groupDocumentNumber)
                                    _HandleDocumentFromImageNotFoundInDataFile(results, documentNumber, groupDocumentNumber, isValidating, foundDocument)
                                    images = foundDocument.PagesOLD
                                Else
                                    Dim foundDocument = results.DocumentsFoundInDataFile.SingleOrDefault(Function(d) d.DocumentNumber = groupDocumentNumber)
                                    _HandleDocumentFromImageFoundInDataFile(results, documentNumber, groupDocumentNumber, isValidating, foundDocument)
                                    images = foundDocument.PagesOLD
                                End If

                            End If
                        End If

                        ' The non-sequential check gets the document's collected page list and the
                        ' id chosen above: the stored id, 0 for a new document, or no value on the
                        ' data-file path.
                        _HandleNonSequentialCheckOLD(documentNumber, groupDocumentNumber, documentId, images, results.NonSequentialPages)

                    End If

                    ' Runs for every TIFF, whether or not its name was valid.
                    _SetTifFileDetails(results, imageFile)

                End If

                ' Progress is reported as one unit per file with the value 0, including non-TIFF
                ' files.
                AlbeTecModule.BrateNoEventAggregator.GetEvent(Of DataIntegrationWorkerBackgroundWorkerReportedProgress)().Publish(0)

            Next


        End If

    End Sub

    'only have image files, no data file
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.UIProcessing)>
    Private Sub _RecurseImageDirectoryForImagesOnlyAttachToExisting(imagesFolder As String, validationOnly As Boolean, Optional ByRef dataResults As DataIntegrationWorkerReadFileResults = Nothing)

        ' These objects are created once and reused for every file, so each file overwrites the
        ' previous document's state instead of getting a fresh instance.
        Dim currentDocument As New DocumentWithPagesListing
        Dim previousDocument As New DocumentWithPagesListing
        Dim currentPage As New Page
        Dim addImage As Boolean

        Dim imagesDirectory As New DirectoryInfo(imagesFolder)

        ' Only TIFF files in this folder are read here; subfolders are handled after all files,
        ' which is the reverse of the order used by _RecurseImageDirectory.
        Dim tiffFiles = imagesDirectory.GetFiles("*.tif*").
                        Where(Function(file) Not file.Attributes.HasFlag(FileAttributes.Hidden)).ToList()

        Dim previousDocumentNumber As Boolean
        ' The processed list is local to each call, so a document number that appears in two
        ' folders is handled once per folder.
        Dim processedDocuments As New List(Of String)

        For Each imageFile In tiffFiles.OrderBy(Function(file) file.Name).ToList()

            addImage = True
            If IsCancelling Then

                'tell everyone that we want to stop what we started
                'responsibility is up to each developer how to handle it nicely
                Exit For

            End If

            If imageFile.Extension.ToLower.Contains("tif") Then
                ' The first file of a document triggers the work for the whole document; later
                ' files with the same number are skipped through processedDocuments.
                addImage = _InitializeCurrentDocumentAndPage(imageFile, currentPage, currentDocument)
            End If

            'only do this if we havn't already processed this same document
            If addImage AndAlso Not processedDocuments.Contains(currentDocument.DocumentNumber) Then

                previousDocumentNumber = False

                _HandleMelriBexExistenceCheck(currentDocument, currentPage)

                ' For a document not in MelriBex, DocumentId is 0 at this point, so existing
                ' images are requested for id 0.
                Dim existingImages = _documentDal.Value.GetImagesForDocument(currentDocument.DocumentId.Value)

                ' Pages is cleared so that the per-file loop below rebuilds the page list from the
                ' sibling files alone. ExistingPages holds the stored images in page-number order,
                ' with paths relative to the image store.
                currentDocument.Pages.Clear()
                currentDocument.ExistingPages = existingImages.Select(Function(image) New Page With {.FoundInMelriBex = True, .FileName = image.Filename, .FullFileName = Path.Combine(image.RelativePath, image.Filename), .PageNumber = image.PageNumber.Value}).OrderBy(Function(i) i.PageNumber).ToList()

                ' For example, document 12345 with the dash format gives the pattern
                ' "12345-*.tif", and with any other format it gives "12345.*.tif".
                Dim separator As String = If(_wizardData.SharedSettingsPage1.ImageNameFormatId = ImageFileNameFormat.DocNumberDashPageNumber, "-", ".")

                Dim allTheSameDocuments = Directory.GetFiles(imageFile.DirectoryName, $"{currentDocument.DocumentNumber}{separator}*.tif").ToList()

                ' The current file also matches the pattern, so it is initialized again here along
                ' with its siblings, in name order.
                For Each document In allTheSameDocuments.OrderBy(Function(s) s).ToList()
                    Dim newDocument = New FileInfo(document)
                    _InitializeCurrentDocumentAndPage(newDocument, currentPage, currentDocument)
                    _HandleMelriBexExistenceCheck(currentDocument, currentPage)
                Next

                ' Pages are processed only when the document exists in MelriBex and at least
                ' one page is already flagged to add.
                Dim findExistingDocument As Boolean = If(currentDocument.FoundInMelriBex, currentDocument.Pages.Any(Function(p) p.AddToMelriBex), False)

                If findExistingDocument Then

                    ' Existing images are removed only when the Step2 choice asks for it, the
                    ' document already has images, the ignore setting is off, and this is a real
                    ' run.
                    If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.DeleteAnyExistingImagesAndAddImagesAttachedToExistingDocuments AndAlso
                            currentDocument.ExistingPages.Any() AndAlso
                            Not _wizardData.SharedSettingsPage1.IgnoreDocumentsWithExistingImages AndAlso
                            Not validationOnly Then

                        'delete existing images from db
                        _documentDal.Value.DeleteDocumentImages(currentDocument.DocumentId.Value)

                        'remove files from disk
                        For Each existingPage In currentDocument.ExistingPages
                            ' Each file is deleted in its own Try, so one failure marks only that
                            ' page with ErrorRemoving and the loop continues with the remaining
                            ' pages.
                            Try

                                ' Stored relative paths are resolved under the Images folder of
                                ' ResourcePath.
                                Dim fileToRemove = Path.Combine(ResourcePath, "Images", existingPage.FullFileName)

                                If File.Exists(fileToRemove) Then
                                    If Not validationOnly Then
                                        File.Delete(fileToRemove)
                                    End If
                                    existingPage.FoundOnDisk = True
                                Else
                                    existingPage.FoundOnDisk = False
                                End If

                            Catch ex As Exception
                                existingPage.ErrorRemoving = True
                            End Try
                        Next

                        previousDocumentNumber = True

                    End If

                    ' For each page, the data-file and non-sequential flags must be set before the
                    ' add decision, because _DeterminIfImageShouldBeAddedToMelriBex reads them.
                    For Each documentPage In currentDocument.Pages

                        If dataResults IsNot Nothing Then
                            _HandleDataFileExistenceCheck(currentDocument, documentPage, dataResults)
                        End If

                        _HandleNonSequentialCheck(currentDocument, documentPage)
                        _DeterminIfImageShouldBeAddedToMelriBex(documentPage, currentDocument, validationOnly)

                        If Not validationOnly Then

                            ' Only documents found in MelriBex reach here, so DocumentId is the
                            ' real id, not 0.
                            If documentPage.AddToMelriBex AndAlso currentDocument.DocumentId.HasValue Then
                                ' FullFileName is used as given, so it must point to the source
                                ' file on disk.
                                Dim pageFile As New FileInfo(documentPage.FullFileName)
                                _AddNewImageToDatabaseAndCopyFile(pageFile, currentDocument.DocumentNumber, currentDocument.DocumentId.Value, documentPage.PageNumber, currentDocument.DateRecorded)
                            End If

                        End If

                    Next
                End If
            End If

            'keep track of the documents being processed, mainly for testing, not saving to db for now as it may not be needed in production
            If Not processedDocuments.Contains(currentDocument.DocumentNumber) Then
                ' The document number is recorded even when the file was skipped, so later files
                ' of the same document in this folder are not processed again.
                processedDocuments.Add(currentDocument.DocumentNumber)
            End If

            AlbeTecModule.BrateNoEventAggregator.GetEvent(Of DataIntegrationWorkerBackgroundWorkerReportedProgress)().Publish(0)

        Next

        ' Subfolders are visited only after all files here are done, and not at all once
        ' cancelling.
        If Not IsCancelling Then

            For Each subDirectory In imagesDirectory.GetDirectories
                _RecurseImageDirectoryForImagesOnlyAttachToExisting(subDirectory.FullName, validationOnly, dataResults)
            Next

        End If

    End Sub

    ''' <summary>
    ''' Any Step1 or Step2 choice not matched here leaves AddToMelriBex unchanged.
    ''' </summary>
    Private Sub _DeterminIfImageShouldBeAddedToMelriBex(ByRef currentPage As Page, ByRef currentDocument As DocumentWithPagesListing, validationOnly As Boolean)

        If _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.ImportImagesNewDocumentsAndImagesAttachedToExistingDocuments Then

            ' Existing images are deleted for this choice, so a page already in MelriBex is
            ' still added.
            If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.DeleteAnyExistingImagesAndAddImagesAttachedToExistingDocuments Then

                ' Every branch below requires that the page is not non-sequential and not
                ' duplicated in the source, so such pages are never added.
                currentPage.AddToMelriBex = currentDocument.FoundInMelriBex AndAlso
                                        Not currentPage.IsNonSequential AndAlso
                                        Not currentPage.IsDuplicatedInSource

            Else

                currentPage.AddToMelriBex = currentDocument.FoundInMelriBex AndAlso
                                        Not currentPage.FoundInMelriBex AndAlso
                                        Not currentPage.IsNonSequential AndAlso
                                        Not currentPage.IsDuplicatedInSource

            End If

        ElseIf _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.ImportImagesNewAndExistingDocumentsFromKTDataFile Then

            ' Example: the document is in MelriBex, page 3 is not, the document is in the data
            ' file, and the page is sequential and unique; AddToMelriBex becomes True. If page 3
            ' already exists in MelriBex, it becomes False.
            If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AttachNewPagesToExistingDocumentsOnly Then

                currentPage.AddToMelriBex = currentDocument.FoundInMelriBex AndAlso
                                    Not currentPage.FoundInMelriBex AndAlso
                                    currentPage.DocumentFoundInDataFile AndAlso
                                    Not currentPage.IsNonSequential AndAlso
                                    Not currentPage.IsDuplicatedInSource

            ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AttachImagesToNewDocumentsAndNewPagesAttachedToExistingDocuments Then


                ' Validation flags pages of documents not yet in MelriBex, while the real run
                ' adds pages only to documents that already exist.
                If validationOnly Then

                    'wanna create the doc and pages in BrateNo
                    'so need to set all pages like needed pages that do exist in datafile as well as new pages in melribex

                    currentPage.AddToMelriBex = Not currentDocument.FoundInMelriBex AndAlso
                                    Not currentPage.FoundInMelriBex AndAlso
                                    currentPage.DocumentFoundInDataFile AndAlso
                                    Not currentPage.IsNonSequential AndAlso
                                    Not currentPage.IsDuplicatedInSource

                Else

                    ' The real run mirrors the validation rule, but only for documents that
                    ' already exist in MelriBex.
                    currentPage.AddToMelriBex = currentDocument.FoundInMelriBex AndAlso
                                    Not currentPage.FoundInMelriBex AndAlso
                                    currentPage.DocumentFoundInDataFile AndAlso
                                    Not currentPage.IsNonSequential AndAlso
                                    Not currentPage.IsDuplicatedInSource

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' The match is on document number only, so every page of a document gets the same
    ''' DocumentFoundInDataFile value.
    ''' </summary>
    Private Sub _HandleDataFileExistenceCheck(ByRef currentDocument As DocumentWithPagesListing, ByRef currentPage As Page, dataResults As DataIntegrationWorkerReadFileResults)
        ' The number is copied to a local because a VB lambda cannot refer to a ByRef parameter.
        Dim documentNumber = currentDocument.DocumentNumber
        currentPage.DocumentFoundInDataFile = dataResults.Documents.Any(Function(d) d.DocumentNumber = documentNumber)
    End Sub

    ''' <summary>
    ''' Sets document-level and page-level existence flags, calling the database for the document
    ''' only while DocumentId has no value.
    ''' </summary>
    Private Sub _HandleMelriBexExistenceCheck(ByRef currentDocument As DocumentWithPagesListing, ByRef currentPage As Page)
        ' After this block, DocumentId holds the stored id or 0, so later calls for the same
        ' document skip the document lookup.
        If Not currentDocument.DocumentId.HasValue Then
            currentDocument.FoundInMelriBex = _documentDal.Value.DoesDocumentExist(currentDocument.DocumentNumber, _wizardData.SharedSettingsPage1.DepartmentId)
            If currentDocument.FoundInMelriBex Then
                'if documentFoundInDocproAndKtFile set the record date
                Dim findDocument = _documentDal.Value.GetDocument(currentDocument.DocumentNumber, _wizardData.SharedSettingsPage1.DepartmentId)
                If Not findDocument Is Nothing Then
                    currentDocument.DocumentId = findDocument.DocumentId
                    ' The stored recorded date is used when present; otherwise _GetRecordDate
                    ' supplies one.
                    currentDocument.DateRecorded = If(findDocument.DateRecorded.HasValue, findDocument.DateRecorded.Value, _GetRecordDate())
                End If
            Else
                ' 0 marks a document that is not in MelriBex, so DocumentId.Value can still be
                ' read later.
                currentDocument.DocumentId = 0
                ' For a new document, DateRecorded is set only when a default record date is
                ' configured; otherwise it keeps its earlier value.
                If _wizardData.SharedSettingsPage1.DefaultRecordDate.HasValue Then
                    currentDocument.DateRecorded = _GetRecordDate()
                End If
            End If
        End If

        ' Page existence is checked only for documents found in MelriBex; for other documents, the
        ' page's FoundInMelriBex flag is left unchanged.
        If currentDocument.FoundInMelriBex Then
            currentPage.FoundInMelriBex = _documentDal.Value.DoesPageExist(currentDocument.DocumentId.Value, currentPage.PageNumber)
        End If
    End Sub
End Class
