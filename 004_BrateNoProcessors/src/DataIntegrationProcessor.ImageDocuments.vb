' Builds document and image records for the data integration wizard and sorts scanned image files
' into result lists while the wizard analyzes, creates or attaches documents. Each file name is
' parsed into a document number and a page number. The result goes into the shared ImageResults or
' into a per-document list. The first sighting of a document number, or of an invalid file name,
' may also be appended to a text file in the configured output folder. That file's name ends in a
' StartTime stamp, so one run collects its lines in the same files. Which output file is chosen
' depends on the wizard's Step1Choice and Step2Choice and on whether the pass is validating. Page
' order is checked by walking down from a page toward page 1, first in the pages already gathered
' and then, for an existing document, in the database.
Imports System.IO
Imports BrateNo.DataAccess.DAL
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Entities
Imports BrateNo.Common.POCO.DataIntegrationWizard

Partial Public Class DataIntegrationProcessor

#Region "Constants"

#End Region

    ''' <summary>
    ''' Add a new entry to Document table to create a new document
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Obsolete)>
    Private Function _AddNewDocument(ByVal documentNumber As String) As Integer
        ' The new document takes its department and notes from the first shared settings page and
        ' is stamped with the current time. Every free-text field is set to an empty string rather
        ' than left unset.
        Dim document As New DocumentEntity
        document.DocumentNumber = documentNumber
        document.DepartmentId = _wizardData.SharedSettingsPage1.DepartmentId
        document.DocumentDate = Now
        ' The padded number is the document number left-filled with zeros to 20 characters, so
        ' "123" becomes seventeen zeros followed by 123. A number that is already 20 characters or
        ' longer is stored unchanged.
        document.DocumentNumberPadded = documentNumber.PadLeft(20, "0"c)
        document.ReturnToSelectionName = String.Empty
        document.ReceivedFrom = String.Empty
        document.ReturnTo = String.Empty
        document.ReturnAddressLine1 = String.Empty
        document.ReturnAddressLine2 = String.Empty
        document.ReturnCity = String.Empty
        document.ReturnState = String.Empty
        document.ReturnZip = String.Empty
        document.Notes = _wizardData.SharedSettingsPage1.Notes
        document.UCCDescription = String.Empty
        document.ReleasedBy = String.Empty
        document.FileNumber = String.Empty
        document.CreateDateTime = Now
        document.CreatorId = 1
        document.LastModifiedDateTime = Now
        document.LastModificationId = 1
        document.PrintReturnLabel = True
        document.IsERecorded = False
        document.EVendorId = 0
        document.InternalNotes = String.Empty
        document.Source = "PAPER"
        document.ReturnMethod = String.Empty
        ' DateRecorded is filled from _GetRecordDate only when the new entity holds no value for
        ' it.
        If Not document.DateRecorded.HasValue Then
            document.DateRecorded = _GetRecordDate()
        End If
        document.ReceiptId = 0
        document.Pages = 0

        ' The event log entry is saved in the same call as the document, and it names the
        ' workstation returned by _GetMachineName.
        Dim eventLog As New EventLogEntity
        eventLog.Title = "Document Created"
        eventLog.UserId = 1
        eventLog.EventDateTime = Now
        eventLog.Details = "Document was converted into MelriBex."
        eventLog.ItemType = EventItemTypes.Document
        eventLog.Workstation = _GetMachineName()

        ' The document's single instrument comes from the wizard settings and is marked primary,
        ' with book and page left empty.
        Dim documentInst As New DocumentInstrumentEntity
        documentInst.InstrumentId = _wizardData.SharedSettingsPage1.InstrumentId
        documentInst.Book = String.Empty
        documentInst.Page = String.Empty
        documentInst.IsPrimary = True

        ' Save the Document, EventLog and DocumentInstrument to the database
        _documentDal.Value.AddOrUpdateDocumentEntityWithRelatedEntities(document, eventLog, documentInst, Nothing, Nothing, Nothing, Nothing,
                                                          Nothing, Nothing, Nothing, False, False, False, False, False, False, False, False, False)

        ' The id is read from the entity after the save call, so callers get whatever DocumentId
        ' the entity holds once AddOrUpdateDocumentEntityWithRelatedEntities returns.
        Return document.DocumentId
    End Function

    ''' <summary>
    ''' Add a new entry to Images table and increment page count on the document
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Obsolete)>
    Private Sub _AddNewImageToDatabase(ByVal fileName As String, ByVal documentId As Integer, ByVal pageNumber As Integer, ByVal recordDate As Date)
        ' The file name is stored exactly as given, and unlike _AddNewImageToDatabaseAndCopyFile
        ' nothing is copied on disk.
        Dim newImage As New ImageEntity
        newImage.DocumentId = documentId
        newImage.Filename = fileName
        newImage.ImageTypeId = 1
        newImage.PageNumber = pageNumber
        newImage.LastModified = Now
        ' The relative path is the department name, the year, the abbreviated month name and the
        ' two-digit day. Day 5 becomes "05". MonthName follows the current culture, so month 3
        ' gives Mar under an English culture.
        newImage.RelativePath = IO.Path.Combine(_wizardData.SharedSettingsPage1.DepartmentName, recordDate.Year.ToString, MonthName(recordDate.Month, True), recordDate.Day.ToString("00"))
        _imageDal.Value.AddImageEntityAndIncrementDocumentPages(newImage)
    End Sub

    ''' <summary>
    ''' Copy the imageFile to the ResourcePath. Create a new DB entry for the image,
    ''' Adds it to the Document record and increments the Pages on the Document record
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Obsolete)>
    Private Sub _AddNewImageToDatabaseAndCopyFile(imageFile As FileInfo, ByVal documentNumber As String, ByVal documentId As Integer, ByVal pageNumber As Integer, ByVal recordDate As Date)
        Dim newImage As New ImageEntity
        Dim separator As String
        ' DocNumberDashPageNumber selects a dash, and every other value selects a dot.
        If _wizardData.SharedSettingsPage1.ImageNameFormatId = ImageFileNameFormat.DocNumberDashPageNumber Then
            separator = "-"
        Else
            separator = "."
        End If
        ' The stored and copied name is the document number, the separator and the page
        ' zero-filled to four digits, always ending in .tif whatever the source file's extension.
        ' Document 123, page 7 gives 123-0007.tif with the dash format and 123.0007.tif otherwise.
        ' Pages above 9999 keep all their digits.
        Dim filename As String = String.Format("{0}{1}{2}.tif", documentNumber, separator, pageNumber.ToString.PadLeft(4, "0"c))
        newImage.DocumentId = documentId
        newImage.Filename = filename
        newImage.ImageTypeId = 1
        newImage.PageNumber = pageNumber
        newImage.LastModified = Now
        ' This path is built the same way as in _AddNewImageToDatabase, and the copy below places
        ' the file under it, so the two must stay in step.
        newImage.RelativePath = IO.Path.Combine(_wizardData.SharedSettingsPage1.DepartmentName, recordDate.Year.ToString, MonthName(recordDate.Month, True), recordDate.Day.ToString("00"))

        ' Save the Image to the database
        _imageDal.Value.AddImageEntityAndIncrementDocumentPages(newImage)

        ' The file is copied only when the save left a positive ImageId on the entity, so an image
        ' row that was not created gets no file on disk.
        If newImage.ImageId > 0 Then
            ' The destination is ResourcePath\Images followed by the same relative path stored on
            ' the image record, so the record and the file location match.
            Dim destinationFullPath As String = Path.Combine(ResourcePath, "Images", newImage.RelativePath)
            If Not Directory.Exists(destinationFullPath) Then
                ' CreateDirectory builds every missing level of the department, year, month and
                ' day folders in one call.
                Directory.CreateDirectory(destinationFullPath)
            End If
            ' The copy overwrites an existing file of the same name, so processing a page again
            ' replaces the earlier image instead of failing.
            IO.File.Copy(imageFile.FullName, IO.Path.Combine(destinationFullPath, filename), True)
        End If
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Legacy)>
    Private Function _CheckInvalidFileNameFormatAndSetDocument(ByRef results As ImageResults, fileInfo As FileInfo, ByRef pageNumber As String, ByRef documentNumber As String) As Boolean
        ' pageNumber and documentNumber are ByRef and are filled by
        ' _SetDocumentNumberAndPageNumberOld, so the caller receives whatever was parsed even when
        ' the check fails.
        Try
            _SetDocumentNumberAndPageNumberOld(fileInfo, pageNumber, documentNumber)
            ' A blank document number or a non-numeric page is turned into an exception so that it
            ' takes the same catch path as a parse error. For example, a page part of "A1" fails
            ' IsNumeric.
            If String.IsNullOrWhiteSpace(documentNumber) OrElse Not IsNumeric(pageNumber) Then
                Throw New Exception("Invalid page number")
            End If
            ' Each document number is kept once in DocumentsFromImagesOLD, however many of its
            ' pages are seen.
            If Not results.DocumentsFromImagesOLD.Contains(documentNumber) Then
                results.DocumentsFromImagesOLD.Add(documentNumber)
            End If
            Return True
        Catch ex As Exception
            'for formatting errors should always show which files cause problems
            If Not results.ImagesWithInvalidFileNameFormats.Contains(fileInfo.Name) Then
                ' The name is recorded before anything is written, so a file seen again is neither
                ' listed nor written to the output file a second time.
                results.ImagesWithInvalidFileNameFormats.Add(fileInfo.Name)
                ' The failing file's full path is written only in analyze-only runs of the
                ' create-or-attach or update-images choices. Other runs keep the name in the list
                ' only.
                If (_wizardData.Step1Choice = DataIntegrationWizardStep1Choice.CreateOrAttachDocuments OrElse _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.UpdateCurrentImages) AndAlso _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeOnly Then
                    ' The name uses StartTime rather than the current time, so every invalid file
                    ' in one run is appended to the same file. AppendAllLines creates that file on
                    ' first use.
                    Dim dataFile As String = $"images_analyze_invalid_file_formats_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
                    Dim outputFile As String = IO.Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, dataFile)
                    Dim messages As New List(Of String)
                    messages.Add(fileInfo.FullName)
                    File.AppendAllLines(outputFile, messages)
                End If
            End If
            ' False tells the caller the file name could not be used, and the name is already
            ' recorded in results.
            Return False
        End Try
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Legacy)>
    Private Function _CheckInvalidFileNameFormatAndSetDocumentForMappedImage(ByRef document As DataIntegrationWizardDocument, fileInfo As FileInfo, ByRef pageNumber As String, ByRef documentNumber As String) As Boolean
        Try
            ' Parsing and checks are the same as in _CheckInvalidFileNameFormatAndSetDocument.
            ' Here, failures are recorded on the given wizard document instead of the shared
            ' results, and success updates no document number list.
            _SetDocumentNumberAndPageNumberOld(fileInfo, pageNumber, documentNumber)
            If String.IsNullOrWhiteSpace(documentNumber) OrElse Not IsNumeric(pageNumber) Then
                Throw New Exception("Invalid page number")
            End If
            Return True
        Catch ex As Exception
            'for formatting errors should always show which files cause problems
            If Not document.ImagesWithInvalidFileNameFormats.Contains(fileInfo.Name) Then
                document.ImagesWithInvalidFileNameFormats.Add(fileInfo.Name)
                ' Only analyze-only runs of the judgments and liens choice write the failing path,
                ' to a file prefixed data_ instead of images_.
                If _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.JudgmentsCurrentJudgmentsAndLiens AndAlso _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeOnly Then
                    Dim dataFile As String = $"data_analyze_invalid_file_formats_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
                    Dim outputFile As String = IO.Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, dataFile)
                    Dim messages As New List(Of String)
                    messages.Add(fileInfo.FullName)
                    File.AppendAllLines(outputFile, messages)
                End If
            End If
            Return False
        End Try
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Legacy)>
    Private Sub _HandleDocumentFromImageFoundInMelriBex(ByRef results As ImageResults, ByVal pageNumber As String, documentNumber As String, ByVal isValidating As Boolean, ByRef foundExisting As DocumentWithPagesListing)
        ' A Nothing listing marks the first page seen for this document number. Because
        ' foundExisting is ByRef, the new listing is handed back to the caller.
        If foundExisting Is Nothing Then
            foundExisting = New DocumentWithPagesListing
            ' The document id is looked up only when the listing is created, by document number
            ' within the wizard's department.
            foundExisting.DocumentId = _documentDal.Value.GetDocumentIdByNumberAndDepartment(documentNumber, _wizardData.SharedSettingsPage1.DepartmentId)
            foundExisting.DocumentNumber = documentNumber
            foundExisting.PagesOLD.Add(pageNumber)
            results.DocumentsFoundInMelriBex.Add(foundExisting)

            ' Only the create-or-attach choice writes the document number, and only once per
            ' listing, when it is created.
            If _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.CreateOrAttachDocuments Then
                Dim dataFile As String = String.Empty
                'must determine which file name to use based on the state of things going on
                If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeOnly Then
                    ' Analyze-only uses one name whether or not the pass is validating, while
                    ' create and attach runs pick separate names for validation passes.
                    dataFile = images_analyze_docsfound_in_melribex_file_name
                ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateDocuments Then
                    If isValidating Then
                        dataFile = images_create_validate_docsfound_in_melribex_file_name
                    Else
                        dataFile = images_create_docsfound_in_melribex_file_name
                    End If
                ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AttachImages Then
                    If isValidating Then
                        dataFile = images_attach_validate_docsfound_in_melribex_file_name
                    Else
                        dataFile = images_attach_docsfound_in_melribex_file_name
                    End If
                End If
                ' The chosen base name gets an underscore and the StartTime stamp, so all lines
                ' from one run land in the same file.
                Dim outputFileName As String = $"{dataFile}_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
                Dim outputFile As String = IO.Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, outputFileName)
                Dim messages As New List(Of String)
                messages.Add(documentNumber)
                File.AppendAllLines(outputFile, messages)
            End If
        Else
            ' For a document already listed, the page is appended only when the lookup finds no
            ' match (no value or 0). This keeps each page once in PagesOLD, so SingleOrDefault
            ' never meets two matches.
            Dim page As Integer? = foundExisting.PagesOLD.SingleOrDefault(Function(pred) pred = pageNumber)
            If Not page.HasValue OrElse page = 0 Then
                foundExisting.PagesOLD.Add(pageNumber)
            End If
        End If
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Legacy)>
    Private Sub _HandleDocumentFromImageFoundInDataFile(ByRef results As ImageResults, ByVal pageNumber As String, documentNumber As String, ByVal isValidating As Boolean, ByRef foundExisting As DocumentWithPagesListing)
        If foundExisting Is Nothing Then
            foundExisting = New DocumentWithPagesListing
            foundExisting.DocumentId = _documentDal.Value.GetDocumentIdByNumberAndDepartment(documentNumber, _wizardData.SharedSettingsPage1.DepartmentId)
            foundExisting.DocumentNumber = documentNumber
            foundExisting.PagesOLD.Add(pageNumber)
            ' Unlike the MelriBex variant, this handler writes the document number to an output
            ' file for every Step1Choice.
            results.DocumentsFoundInDataFile.Add(foundExisting)

            Dim dataFile As String = String.Empty
            'must determine which file name to use based on the state of things going on
            If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeOnly Then
                ' Analyze-only wins whatever Step1Choice is. Otherwise UpdateCurrentImages always
                ' takes the attach names, so UpdateCurrentImages combined with CreateDocuments
                ' writes to the attach file, not the create file.
                dataFile = images_analyze_docsfound_in_data_file_file_name_file_name
            ElseIf _wizardData.Step1Choice <> DataIntegrationWizardStep1Choice.UpdateCurrentImages AndAlso _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateDocuments Then
                If isValidating Then
                    dataFile = images_create_validate_docsfound_in_data_file_file_name
                Else
                    dataFile = images_create_docsfound_in_data_file_file_name
                End If
            ElseIf _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.UpdateCurrentImages OrElse _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AttachImages Then
                If isValidating Then
                    dataFile = images_attach_validate_docsfound_in_data_file_file_name
                Else
                    dataFile = images_attach_docsfound_in_data_file_file_name
                End If
            End If
            Dim outputFileName As String = $"{dataFile}_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
            Dim outputFile As String = IO.Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, outputFileName)
            Dim messages As New List(Of String)
            messages.Add(documentNumber)
            File.AppendAllLines(outputFile, messages)
        Else
            ' This applies the same duplicate-page guard as
            ' _HandleDocumentFromImageFoundInMelriBex.
            Dim page As Integer? = foundExisting.PagesOLD.SingleOrDefault(Function(pred) pred = pageNumber)
            If Not page.HasValue OrElse page = 0 Then
                foundExisting.PagesOLD.Add(pageNumber)
            End If
        End If
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Legacy)>
    Private Sub _HandleDocumentFromImageNotFoundInMelriBex(ByRef results As ImageResults, ByVal pageNumber As String, ByVal documentNumber As String, ByRef foundDocNotFound As DocumentWithPagesListing)
        ' No document id is looked up here; the listing holds only the number and its pages.
        If foundDocNotFound Is Nothing Then
            foundDocNotFound = New DocumentWithPagesListing
            foundDocNotFound.DocumentNumber = documentNumber
            foundDocNotFound.PagesOLD.Add(pageNumber)
            results.DocumentsNotFoundInMelriBex.Add(foundDocNotFound)
            ' This handler takes no validating flag and writes an output line only in analyze-only
            ' runs of the create-or-attach choice.
            If _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.CreateOrAttachDocuments AndAlso _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeOnly Then
                Dim outputFileName As String = $"images_analyze_docsnotfound_in_melribex_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
                Dim outputFile As String = IO.Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, outputFileName)
                Dim messages As New List(Of String)
                messages.Add(documentNumber)
                File.AppendAllLines(outputFile, messages)
            End If
        Else
            Dim page As Integer? = foundDocNotFound.PagesOLD.SingleOrDefault(Function(pred) pred = pageNumber)
            If Not page.HasValue OrElse page = 0 Then
                foundDocNotFound.PagesOLD.Add(pageNumber)
            End If
        End If
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Legacy)>
    Private Sub _HandleDocumentFromImageNotFoundInDataFile(ByRef results As ImageResults, ByVal pageNumber As String, documentNumber As String, ByVal isValidating As Boolean, ByRef foundDocNotFound As DocumentWithPagesListing)
        If foundDocNotFound Is Nothing Then
            foundDocNotFound = New DocumentWithPagesListing
            foundDocNotFound.DocumentNumber = documentNumber
            foundDocNotFound.PagesOLD.Add(pageNumber)
            ' File name selection follows the same analyze, create and attach rules as
            ' _HandleDocumentFromImageFoundInDataFile, and a line is written for every
            ' Step1Choice.
            results.DocumentsNotFoundInDataFile.Add(foundDocNotFound)
            Dim dataFile As String = String.Empty
            'must determine which file name to use based on the state of things going on
            If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeOnly Then
                dataFile = images_analyze_docsnotfound_in_data_file_file_name
            ElseIf _wizardData.Step1Choice <> DataIntegrationWizardStep1Choice.UpdateCurrentImages AndAlso _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.CreateDocuments Then
                If isValidating Then
                    dataFile = images_create_validate_docsnotfound_in_data_file_file_name
                Else
                    dataFile = images_create_docsnotfound_in_data_file_file_name
                End If
            ElseIf _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.UpdateCurrentImages OrElse _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AttachImages Then
                If isValidating Then
                    dataFile = images_attach_validate_docsnotfound_in_data_file_file_name
                Else
                    dataFile = images_attach_docsnotfound_in_data_file_file_name
                End If
            End If
            Dim outputFileName As String = $"{dataFile}_{StartTime.ToString("yyyyMMddHHmmss")}.txt"
            Dim outputFile As String = IO.Path.Combine(_wizardData.SharedSettingsPage1.OutputFileFolder, outputFileName)
            Dim messages As New List(Of String)
            messages.Add(documentNumber)
            File.AppendAllLines(outputFile, messages)
        Else
            Dim page As Integer? = foundDocNotFound.PagesOLD.SingleOrDefault(Function(pred) pred = pageNumber)
            If Not page.HasValue OrElse page = 0 Then
                foundDocNotFound.PagesOLD.Add(pageNumber)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the page is flagged. Otherwise the return value is never assigned and
    ''' it is False. Page 1 is never flagged, and CInt requires pageNumber to be numeric.
    ''' </summary>
    Private Function _HandleNonSequentialCheckOLD(pageNumber As String, documentNumber As String, documentId As Integer?, ByVal existingPages As List(Of Integer), ByRef nonSequentialPages As List(Of NonSequentialPagesListing)) As Boolean
        If CInt(pageNumber) > 1 AndAlso _IsPageNumberOutOfSync(documentId, existingPages, pageNumber) Then
            _HandleNonSequentialCheckOLD = True
            ' There is one listing per document number, which collects all of that document's
            ' out-of-order pages; SingleOrDefault depends on that uniqueness.
            Dim nonSeq As NonSequentialPagesListing = nonSequentialPages.SingleOrDefault(Function(pred) pred.DocumentNumber = documentNumber)
            If nonSeq Is Nothing Then
                nonSeq = New NonSequentialPagesListing
                nonSeq.DocumentNumber = documentNumber
                nonSeq.NonSequentialPages.Add(pageNumber)
                nonSeq.DocumentCreated = existingPages.Contains(1) 'document was already there but page 1 did not create a new document yet
                nonSequentialPages.Add(nonSeq)
            Else
                'only process if it was not added before
                Dim doesNextPageExist As Integer = nonSeq.NonSequentialPages.SingleOrDefault(Function(pred) pred = pageNumber)
                If doesNextPageExist = 0 Then
                    'add the page
                    nonSeq.NonSequentialPages.Add(pageNumber)
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Unlike _HandleNonSequentialCheckOLD, this takes the gathered page numbers from the
    ''' document's Pages and marks the Page itself instead of building NonSequentialPagesListing
    ''' entries. Pages 1 and below are never marked.
    ''' </summary>
    Private Sub _HandleNonSequentialCheck(ByRef document As DocumentWithPagesListing, ByRef page As Page)
        Dim existingPages As List(Of Integer) = document.Pages.Select(Function(item) item.PageNumber).ToList()
        Dim pageNumber As Integer = page.PageNumber
        If pageNumber > 1 AndAlso _IsPageNumberOutOfSync(document.DocumentId, existingPages, pageNumber) Then
            page.IsNonSequential = True
        End If
    End Sub

    ''' <summary>
    ''' Walks down from pageNumber - 1 toward page 1 and returns True at the first lower page that
    ''' is absent. The gathered newPages are checked first, and the database is checked for pages
    ''' not gathered when documentId is a positive id. Both callers pass only pages above 1, so the
    ''' loop stops on reaching 1.
    ''' </summary>
    Private Function _IsPageNumberOutOfSync(documentId As Integer?, ByVal newPages As List(Of Integer), ByVal pageNumber As Integer) As Boolean
        ' found is set True only just before the loop exits and is False whenever the loop
        ' continues, so a full walk down to page 1 returns False.
        Dim found As Boolean
        Do Until pageNumber = 1
            Dim pageExists As Integer
            'see if page exists in array (most would not be there except one in case of happening again in same folder)
            If Not newPages.Any(Function(id) id = pageNumber - 1) Then
                pageExists = 0
            Else
                ' A matching entry equals pageNumber - 1, which is at least 1 inside the loop, so
                ' 0 can stand for absent.
                pageExists = newPages.Where(Function(id) id = pageNumber - 1).ToList()(0)
            End If

            ' For an existing document, a page missing from newPages counts as a gap only if the
            ' database also lacks it. With no id, or an id of 0, the missing page is a gap at
            ' once.
            If documentId.HasValue AndAlso documentId.Value > 0 AndAlso pageExists = 0 Then
                'if page is not in array but above doc id, check for page in db
                found = Not _documentDal.Value.DoesPageExist(documentId.Value, pageNumber - 1)
            ElseIf pageExists = 0 Then
                'page does not exist in newPages and has not been populated for existing doc
                found = True
            End If

            ' With newPages {1, 2}, page 4 and no document id, page 3 is missing, so the result is
            ' True. With {1, 2, 3} and page 4, the loop checks 3, 2 and 1, reaches page 1 and
            ' returns False. For an existing document, each miss in newPages costs one
            ' DoesPageExist query.
            If found Then
                'no need to continue to check all page numbers
                Exit Do
            Else
                'check next page number down
                pageNumber = pageNumber - 1
            End If
        Loop
        Return found
    End Function

End Class
