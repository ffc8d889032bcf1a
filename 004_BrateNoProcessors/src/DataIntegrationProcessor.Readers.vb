Imports System.IO
Imports BrateNo.Common
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Core
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Events
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.DataIntegrationWizard
Imports BrateNo.Common.POCO.Lookups

Partial Public Class DataIntegrationProcessor

#Region "Data File"

    ''' <summary>
    ''' Creates or updates the document of one data file line with its instrument, parties, legals,
    ''' related document, PT-55 and birth/death record. The line's document is the one the reader
    ''' already placed in results under the sort orders' document number. Returns True when the
    ''' document was saved.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.RequiresIntegrationTest)>
    Private Function _ProcessDocumentAndDataFromDataFile(line As String, ByRef results As DataIntegrationWorkerReadFileResults, documentAlreadyProcessed As Boolean, sortOrders As DocumentSortOrders) As Boolean
        ' The "vbtab" setting, in any letter case, means a tab character. Otherwise CChar keeps
        ' only the first character of the delimiter setting, so a longer delimiter splits on its
        ' first character alone.
        Dim lineParts As String() = line.Split(CChar(If(_wizardData.SharedSettingsPage1.DataFileDelimiter.Equals("vbtab", StringComparison.OrdinalIgnoreCase), vbTab, _wizardData.SharedSettingsPage1.DataFileDelimiter)))
        ' SingleOrDefault expects at most one document with this number in results and throws when
        ' two share it.
        Dim document As DataIntegrationWizardDocument = results.Documents.SingleOrDefault(Function(d) d.DocumentNumber = sortOrders.DocumentNumber)
        ' _IterateMappedFields fills args with the document, instrument, parties, legal and other
        ' records read from the line's mapped columns.
        Dim args As New IterateMappedFieldArgs

        ' A line met before in the file was saved with it; a repeat adds nothing.
        If results.DuplicateLines.Any(Function(item) item.StringValue.Equals(line)) Then
            Return False
        End If

        ' A document found in MelriBex keeps the values the data file does not map.
        If document.WasFoundInSystemOrSource AndAlso document.DocumentId > 0 Then
            ' The stored entity becomes documentEntity below, and its non-zero DocumentId keeps
            ' the creation fields from being overwritten.
            args.Document = _documentDal.Value.GetDocumentEntity(CInt(document.DocumentId), False, Nothing)
        End If

        ' The returned Should… flags decide which of the records in args are attached to the
        ' document. A record present in args but not flagged is dropped.
        Dim mappedResults As IterateMappedFieldsResults = _IterateMappedFields(lineParts, args, results, document, False)

        ' The same rule as the analyze step: an invalid instrument with the skip option saves nothing.
        If args.DocInstrument.InstrumentId = 0 AndAlso Not document.HasValidInstrument AndAlso
           _wizardData.SharedSettingsPage2.InvalidMappedInstrumentOption = DataIntegrationWizardInvalidInstrumentOptions.SkipInsertDocumentType Then
            ' Both flags are cleared so the skipped document is reported as neither added nor
            ' updated.
            document.WasOrWillBeAdded = False
            document.WasOrWillBeUpdated = False
            Return False
        End If

        Dim documentEntity As DocumentEntity = args.Document
        documentEntity.DocumentNumber = document.DocumentNumber
        ' For example, "1234" becomes sixteen zeros followed by 1234. A number already 20 or more
        ' characters long is left as it is.
        documentEntity.DocumentNumberPadded = document.DocumentNumber.PadLeft(20, "0"c)
        documentEntity.DepartmentId = _wizardData.SharedSettingsPage1.DepartmentId
        documentEntity.LastModifiedDateTime = Now
        documentEntity.LastModificationId = 1
        ' A DocumentId of 0 marks a new document. Only a new document gets the creation date,
        ' creator, source and e-recording defaults, so an existing one keeps its own.
        If documentEntity.DocumentId = 0 Then
            documentEntity.CreateDateTime = Now
            documentEntity.CreatorId = 1
            documentEntity.Source = "PAPER"
            documentEntity.PrintReturnLabel = True
            documentEntity.IsERecorded = False
            documentEntity.EVendorId = 0
            documentEntity.Pages = 0
            ' The wizard's notes are used only when neither the mapping nor the stored document
            ' supplied any.
            If String.IsNullOrWhiteSpace(documentEntity.Notes) Then
                documentEntity.Notes = _wizardData.SharedSettingsPage1.Notes
            End If
        End If
        ' A recorded date from the mapping or the stored document wins; only a missing one falls
        ' back to _GetRecordDate.
        If Not documentEntity.DateRecorded.HasValue Then
            documentEntity.DateRecorded = _GetRecordDate()
        End If

        ' Without a mapped instrument the document takes the wizard's instrument.
        If args.DocInstrument.InstrumentId = 0 AndAlso document.HasValidInstrument Then
            args.DocInstrument.InstrumentId = _wizardData.SharedSettingsPage1.InstrumentId
            document.FinalInstrument = _wizardData.SharedSettingsPage1.InstrumentName
        End If
        args.DocInstrument.IsPrimary = True
        ' The list is replaced rather than extended, so this line's instrument is the document's
        ' only, primary instrument on the entity.
        documentEntity.DocumentInstruments = New List(Of DocumentInstrumentEntity) From {args.DocInstrument}

        If mappedResults.ShouldAddAssessorNumber AndAlso args.AssessorNumber IsNot Nothing Then
            ' The counter is raised before use, so the first assessor number counted on sortOrders
            ' gets Sort 1 and the next gets 2.
            sortOrders.AssessorsCount += 1
            args.AssessorNumber.Sort = sortOrders.AssessorsCount
            documentEntity.AssessorNumbers = New List(Of AssessorNumberEntity) From {args.AssessorNumber}
        End If

        Dim parties As New List(Of PartyWithAddressAndPt55Party)
        If mappedResults.ShouldAddGrantor AndAlso args.Grantor IsNot Nothing Then
            sortOrders.GrantorsCount += 1
            args.Grantor.SortOrder = sortOrders.GrantorsCount
            ' The address rides with its party only when its own flag is set. A party without its
            ' address flag is saved with no address.
            parties.Add(New PartyWithAddressAndPt55Party With {.Party = args.Grantor, .PartyAddress = If(mappedResults.ShouldAddGrantorAddress, args.GrantorAddress, Nothing)})
        End If
        If mappedResults.ShouldAddGrantee AndAlso args.Grantee IsNot Nothing Then
            sortOrders.GranteesCount += 1
            args.Grantee.SortOrder = sortOrders.GranteesCount
            parties.Add(New PartyWithAddressAndPt55Party With {.Party = args.Grantee, .PartyAddress = If(mappedResults.ShouldAddGranteeAddress, args.GranteeAddress, Nothing)})
        End If

        Dim legals As New List(Of LegalEntity)
        If mappedResults.ShouldAddLegal AndAlso args.Legal IsNot Nothing Then
            ' The legal's city and subdivision are resolved against results before conversion, so
            ' the entities built next carry them.
            _LoadLegalCityAndSubdivision(results, args.Legal, document, False)
            ' One mapped legal may convert to several LegalEntity rows, yet AddedLegals grows by
            ' one per line.
            legals.AddRange(_ConvertLegalToEntity(args.Legal, sortOrders))
            results.AddedLegals += 1
        End If

        Dim relatedDocument As RelatedDocumentEntity = Nothing
        If mappedResults.ShouldAddRelated AndAlso args.RelatedDoc IsNot Nothing Then
            ' Only the counter moves; the related document entity itself is passed on unchanged.
            sortOrders.RelatedDocCount += 1
            relatedDocument = args.RelatedDoc
        End If

        Dim pt55Entity As Pt55Entity = If(mappedResults.ShouldAddPT55, args.PT55Entity, Nothing)
        ' A single entity serves both birth and death mappings, taken when either flag is set.
        Dim birthAndDeathEntity As BirthAndDeathEntity = If(mappedResults.ShouldAddBirth OrElse mappedResults.ShouldAddDeath, args.BirthDeathEntity, Nothing)
        Dim saveError As String
        ' Here the document's own fields set above are not written; only the child records are
        ' added to the stored document. The instrument is not among them.
        If documentAlreadyProcessed AndAlso document.DocumentId > 0 Then
            ' A further line of a document saved from an earlier line adds its records to it.
            saveError = _documentDal.Value.AddDataIntegrationWizardChildRecords(CInt(document.DocumentId), parties, legals, documentEntity.AssessorNumbers, relatedDocument, pt55Entity, birthAndDeathEntity)
        Else
            ' For a first line, the entity carries the instrument and assessor numbers, while the
            ' other records travel as separate arguments.
            saveError = _documentDal.Value.SaveDataIntegrationWizardDocumentAndChildRecords(documentEntity, parties, legals, relatedDocument, pt55Entity, birthAndDeathEntity)
        End If
        ' Any non-blank text returned by the save is treated as failure. The document is flagged,
        ' and the party counts below are not raised.
        If Not String.IsNullOrWhiteSpace(saveError) Then
            document.ErrorSaving = True
            Return False
        End If

        ' Copying the new id back lets later lines of the same document, when marked as already
        ' processed, take the child-record branch above.
        If documentEntity.DocumentId > 0 Then
            document.DocumentId = documentEntity.DocumentId
        End If
        ' Parties of type 1 count as grantors and type 2 as grantees; a party of any other type
        ' adds to neither count.
        results.AddedGrantors += parties.Where(Function(p) p.Party.PartyType = 1).Count
        results.AddedGrantees += parties.Where(Function(p) p.Party.PartyType = 2).Count

        Return True
    End Function

#End Region

#Region "City Import"

    ''' <summary>
    ''' Reads one line of a city import file: the city is named by its mapped id, else by its name.
    ''' A city not in MelriBex is added when importing (not when validating). Returns the city's
    ''' identifier, blank when the line names no city.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ProbablyNotTestable)>
    Private Function _ProcessCityAndDataFromDataFile(ByVal currentLine As String, ByVal results As DataIntegrationWorkerImportCityResults, ByVal isValidating As Boolean) As String
        ' A blank line is not checked for duplicates but is still split. It yields a blank
        ' identifier and is returned at once below.
        If Not String.IsNullOrWhiteSpace(currentLine) Then
            _CheckForDuplicateLine(results.Lines, results.DuplicateLines, currentLine)
        End If
        ' The same delimiter rule as the data file applies: "vbtab" means a tab, otherwise the
        ' first character of the setting.
        Dim lineParts() As String = currentLine.Split(CChar(If(_wizardData.SharedSettingsPage1.DataFileDelimiter.Equals("vbtab", StringComparison.OrdinalIgnoreCase),
                                                          vbTab, _wizardData.SharedSettingsPage1.DataFileDelimiter)))
        ' SingleOrDefault throws if the same city field is mapped to two columns; an unmapped
        ' field gives Nothing.
        Dim cityId As DataIntegrationWizardMappedField = _wizardData.MappedFieldSettings.MappedFields.SingleOrDefault(Function(item) item.MappedMelriBexField IsNot Nothing AndAlso item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.CityId)
        Dim cityName As DataIntegrationWizardMappedField = _wizardData.MappedFieldSettings.MappedFields.SingleOrDefault(Function(item) item.MappedMelriBexField IsNot Nothing AndAlso item.MappedMelriBexField.Field = DataIntegrationWizardMelriBexFields.CityName)
        ' A mapped column past the end of the line reads as blank. For example, "5,Springfield"
        ' with the id at index 2 gives "".
        Dim cityIdValue As String = If(cityId IsNot Nothing AndAlso lineParts.Length > cityId.FieldIndex, lineParts(cityId.FieldIndex).Trim(), String.Empty)
        Dim cityNameValue As String = If(cityName IsNot Nothing AndAlso lineParts.Length > cityName.FieldIndex, lineParts(cityName.FieldIndex).Trim(), String.Empty)
        ' When an id column is mapped, the id is the identifier even if it is blank, and the name
        ' is used only when no id column is mapped.
        Dim identifier As String = If(cityId IsNot Nothing, cityIdValue, cityNameValue)

        ' A city already listed in results is returned without another lookup or insert, so each
        ' identifier is checked and added once per run.
        If String.IsNullOrWhiteSpace(identifier) OrElse results.Cities.Any(Function(item) item.Identifier = identifier) Then
            Return identifier
        End If

        Dim cityIdProvided As Boolean = cityId IsNot Nothing AndAlso IsNumeric(cityIdValue)
        Dim found As Boolean
        ' With an id column, existence is judged by the id alone and the name is not looked up. A
        ' non-numeric id counts as not found.
        If cityId IsNot Nothing Then
            found = cityIdProvided AndAlso _legalsDal.Value.DoesCityIdExist(CInt(cityIdValue))
        Else
            found = _legalsDal.Value.GetCityId(cityNameValue).HasValue
        End If

        Dim city As New DataIntegrationWizardImportedCity(identifier, found)
        ' A city id that is not a number cannot be stored, and a city needs its name.
        city.DataTypeValidationError = (cityId IsNot Nothing AndAlso Not cityIdProvided) OrElse String.IsNullOrWhiteSpace(cityNameValue)
        ' Cities are marked for adding only under the ImportCityData choice, and only when absent
        ' from MelriBex and free of validation errors.
        city.WasOrWillBeAdded = _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.ImportCityData AndAlso Not found AndAlso Not city.DataTypeValidationError
        results.Cities.Add(city)

        ' A validating run still lists the city as to be added, but writes nothing and logs
        ' nothing.
        If city.WasOrWillBeAdded AndAlso Not isValidating Then
            Dim cityEntity As New CityEntity With {.CityName = If(_wizardData.SharedSettingsPage1.AllCaps, cityNameValue.ToUpper, cityNameValue)}
            ' Without a usable id, CityId is left at its default, and AddCityEntity is told so
            ' through its second argument.
            If cityIdProvided Then
                cityEntity.CityId = CInt(cityIdValue)
            End If
            _legalsDal.Value.AddCityEntity(cityEntity, cityIdProvided)

            ' Each city created writes one event log entry naming it.
            _utilitiesDal.Value.AddEventLog(New EventLogArgs With {
                                      .Title = "City Created",
                                      .UserId = 1,
                                      .Details = String.Format("City {0} was created via DIW utility.", cityEntity.CityName),
                                      .ItemType = EventItemTypes.Utility,
                                      .Workstation = _GetMachineName()
                                  })
        End If

        Return identifier
    End Function

#End Region

#Region "Images"

    ''' <summary>
    ''' Lists the image's folder among the run's sources, and records the image as duplicated in
    ''' the source when a file of the same name stands in a folder listed before.
    ''' </summary>
    Private Sub _SetSourceAndCheckForDuplicateSourceFile(results As ImageResults, imageFile As FileInfo, existingSource As StringValueComboBoxItem)
        ' The listing entry shows the folder's short name and keeps its full path as the value
        ' used in the scan below.
        If existingSource Is Nothing Then
            results.SourceFilesListing.Add(New StringValueComboBoxItem With {.DisplayText = imageFile.Directory.Name, .Value = imageFile.DirectoryName})
        End If

        ' Every other listed folder is probed for a file of the same name. A name found in several
        ' folders gathers all their paths in one listing.
        For Each otherSource In results.SourceFilesListing.Where(Function(s) s.Value <> imageFile.DirectoryName)
            Dim otherFile As String = Path.Combine(otherSource.Value, imageFile.Name)
            If File.Exists(otherFile) Then
                Dim duplicate As DuplicateFileListing = results.DuplicateSourceFiles.SingleOrDefault(Function(d) d.FileName = imageFile.Name)
                If duplicate Is Nothing Then
                    duplicate = New DuplicateFileListing With {.FileName = imageFile.Name}
                    results.DuplicateSourceFiles.Add(duplicate)
                End If
                ' Both paths are recorded, since the earlier file was never registered as a
                ' duplicate itself. The Contains check keeps each path once across repeated calls.
                For Each location In {otherFile, imageFile.FullName}
                    If Not duplicate.LocationsFound.Contains(location) Then
                        duplicate.LocationsFound.Add(location)
                    End If
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Lists a document's mapped image by name; a name listed already is a duplicate of the
    ''' document's mapped images.
    ''' </summary>
    Private Sub _SetSourceAndCheckForDuplicateSourceFileForMappedImage(document As DataIntegrationWizardDocument, imageFile As FileInfo, imageFileAlreadyContained As String)
        ' No earlier entry for this name means it is listed as the document's image, and nothing
        ' is marked as a duplicate.
        If imageFileAlreadyContained Is Nothing Then
            document.ImageFilesListing.Add(imageFile.Name)
            Return
        End If

        ' One listing per file name collects the path of each later file passed in with that name.
        Dim duplicate As DuplicateFileListing = document.DuplicateImageFiles.SingleOrDefault(Function(d) d.FileName = imageFile.Name)
        If duplicate Is Nothing Then
            duplicate = New DuplicateFileListing With {.FileName = imageFile.Name}
            document.DuplicateImageFiles.Add(duplicate)
        End If
        duplicate.LocationsFound.Add(imageFile.FullName)
    End Sub

    ''' <summary>
    ''' Reads the document number and page of an image file. A file of another document starts a new
    ''' current document, listed in the attach run's documents; the page joins the current document's
    ''' pages, to be added while its document is not known to be missing from MelriBex. Returns False when the
    ''' name gives no document number and page.
    ''' </summary>
    Private Function _InitializeCurrentDocumentAndPage(imageFile As FileInfo, ByRef currentPage As Page, ByRef currentDocument As DocumentWithPagesListing) As Boolean
        Dim documentNumber As String = String.Empty
        Dim pageNumber As String = String.Empty
        ' The helper fills pageNumber and documentNumber through ByRef arguments, in that order.
        _SetDocumentNumberAndPageNumberOld(imageFile, pageNumber, documentNumber)
        Dim validFileFormat As Boolean = Not String.IsNullOrWhiteSpace(documentNumber) AndAlso IsNumeric(pageNumber)

        ' currentDocument is ByRef, so consecutive files of one document reuse it and the list is
        ' searched only when the number changes. An invalid name with a blank number still
        ' switches to a document with a blank number.
        If currentDocument Is Nothing OrElse currentDocument.DocumentNumber <> documentNumber Then
            Dim number As String = documentNumber
            currentDocument = _imagesOnlyAttachToExistingResults.DocumentsFromImages.SingleOrDefault(Function(d) d.DocumentNumber = number)
            If currentDocument Is Nothing Then
                currentDocument = New DocumentWithPagesListing With {.DocumentNumber = documentNumber}
                _imagesOnlyAttachToExistingResults.DocumentsFromImages.Add(currentDocument)
            End If
        End If

        ' A page is to be added when its name is valid and the document either has no DocumentId
        ' yet or was found in MelriBex. A document with an id but not found in MelriBex adds no
        ' pages.
        currentPage = New Page With {.FileName = imageFile.Name,
                                     .FullFileName = imageFile.FullName,
                                     .ValidFileFormat = validFileFormat,
                                     .PageNumber = If(validFileFormat, CInt(pageNumber), 0),
                                     .AddToMelriBex = validFileFormat AndAlso (Not currentDocument.DocumentId.HasValue OrElse currentDocument.FoundInMelriBex)}

        ' A page number met twice in the source keeps the first file.
        Dim pageNumberValue As Integer = currentPage.PageNumber
        ' For example, with two files both giving page 3, the first file read is not flagged and
        ' the second is.
        currentPage.IsDuplicatedInSource = validFileFormat AndAlso currentDocument.Pages.Any(Function(p) p.PageNumber = pageNumberValue AndAlso p.FullFileName <> imageFile.FullName)
        ' A file already among the pages, matched by full path, is not added again when it is read
        ' a second time.
        If Not currentDocument.Pages.Any(Function(p) p.FullFileName = imageFile.FullName) Then
            currentDocument.Pages.Add(currentPage)
        End If

        ' Each invalid name is listed once, by file name only.
        If Not validFileFormat AndAlso Not _imagesOnlyAttachToExistingResults.ImagesWithInvalidFileNameFormats.Contains(imageFile.Name) Then
            _imagesOnlyAttachToExistingResults.ImagesWithInvalidFileNameFormats.Add(imageFile.Name)
        End If

        Return validFileFormat
    End Function

    ''' <summary>
    ''' Creates a document for each document number of the folder's .tif files that MelriBex does not
    ''' hold, with its pages from 1 on; pages after a missing one are not added, and without page 1
    ''' no document is made. Subfolders follow the folder's own files. A validation run saves nothing.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.UIProcessing)>
    Private Sub _RecurseImageDirectoryForImagesOnlyCreateNew(imagesFolder As String, validationOnly As Boolean)
        Dim imagesDirectory As New DirectoryInfo(imagesFolder)
        ' The pattern matches both .tif and .tiff. Hidden files are skipped, and name order fixes
        ' the order in which a document's files are met.
        Dim tiffFiles = imagesDirectory.GetFiles("*.tif*").Where(Function(file) Not file.Attributes.HasFlag(FileAttributes.Hidden)).OrderBy(Function(file) file.Name).ToList()
        ' Pages are grouped per document number as page-number and file pairs, for this folder
        ' only.
        Dim documentPages As New Dictionary(Of String, List(Of KeyValuePair(Of Integer, FileInfo)))

        For Each imageFile In tiffFiles
            ' Cancelling stops the scan but keeps whatever was counted so far.
            If IsCancelling Then Exit For
            _imagesOnlyCreateNewResults.TifFilesOnDiskCount += 1
            Dim documentNumber As String = String.Empty
            Dim pageNumber As String = String.Empty
            _SetDocumentNumberAndPageNumberOld(imageFile, pageNumber, documentNumber)
            ' Invalid names are listed by full path here, and their files are left out of every
            ' document.
            If String.IsNullOrWhiteSpace(documentNumber) OrElse Not IsNumeric(pageNumber) Then
                _imagesOnlyCreateNewResults.ImagesWithInvalidFileNameFormats.Add(imageFile.FullName)
            Else
                If Not documentPages.ContainsKey(documentNumber) Then
                    documentPages.Add(documentNumber, New List(Of KeyValuePair(Of Integer, FileInfo)))
                End If
                ' Two files giving the same page number are both kept, and the sequence check
                ' below sorts them out.
                documentPages(documentNumber).Add(New KeyValuePair(Of Integer, FileInfo)(CInt(pageNumber), imageFile))
            End If
        Next

        For Each documentNumber In documentPages.Keys
            If IsCancelling Then Exit For
            ' DocumentsInSource is shared across the recursion, so a number met in several folders
            ' is listed once.
            If Not _imagesOnlyCreateNewResults.DocumentsInSource.Contains(documentNumber) Then
                _imagesOnlyCreateNewResults.DocumentsInSource.Add(documentNumber)
            End If

            ' A document already in the department is skipped whole; none of its pages are checked
            ' or added.
            If _documentDal.Value.DoesDocumentExist(documentNumber, _wizardData.SharedSettingsPage1.DepartmentId) Then
                _imagesOnlyCreateNewResults.ExistingDocuments.Add(documentNumber)
                Continue For
            End If

            Dim pages = documentPages(documentNumber).OrderBy(Function(p) p.Key).ToList()
            Dim sequentialPages As New List(Of KeyValuePair(Of Integer, FileInfo))
            Dim nonSequential As NonSequentialPagesListing = Nothing
            For Each page In pages
                ' Pages must run 1, 2, 3… from the start. With 1, 2, 4, 5, pages 1 and 2 are
                ' created and 4 and 5 are listed non-sequential with DocumentCreated True. With 2,
                ' 3, both are listed and no document is made. With 1, 1, 2, the second 1 breaks
                ' the run and 2 follows it into the listing.
                If nonSequential Is Nothing AndAlso page.Key = sequentialPages.Count + 1 Then
                    sequentialPages.Add(page)
                Else
                    If nonSequential Is Nothing Then
                        nonSequential = New NonSequentialPagesListing With {.DocumentNumber = documentNumber, .DocumentCreated = sequentialPages.Any()}
                        _imagesOnlyCreateNewResults.NonSequentialPages.Add(nonSequential)
                    End If
                    nonSequential.NonSequentialPages.Add(page.Key)
                End If
            Next

            If sequentialPages.Any() Then
                Dim listing As New AddedDocumentListing With {.DocumentNumber = documentNumber}
                ' A validation run leaves DocumentId unset yet still records the document and
                ' pages that would be created.
                If Not validationOnly Then
                    listing.DocumentId = _AddNewDocument(documentNumber)
                End If
                ' One record date is taken per document and shared by all its pages.
                Dim recordDate As Date = _GetRecordDate()
                For Each page In sequentialPages
                    If Not validationOnly Then
                        _AddNewImageToDatabaseAndCopyFile(page.Value, documentNumber, listing.DocumentId, page.Key, recordDate)
                    End If
                    listing.Pages.Add(page.Key)
                    _imagesOnlyCreateNewResults.ImagesCreated.Add(New StringIntegerContainer With {.StringValue = page.Value.FullName, .IntegerValue = page.Key})
                Next
                _imagesOnlyCreateNewResults.DocumentsCreated.Add(listing)
            End If

            ' Progress is reported once per document number processed.
            AlbeTecModule.BrateNoEventAggregator.GetEvent(Of DataIntegrationWorkerBackgroundWorkerReportedProgress)().Publish(0)
        Next

        ' Subfolders are walked depth-first after this folder's own documents, and not at all once
        ' cancelling.
        If Not IsCancelling Then
            For Each subDirectory In imagesDirectory.GetDirectories()
                _RecurseImageDirectoryForImagesOnlyCreateNew(subDirectory.FullName, validationOnly)
            Next
        End If
    End Sub

#End Region

End Class
