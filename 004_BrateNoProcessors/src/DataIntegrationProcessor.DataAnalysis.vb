' Analyses or validates the rows of a delimited data file for the data integration wizard, and
' records what each row would add, update or delete. _AnalyzeOrValidateData matches one row to a
' wizard document and sets that document's flags and image lists. It also adds to the tallies on
' the shared results object. The two image routines read the data file, scan the images folder,
' attach page lists to the matching wizard documents, and then write result files.
' _ReadReceiptDataFile walks the same kind of file row by row for receipts. All of them take their
' mode from _wizardData, mainly Step2Choice, and stop early once IsCancelling is set.
Imports System.Data.SqlClient
Imports System.IO
Imports Atalasoft.Imaging.Codec.Pdf
Imports Atalasoft.Imaging.ImageProcessing.Document
Imports BrateNo.Common
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.AsyncTypes
Imports BrateNo.Common.Core
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Events
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.DataIntegrationWizard
Imports BrateNo.Common.POCO.FDF
Imports BrateNo.DataAccess.DAL
Imports Attachment = BrateNo.Common.Entities.Attachment
Imports CARS = BrateNo.DataAccess.DAL.BrateNoDbContext
Imports City = BrateNo.Common.Entities.Table_City
Imports Department = BrateNo.Common.Entities.Table_Department
Imports District = BrateNo.Common.Entities.District
Imports Document = BrateNo.Common.Entities.Document
Imports DocumentEvent = BrateNo.Common.Entities.DocumentEvent
Imports DocumentRelated = BrateNo.Common.Entities.DocumentRelated
Imports DocumentType = BrateNo.Common.Entities.Table_DocumentType
Imports Image = BrateNo.Common.Entities.ImageEntity
Imports Instrument = BrateNo.Common.Entities.Instrument
Imports InstrumentType = BrateNo.Common.Entities.Table_InstrumentType
Imports InstrumentTypeClassification = BrateNo.Common.Entities.Table_InstrumentTypeClassification
Imports Legal = BrateNo.Common.Entities.Legal
Imports LegalType = BrateNo.Common.Entities.LegalType
Imports LookupItem = BrateNo.Common.Entities.LookupItem
Imports Party = BrateNo.Common.Entities.Party
Imports PartyType = BrateNo.Common.Entities.PartyType
Imports ProcessQueueDocuments = BrateNo.Common.Entities.ProcessQueueDocument
Imports Receiptitem = BrateNo.Common.Entities.ReceiptItem
Imports State = BrateNo.Common.Entities.Table_State
Imports Subdivision = BrateNo.Common.Entities.Subdivision
Imports System.Data.Entity
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Utility
Imports BrateNo.Common.Extensions
Imports BrateNoSecUtil.Security
Imports Fuzzy
Imports SortOrder = BrateNo.Common.Enums.SortOrder
Imports SystemAttribute = BrateNo.Common.Entities.Table_SystemAttribute
Imports User = BrateNo.Common.Entities.User
Imports Instrument_PartyNameCode = BrateNo.Common.Entities.Instrument_PartyNameCode
Imports Instrument_PartyName = BrateNo.Common.Entities.Instrument_PartyName
Imports Instrument_Party = BrateNo.Common.Entities.Instrument_Party

Partial Class DataIntegrationProcessor

#Region " Fields "

#End Region

#Region " Functions "

#Region " Private "

    ''' <summary>
    ''' Handles one parsed data row and returns True only when a wizard document was matched and
    ''' ends up flagged to be added or updated. The ByRef results object collects the per-category
    ''' counts across all rows, so each call adds to it and never resets it.
    ''' </summary>
    Private Function _AnalyzeOrValidateData(ByRef results As DataIntegrationWorkerReadFileResults,
                                           lineParts As String(),
                                           documentNumber As String,
                                           documentId As Long?,
                                           isValidating As Boolean,
                                           documentAlreadyProcessed As Boolean) As Boolean
        Dim imagePath As String
        Dim drIterateMappedFieldsResults As IterateMappedFieldsResults
        Dim drIterateMappedFieldArgs As New IterateMappedFieldArgs
        Dim document As DataIntegrationWizardDocument

        ' A positive documentId is matched by id first, and only then by number among documents
        ' that have no id yet. For example, id 42 with number "A1" first looks for DocumentId 42,
        ' then for a document with DocumentId 0 and number "A1". SingleOrDefault raises an
        ' exception when more than one document matches.
        If documentId.HasValue AndAlso documentId.Value > 0 Then
            document = results.Documents.SingleOrDefault(Function(d) d.DocumentId <> 0 AndAlso d.DocumentId = documentId.Value)
            If document Is Nothing Then
                document = results.Documents.SingleOrDefault(Function(d) d.DocumentId = 0 AndAlso d.DocumentNumber IsNot Nothing AndAlso d.DocumentNumber = documentNumber)
            End If
        Else
            document = results.Documents.SingleOrDefault(Function(d) d.DocumentNumber IsNot Nothing AndAlso d.DocumentNumber = documentNumber)
        End If

        ' This call must come first because the steps below read drIterateMappedFieldArgs,
        ' including its Document, DocInstrument, Legal, PT55Entity, Grantee and Grantor.
        drIterateMappedFieldsResults = _IterateMappedFields(lineParts,
                                          drIterateMappedFieldArgs,
                                          results,
                                          document,
                                          isValidating)

        ' In attach-image mode, a row not already processed is looked up in the database by
        ' number, book, volume/certificate and page within the chosen department. Documents tied
        ' to receipts or print queues are included in that lookup.
        If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.OnlyAttachImageToExistingAddUnfound AndAlso
           Not documentAlreadyProcessed Then
            Dim args As New DataIntegrationWizardDocumentCriteria With {
                .ExcludeIfAttachedToReceiptItem = False,
                .ExcludeIfPartOfPrintQueue = False,
                .DepartmentId = _wizardData.SharedSettingsPage1.DepartmentId
            }

            args.DocumentNumber = drIterateMappedFieldArgs.Document.DocumentNumber
            args.Book = drIterateMappedFieldArgs.DocInstrument.Book
            args.VolCert = drIterateMappedFieldArgs.DocInstrument.VolCert
            args.Page = drIterateMappedFieldArgs.DocInstrument.Page

            ' The id found is written back onto the mapped Document, and a value above zero is
            ' treated below as "exists in the system".
            drIterateMappedFieldArgs.Document.DocumentId = _documentDal.Value.GetDocumentIdForDataIntegrationWizard(args)

            If document IsNot Nothing AndAlso drIterateMappedFieldArgs.Document.DocumentId > 0 Then
                document.WasFoundInSystemOrSource = True
                document.IsAssociatedWithPrintQueue = _documentDal.Value.IsDocumentInPublicPrintQueue(drIterateMappedFieldArgs.Document.DocumentId)
                document.IsAssociatedWithReceipt = _documentDal.Value.IsDocumentAssociatedWithReceipt(drIterateMappedFieldArgs.Document.DocumentId)
                ' An existing document counts as deleted only when it is in neither a public print
                ' queue nor a receipt.
                document.WasOrWillBeDeleted = Not document.IsAssociatedWithReceipt AndAlso Not document.IsAssociatedWithPrintQueue
                Dim images = _documentDal.Value.GetImagesForDocument(drIterateMappedFieldArgs.Document.DocumentId)
                ' Each stored page is listed as deleted from the database. Its file under
                ' ResourcePath\Images\RelativePath\Filename decides whether the page is also
                ' listed as found and deleted on disk, or as not found on disk.
                For Each img As Image In images
                    document.ImagesDeletedFromDatabase.Add(img.PageNumber.Value.ToString())
                    imagePath = Path.Combine(ResourcePath, "Images", img.RelativePath, img.Filename)
                    If File.Exists(imagePath) Then
                        document.ImagesFoundOnDisk.Add(img.PageNumber.Value.ToString())
                        document.ImagesDeletedFromDisk.Add(img.PageNumber.Value.ToString())
                    Else
                        document.ImagesNotFoundOnDisk.Add(img.PageNumber.Value.ToString())
                    End If
                Next
            End If
        End If

        ' Only the first matching branch applies, and when none matches, the flags keep whatever
        ' values they already had. A missing instrument under the skip option clears both flags.
        ' Allow-duplicates mode marks an unfound document as added. Delete-if-found and
        ' update-only modes mark a found document as updated.
        If document Is Nothing Then
            ' No wizard document matched this row, so there are no flags to set.
        ElseIf drIterateMappedFieldArgs.DocInstrument.InstrumentId = 0 AndAlso Not document.HasValidInstrument AndAlso
           _wizardData.SharedSettingsPage2.InvalidMappedInstrumentOption = DataIntegrationWizardInvalidInstrumentOptions.SkipInsertDocumentType Then
            document.WasOrWillBeAdded = False
            document.WasOrWillBeUpdated = False
            document.DataTypeValidationError = False
        ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.DoNotDeleteInsertAllowDuplicates AndAlso
               Not document.WasFoundInSystemOrSource Then
            document.WasOrWillBeAdded = True
            document.WasOrWillBeUpdated = False
            document.DataTypeValidationError = False
        ElseIf (_wizardData.Step2Choice = DataIntegrationWizardStep2Choice.DeleteIfFoundElseAddAlways OrElse
               _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.DoNotInsertUpdateExistingOnly) AndAlso
               document.WasFoundInSystemOrSource Then
            document.WasOrWillBeAdded = False
            document.WasOrWillBeUpdated = True
            document.DataTypeValidationError = False
        End If

        ' Images are processed only outside attach-image mode and only when the document carries a
        ' mapped image path.
        If _wizardData.Step2Choice <> DataIntegrationWizardStep2Choice.OnlyAttachImageToExistingAddUnfound AndAlso
           document IsNot Nothing AndAlso
           Not String.IsNullOrWhiteSpace(document.MappedImagePath) Then

            ' Image files are loaded only if some mapped field targets ImagePath. HasMappedImages
            ' is set below even when no such field is mapped.
            If _wizardData.MappedFieldSettings.MappedFields.Where(
                Function(item)
                    Return item.MappedMelriBexField IsNot Nothing AndAlso item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.ImagePath
                End Function) _
                    .Any() _
            Then
                ' The name-by-image-name option searches the images folder; any other option uses
                ' the location taken from the mapped path.
                If _wizardData.SharedSettingsPage1.ImageDataFileMapping = DataIntegrationWizardImageMappingOptions.YesNameByImageName Then
                    _ProcessImagesFromFolderForDocument(document)
                Else
                    _ProcessImageFromMappedLocation(document)
                End If
            End If
            document.HasMappedImages = True
        End If

        ' Every tally below is skipped in attach-image mode, so that mode reports only document
        ' and image matches.
        If drIterateMappedFieldsResults.ShouldAddLegal AndAlso _wizardData.Step2Choice <> DataIntegrationWizardStep2Choice.OnlyAttachImageToExistingAddUnfound Then
            _LoadLegalCityAndSubdivision(results, drIterateMappedFieldArgs.Legal, document, True)
            results.AddedLegals += 1
        End If

        If drIterateMappedFieldsResults.ShouldAddBirth AndAlso
            _wizardData.Step2Choice <> DataIntegrationWizardStep2Choice.OnlyAttachImageToExistingAddUnfound Then
            results.AddedBirthRecords += 1
            ' With no PartyName field mapped, a birth row also counts as a grantor. This block
            ' must therefore run before the grantor block: a birth row without that mapping adds 1
            ' to AddedBirthRecords and 1 to AddedGrantors.
            If Not _wizardData.MappedFieldSettings.MappedFields _
                    .Where(
                        Function(m)
                            Return m IsNot Nothing AndAlso
                                m.MappedMelriBexField IsNot Nothing AndAlso
                                m.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.PartyName
                        End Function) _
                    .Any() Then
                drIterateMappedFieldsResults.ShouldAddGrantor = True
            End If
        End If

        If drIterateMappedFieldsResults.ShouldAddDeath AndAlso
            _wizardData.Step2Choice <> DataIntegrationWizardStep2Choice.OnlyAttachImageToExistingAddUnfound Then
            results.AddedDeathRecords += 1
            ' Same rule as for births: a death row with no PartyName mapping also raises the
            ' grantor count.
            If Not _wizardData.MappedFieldSettings.MappedFields _
                    .Where(
                        Function(m)
                            Return m IsNot Nothing AndAlso
                                m.MappedMelriBexField IsNot Nothing AndAlso
                                m.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.PartyName
                        End Function) _
                    .Any() Then
                drIterateMappedFieldsResults.ShouldAddGrantor = True
            End If
        End If

        If drIterateMappedFieldsResults.ShouldAddGrantee AndAlso
            _wizardData.Step2Choice <> DataIntegrationWizardStep2Choice.OnlyAttachImageToExistingAddUnfound Then
            results.AddedGrantees += 1
            ' Grantee addresses are counted only when the grantee itself is counted.
            If drIterateMappedFieldsResults.ShouldAddGranteeAddress Then
                results.AddedGranteeAddresses += 1
            End If
        End If

        If drIterateMappedFieldsResults.ShouldAddGrantor AndAlso
            _wizardData.Step2Choice <> DataIntegrationWizardStep2Choice.OnlyAttachImageToExistingAddUnfound Then
            results.AddedGrantors += 1
            ' Grantor addresses follow the same rule, and the grantor flag may have been set by
            ' the birth or death blocks above.
            If drIterateMappedFieldsResults.ShouldAddGrantorAddress Then
                results.AddedGrantorAddresses += 1
            End If
        End If

        If drIterateMappedFieldsResults.ShouldAddAssessorNumber AndAlso
            _wizardData.Step2Choice <> DataIntegrationWizardStep2Choice.OnlyAttachImageToExistingAddUnfound Then
            results.AddedAssessors += 1
        End If

        If drIterateMappedFieldsResults.ShouldAddPT55 AndAlso
            _wizardData.Step2Choice <> DataIntegrationWizardStep2Choice.OnlyAttachImageToExistingAddUnfound Then

            ' A PT55 record with a blank sequence number, or one that trims to "0", is not
            ' counted. For example, " 0 " trims to "0", so ShouldAddPT55 becomes False.
            If String.IsNullOrWhiteSpace(drIterateMappedFieldArgs.PT55Entity.SeqNumber) OrElse
                    drIterateMappedFieldArgs.PT55Entity.SeqNumber.Trim() = "0" Then
                drIterateMappedFieldsResults.ShouldAddPT55 = False
            End If

            ' Each counted PT55 record adds between zero and two party names, one for each of
            ' grantee and grantor that has a non-blank PartyName.
            If drIterateMappedFieldsResults.ShouldAddPT55 Then
                results.AddedPT55Records += 1
                If drIterateMappedFieldArgs.Grantee IsNot Nothing AndAlso
                    Not String.IsNullOrWhiteSpace(drIterateMappedFieldArgs.Grantee.PartyName) Then
                    results.AddedPT55PartyNames += 1
                End If
                If drIterateMappedFieldArgs.Grantor IsNot Nothing AndAlso
                    Not String.IsNullOrWhiteSpace(drIterateMappedFieldArgs.Grantor.PartyName) Then
                    results.AddedPT55PartyNames += 1
                End If
            End If
        End If

        If drIterateMappedFieldsResults.ShouldAddRelated AndAlso
            _wizardData.Step2Choice <> DataIntegrationWizardStep2Choice.OnlyAttachImageToExistingAddUnfound Then
            results.AddedRelatedDocuments += 1
        End If

        ' Book and page are copied to the wizard document when either one is non-blank, so a blank
        ' value can overwrite an earlier one.
        If document IsNot Nothing AndAlso drIterateMappedFieldArgs.DocInstrument IsNot Nothing AndAlso
            (Not String.IsNullOrWhiteSpace(drIterateMappedFieldArgs.DocInstrument.Book) OrElse
             Not String.IsNullOrWhiteSpace(drIterateMappedFieldArgs.DocInstrument.Page)) Then

            document.Book = drIterateMappedFieldArgs.DocInstrument.Book
            document.Page = drIterateMappedFieldArgs.DocInstrument.Page
        End If

        Return document IsNot Nothing AndAlso (document.WasOrWillBeAdded OrElse document.WasOrWillBeUpdated)
    End Function

    ''' <summary>
    ''' Take the provided data file and associate the images to the already existing documents and add the page listing
    ''' </summary>
    ''' <remarks>
    ''' Data file should be organized by Document Number, Book, Volume and Page Number
    ''' Will write two new data files with the associated images to the already existing documents and the pages listing
    ''' The associated images will contain multiple pages
    ''' </remarks>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NotUnitTestable)>
    Private Sub _CreateNewOrAttachToExistingFromDataAndAttachImages(args As DataIntegrationWizardDataArgs)
        ' The shared _imagesOnlyAttachToExistingResults field is reset before the folder walk
        ' because the recursion receives no results object and works on that field instead.
        Dim results As DataIntegrationWorkerReadFileResults = _ReadDataFile(args.IsValidating)
        _imagesOnlyAttachToExistingResults = New ImageResults
        _RecurseImageDirectoryForImagesOnlyAttachToExisting(_wizardData.SharedSettingsPage1.ImagesFolder, args.IsValidating, results)

        ' Each wizard document gets the page numbers of the image document with the same number,
        ' or an empty list when no image matched. SingleOrDefault raises an exception when two
        ' documents share a number.
        For Each drWizardDocument In results.Documents
            Dim wizardDocument =
                    results.Documents.SingleOrDefault(Function(d) _
                                                          d.DocumentNumber = drWizardDocument.DocumentNumber)
            If wizardDocument IsNot Nothing Then
                Dim immageDocument = _imagesOnlyAttachToExistingResults.DocumentsFromImages.SingleOrDefault(Function(d) _
                                                                                                                d.DocumentNumber = drWizardDocument.DocumentNumber)
                wizardDocument.Images =
                    If(immageDocument Is Nothing, New List(Of Integer), immageDocument.Pages.Select(Function(x) x.PageNumber).ToList())
            End If
        Next

        ' EndTime is set even on cancellation. Result files are written and the output folder is
        ' opened in Explorer only when the run was not cancelled.
        EndTime = Now
        If Not IsCancelling Then
            _WriteDataResultsToFiles(args, results)
            _WriteImagesOnlyAttachToExistingDocumentsResults(args, _imagesOnlyAttachToExistingResults)
            Process.Start("explorer.exe", _wizardData.SharedSettingsPage1.OutputFileFolder)
        End If
    End Sub

    ''' <summary>
    ''' Reads the data file, walks the images folder into a local ImageResults, and gives each
    ''' wizard document found in the data file the PagesOLD list of its image document. It then
    ''' writes both data and image result files unless cancelled.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NotUnitTestable)>
    Private Sub _AnlyzeImagesAndData(args As DataIntegrationWizardDataArgs)
        Dim results As DataIntegrationWorkerReadFileResults = _ReadDataFile(args.IsValidating)
        Dim imageResults As New ImageResults
        _RecurseImageDirectory(_wizardData.SharedSettingsPage1.ImagesFolder, args.IsValidating, imageResults, results)

        For Each doc In imageResults.DocumentsFoundInDataFile
            Dim wizardDocument =
                    results.Documents.SingleOrDefault(Function(d) _
                                                          d.DocumentNumber = doc.DocumentNumber)
            If wizardDocument IsNot Nothing Then
                wizardDocument.Images = doc.PagesOLD
            End If
        Next

        EndTime = Now
        If Not IsCancelling Then
            _WriteDataResultsToFiles(args, results)
            _WriteAnalyzeImagesResultsToFiles(args, imageResults)
            Process.Start("explorer.exe", _wizardData.SharedSettingsPage1.OutputFileFolder)
        End If
    End Sub

    ''' <summary>
    ''' Reads the receipt data file line by line, stopping when cancellation is requested. The
    ''' header line, if the settings declare one, only sets the expected column count. Every other
    ''' line is passed to _ProcessReceiptAndDataFromDataFile, and a line counts as a record when
    ''' that call returns a non-blank string.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NotUnitTestable)>
    Private Function _ReadReceiptDataFile(isValidating As Boolean) As DataIntegrationWorkerCreateReceiptResults
        Dim results As New DataIntegrationWorkerCreateReceiptResults
        Dim lineCount As Integer
        Dim columnCount As Integer = 0

        For Each line As String In File.ReadLines(_wizardData.SharedSettingsPage1.DataFile)
            If IsCancelling Then
                Exit For
            End If
            ' The delimiter setting "vbtab", in any case, means a tab, and any other setting is
            ' split on its first character. For example, "|" splits on the pipe character.
            Dim lineParts As String() = line.Split(CChar(If(_wizardData.SharedSettingsPage1.DataFileDelimiter.Equals("vbtab", StringComparison.OrdinalIgnoreCase), vbTab, _wizardData.SharedSettingsPage1.DataFileDelimiter)))
            'If the line contains header info do not validate, just store column count
            If Not _wizardData.SharedSettingsPage1.DataFileHasHeaders OrElse
                    lineCount > 0 Then
                ' Without a header, the first data row fixes the column count, and each later row
                ' is checked against it by the processing call.
                If columnCount = 0 Then
                    columnCount = lineParts.Length
                End If

                Dim success = _ProcessReceiptAndDataFromDataFile(line, results, isValidating, columnCount)
                If Not String.IsNullOrWhiteSpace(success) Then
                    results.RecordCount += 1
                End If

                ' Progress is published after every data row with the running count of successful
                ' records, so failed rows repeat the previous value.
                BrateNoEventAggregator.GetEvent(Of DataIntegrationWorkerBackgroundWorkerReportedProgress).Publish(results.RecordCount)
            Else
                'Store the length of the columns, everyline should be this length.
                columnCount = lineParts.Length
            End If
            ' lineCount advances for every line, header included, which is what lets the header
            ' test above skip only the first line.
            lineCount += 1
        Next
        Return results
    End Function

#End Region

#End Region

End Class
