Imports BrateNo.Common.Constants
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Utilities

Imports BrateNo.Common.Entities
Imports BrateNo.Common.IDOC
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.Common.POCO.Results
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.BrateNoSecUtil2
Imports BrateNo.Common.DocumentAPI
Imports BrateNo.Common.DocumentAPI.Document
Imports System.Linq.Expressions
Imports BrateNo.Common.Responses
Imports BrateNo.Common.Validation
Imports BrateNo.DataAccess.DAL
Imports BrateNo.Common.Extensions
Imports BrateNo.DataAccess.Data

Partial Public Class MelriBexcessor


#Region "Lookups/ComboBox Data"

    Public Function GetSourcesForSelection(includeBlankFirstItem As Boolean) As List(Of StandardComboBoxItem)
        ' Adding the blank item changes the list that came back from the data layer.
        Dim items = _documentDal.Value.GetSourcesForSelection()

        ' The blank entry has id 0 and empty text, and sits ahead of every real source.
        If includeBlankFirstItem Then
            items.Insert(0, New StandardComboBoxItem(0, String.Empty))
        End If

        Return items
    End Function

#End Region


    ''' <summary>
    ''' Gets SVQ records that should be purged based on receive date range.
    ''' </summary>
    Public Function GetSVQsToPurge(beginDate As Date, endDate As Date) As List(Of SVQRemovalItem)
        ' The SVQ department is found by code and the SVQ instrument by name. If either is
        ' missing, the result is an empty list, never Nothing.
        Dim svqDepartment = _departmentDal.Value.GetDepartmentByCode("SVQ", False)
        Dim svqInstrument = _instrumentDal.Value.GetInstrumentByName("SVQ")
        Dim results = New List(Of SVQRemovalItem)

        If svqDepartment IsNot Nothing AndAlso svqInstrument IsNot Nothing Then
            Dim departmentId = svqDepartment.DepartmentId
            Dim instrumentId = svqInstrument.InstrumentId
            results = _documentDal.Value.GetSVQsToPurge(departmentId, instrumentId, beginDate, endDate)

            ' Related documents are filled into the same list objects that are returned.
            _relatedDocumentDal.Value.PopulateSVQRemovalsRelatedDocs(results)
        End If

        Return results
    End Function

#Region "Document Select/Search"


    ''' <summary>
    ''' Returns the minimum recorded date
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalWrapper)>
    Public Function GetEarliestDocumentRecordedDate() As Date
        Return _documentDal.Value.GetEarliestDocumentRecordedDate()
    End Function

#End Region

    ''' <summary>
    ''' returns Page
    ''' </summary>
    ''' <remarks>
    ''' 04012020 - extracted values out of front end projects into the data layer.
    ''' </remarks>
    Public Function GetPageLabel() As String
        Dim criteria As New OptionCriteria
        criteria.OptionKey = "page_label"
        Dim pageLabelOptionValue As String = _optionsDal.Value.GetOptionValue(criteria)

        ' A missing, empty or whitespace-only page_label option falls back to "Page".
        If String.IsNullOrWhiteSpace(pageLabelOptionValue) = True Then
            pageLabelOptionValue = "Page"
        End If

        Return pageLabelOptionValue
    End Function


    ''' <summary>
    ''' get next record date by receipt id
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalWrapper)>
    <CodeAnalysis.ExcludeFromCodeCoverage>
    Public Function GetRecordDateTimeByReceiptId(recordDate As Date, receiptId As Integer) As Date?
        Return _documentDal.Value.GetRecordDateTimeByReceiptId(recordDate, receiptId)
    End Function

    ''' <summary>
    ''' get next record date
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalWrapper)>
    <CodeAnalysis.ExcludeFromCodeCoverage>
    Public Function GetRecordDateTime(recordDate As Date) As Date?
        Return _documentDal.Value.GetRecordDateTime(recordDate)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalWrapper)>
    Public Function GetRecordingYearsForSelection() As List(Of StandardComboBoxItem)
        Return _documentDal.Value.GetRecordingYearsForSelection
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalWrapper)>
    Public Function GetPreviousDocumentIdByDocumentNumber(criteria As PreviousDocumentCriteria) As Integer
        Return _documentDal.Value.GetPreviousDocumentIdByDocumentNumber(criteria)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalWrapper)>
    Public Function GetDocumentIdNumberRecordDateForDepartment(departmentId As Integer) As List(Of DocumentIdNumberRecordDate)
        Return _documentDal.Value.GetDocumentIdNumberRecordDateForDepartment(departmentId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalWrapper)>
    Public Function DoDocumentsContainOnlyPrivateImages(ByVal documentIds As List(Of Integer)) As Boolean
        Return _documentDal.Value.DoDocumentsContainOnlyPrivateImages(documentIds)
    End Function

#Region "documents from api"

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalWrapper)>
    Public Function DoesDocumentExist(ByVal documentId As Integer) As Boolean
        Return _documentDal.Value.DoesDocumentExist(documentId)
    End Function


    ''' <summary>
    ''' Checks if instrument/document exists for doc number and sourceid
    ''' </summary>
    ''' <remarks>
    ''' For GenerateNewDocument
    ''' </remarks>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalWrapper)>
    Public Function DoesDocumentExist(docNumber As String, book As String, page As String, volCert As String) As Boolean
        Return _documentDal.Value.DoesDocumentExist(docNumber, book, page, volCert)
    End Function

    ''' <summary>
    ''' Returns docid if doc/inst exists for doc number/department/source
    ''' </summary>
    ''' <remarks>
    ''' For IsDocNumDuplicated, call to DAL.CheckIfDocumentExists, renamed
    ''' </remarks>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalWrapper)>
    Public Function DoesDocumentExist(docNumber As String, departmentId As Integer) As Boolean
        Return _documentDal.Value.DoesDocumentExist(docNumber, departmentId)
    End Function
#End Region

#Region "Document to edit"

    ''' <summary>
    ''' Retrieves the number of pages in a document.
    ''' </summary>
    ''' <remarks>
    ''' For GetPagesInDocument, DAL originally called GetDocumentPageCountByDocNumberAndCompanyCodeAndSourceCode
    ''' </remarks>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalWrapper)>
    Public Function GetPagesInDocument(docNumber As String, departmentId As Integer) As Integer
        Return _documentDal.Value.GetPagesInDocument(docNumber, departmentId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalWrapper)>
    Public Function GetDocument(docNumber As String, departmentId As Integer) As DocumentEntity
        Return _documentDal.Value.GetDocument(docNumber, departmentId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalWrapper)>
    Public Function GetDocumentsForReceipt(receiptID As Integer) As List(Of Integer)
        Return _documentDal.Value.GetDocumentIdsForReceipt(receiptID)
    End Function

#End Region

#Region "Get Documents for API Search"

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalWrapper)>
    Public Function DoDocumentsContainAnyPrivateImages(ByVal documentIds As List(Of Integer)) As Boolean
        Return _documentDal.Value.DoDocumentsContainAnyPrivateImages(documentIds)
    End Function

    ''' <summary>
    ''' Gets documents that match the given search criteria.
    ''' </summary>
    ''' <param name="xmlSearchCriteria">XML string containing properties to use for searching Documents.</param>
    ''' <param name="includeImages">If set to TRUE, a listing of images will be populated for each document. If set to FALSE, only document-level data will be retrieved.</param>
    ''' <param name="username">Username (User_ID) of the person creating the request.</param>
    ''' <remarks>
    ''' For GetDocumentsForAPISearch, loading images and other document data left in proc
    ''' </remarks>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalWrapper + ExcludeFromCodeCoverageReasons.NotDeterministic)>
    Public Function GetDocumentsForAPISearch(ByVal xmlSearchCriteria As String, ByVal includeImages As Boolean, ByVal username As String) As DocumentAPISearchResult
        ' Starts as Nothing; the builder's return value becomes the criteria used for the rest
        ' of the search.
        Dim criteria As DocumentSearchCriteria(Of DocumentAPISearchResultItem) = Nothing
        criteria = Me._BuildCriteriaFromXMLSearchCriteria(xmlSearchCriteria, criteria)

        ' Each right is checked separately for the requesting username. A right the user lacks
        ' gives False for the matching flag set below.
        Dim showNonValidatedImages As Boolean = _userDal.Value.IsUserAuthorized(username, "view_nonvalidated_images")
        Dim showNonValidatedDocs As Boolean = _userDal.Value.IsUserAuthorized(username, "view_nonvalidated")
        Dim showPrivateImages As Boolean = _userDal.Value.IsUserAuthorized(username, "img_view_private")
        Dim showRestricted As Boolean = _userDal.Value.IsUserAuthorized(username, "view_res")
        'RI-131 - need this too.
        Dim deptFilters As List(Of Integer) = _userDal.Value.GetUserDepartments(username)

        criteria.MaxRecords = max_api_results 'Set max results before parsing search criteria to control max records.

        'RI-131 - ORB-360 - need to handle unspecified departments.
        Dim root As XElement = XDocument.Parse(xmlSearchCriteria).Elements("xmlSearchRequest").Elements("query").SingleOrDefault
        ' The query element is accepted either under an xmlSearchRequest root or as the root
        ' itself. If neither form is present, root stays Nothing and reading resultsLimit
        ' below fails. More than one query element makes SingleOrDefault throw.
        If root Is Nothing Then
            root = XDocument.Parse(xmlSearchCriteria).Elements("query").SingleOrDefault
        End If

        Dim maxResults As XAttribute = root.Attributes("resultsLimit").SingleOrDefault
        Dim intMaxResults As Integer
        ' IsNumeric accepts decimals, which CInt rounds, e.g. "250.6" gives 251. A numeric
        ' string outside the Integer range makes CInt throw OverflowException.
        If maxResults IsNot Nothing AndAlso IsNumeric(maxResults.Value) Then
            intMaxResults = CInt(maxResults.Value)
        Else
            intMaxResults = max_api_results
        End If

        ' Only limits at or below the cap replace it. A resultsLimit of 200 gives 200, 1000
        ' keeps 500, and a missing or non-numeric value keeps 500.
        If intMaxResults <= max_api_results Then
            criteria.MaxRecords = intMaxResults
        End If
        'RI-131 - end of fix

        criteria.ShowNonValidatedDocuments = showNonValidatedDocs
        criteria.ShowNonValidatedImages = showNonValidatedImages
        criteria.ShowPrivateImages = showPrivateImages
        criteria.ShowRestrictedDocuments = showRestricted
        criteria.DepartmentFilters = deptFilters
        ' The user's four rights and department list are copied onto the criteria after the
        ' XML was applied, so they replace whatever the built criteria held for those fields.
        Dim result As DocumentAPISearchResult = _documentDal.Value.GetDocumentsForAPISearch(criteria)

        ' ToList takes a snapshot, so setting attachments does not disturb the loop. Documents
        ' whose id is not numeric are skipped and keep the attachments the data layer gave
        ' them.
        For Each cdo In result.DocumentSet.Document.ToList
            If IsNumeric(cdo.documentid) Then
                Dim docValidationStatus As Boolean = result.ValidatedDocumentIds.Contains(CInt(cdo.documentid))
                ' Each numeric document id needs exactly one entry in DocumentCreateDates.
                ' With none, cdok is Nothing and reading Item2 throws; with two,
                ' SingleOrDefault throws.
                Dim cdok = result.DocumentCreateDates.SingleOrDefault(Function(cdp) cdp.Item1 = CInt(cdo.documentid))
                Dim recordedDate As Date = cdok.Item2
                ' Image loading follows the user's private and non-validated image rights, and
                ' whether this document id is in ValidatedDocumentIds.
                cdo.attachments = _LoadDocumentAPIImages(CInt(cdo.documentid), recordedDate, includeImages, criteria.ShowPrivateImages, criteria.ShowNonValidatedImages, docValidationStatus)
            End If
        Next

        Return result
    End Function

#End Region

#Region "Document Grids"

    Public Function GetDocumentsForDocumentGrids(ByVal criteria As DocumentSearchCriteria(Of DocumentsGridDocumentQueryableItem)) As List(Of DocumentsGridDocument)
        ' Departments are narrowed only when the flag is set and a user id is given; otherwise
        ' the criteria pass through unchanged. DepartmentFilters must not be Nothing.
        If criteria.FilterByCurrentUserDepartments And criteria.UserId <> 0 Then
            Dim userDepartments As List(Of Integer) = _userDal.Value.GetUserDepartments(criteria.UserId)
            If criteria.DepartmentFilters.Count > 0 Then
                ' Keeps only the requested departments the user belongs to. ToList
                ' materialises this before Clear below; a deferred query would read the list
                ' after it was emptied and always come back empty.
                Dim selectedDepts As List(Of Integer) = criteria.DepartmentFilters.Where(Function(dept) userDepartments.Contains(dept)).ToList()
                ' The caller's list is changed in place, so the caller sees the narrowed
                ' filter after the call.
                criteria.DepartmentFilters.Clear()
                ' If none of the requested departments belong to the user, the filter falls
                ' back to all of the user's departments. Example: with user departments {1, 2,
                ' 3}, a request for {2, 5} gives {2}, and a request for {5} gives {1, 2, 3}.
                If selectedDepts.Count > 0 Then
                    criteria.DepartmentFilters.AddRange(selectedDepts)
                Else
                    criteria.DepartmentFilters.AddRange(userDepartments)
                End If
            Else
                ' With no departments requested, the search is limited to all of the user's
                ' departments.
                criteria.DepartmentFilters.AddRange(userDepartments)
            End If
        End If

        Return _documentDal.Value.GetDocumentsForDocumentGrids(criteria)
    End Function

#End Region

#Region "eRequests"

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NotToBeUnitTested)>
    Public Function GetDocumentsForERequestSearch(criteria As eRequestDocumentSearchCriteria) As List(Of ERequestDocumentSearchResult)
        Return _documentDal.Value.GetDocumentsForERequestSearch(criteria)
    End Function

#End Region

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalWrapper)>
    Public Function GetDocumentForExtract(documentId As Integer) As DocumentExtract
        Return _documentDal.Value.GetDocumentForExtract(documentId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalWrapper)>
    <CodeAnalysis.ExcludeFromCodeCoverage>
    Public Function GetDocumentForDocumentForm(documentId As Integer) As DocumentFormDocument
        Return _documentDal.Value.GetDocumentForDocumentForm(documentId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalWrapper)>
    Public Function GetDocumentIds(criteria As GetDocumentIdsCriteria) As List(Of Integer)
        Return _documentDal.Value.GetDocumentIds(criteria)
    End Function

#Region "Document Export"

    ''' <summary>
    ''' Base rows come from the data layer first. Each loader below adds data to those same
    ''' result objects, and only when its flag is set.
    ''' </summary>
    Public Function GetDocumentsForExport(ByVal criteria As DocumentExportCriteria) As List(Of DocumentExportResult)
        Dim results As List(Of DocumentExportResult) = _documentDal.Value.GetDocumentsForExport(criteria)
        If criteria.IncludeParties Then
            _LoadPartiesForExport(results)
        End If
        If criteria.IncludeLegals Then
            _LoadLegalsForExport(results)
        End If
        ' Related documents load when either related flag is set. Whether their images come
        ' along follows IncludeRelatedDocumentImages and IncludePrivateImages.
        If criteria.IncludeRelatedDocumentImages OrElse criteria.IncludeRelatedDocuments Then
            _LoadRelatedDocumentsForExport(results, criteria.IncludeRelatedDocumentImages, criteria.IncludePrivateImages)
        End If

        ' The extended fields flag turns on all five of these loaders together.
        If criteria.IncludeExtendedFields Then
            _LoadAssessorNumbersForExport(results)
            _LoadCollateralInformationForExport(results)
            _LoadCustomFieldsFor(results)
            _LoadClassesForExport(results)
            _LoadFeesForExport(results)
        End If

        ' DALDADEX parties load separately from the IncludeParties loader above; both run when
        ' both flags are set.
        If criteria.IsForDALDADEXExport Then
            _LoadPartiesForDALDADEXExport(results)
        End If

        Return results
    End Function

#End Region

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalWrapper)>
    Public Function GetDocumentsRecordedCount(criteria As DocumentsRecordedCriteria) As Integer
        Return _documentDal.Value.GetDocumentsRecordedCount(criteria)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalWrapper)>
    Public Function GetPrimaryDocumentInstrumentEntity(documentId As Integer, includeInstrumentEntity As Boolean) As DocumentInstrumentEntity
        Return _documentDal.Value.GetPrimaryDocumentInstrumentEntity(documentId, includeInstrumentEntity, Nothing)
    End Function

    ''' <summary>
    ''' Gets the receiptId from the receipt_instrument table based 
    ''' based on an forien key relationship on the documentId.
    ''' </summary>
    ''' <param name="documentId">Primary Key (identity value) that identifies a specific document.</param>
    ''' <returns>Returns either the receiptId or nothing. This is because some document are not attached to a receipt.</returns>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalWrapper)>
    Public Function GetReceiptId(documentId As Integer) As Integer?
        Return _documentDal.Value.GetReceiptId(documentId)
    End Function

    ''' <summary>
    ''' Fills gaps so that every source has a point on every date present in the data, with 0
    ''' where nothing was recorded.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalWrapper)>
    Public Function GetRecordingVolumeBySourceChartData(criteria As RecordingVolumeBySourceCriteria) As List(Of RecordingVolumeBySourceDataPoint)
        Dim recordingVolumes As List(Of RecordingVolumeBySourceDataPoint) = _documentDal.Value.GetRecordingVolumeBySourceChartData(criteria)

        ' Sources and dates come only from the returned rows, so a date on which no source
        ' recorded anything does not appear at all.
        Dim sources = (From item In recordingVolumes Select item.Source).Distinct.ToList
        Dim recordDates = (From item In recordingVolumes Select item.Argument).Distinct.ToList
        For Each recDate In recordDates
            For Each source In sources
                ' SingleOrDefault throws if the data layer returns two rows for the same date
                ' and source.
                Dim dataPoint = recordingVolumes.SingleOrDefault(Function(item) item.Argument = recDate AndAlso item.Source = source)
                If dataPoint Is Nothing Then
                    Dim newDataPoint = New RecordingVolumeBySourceDataPoint
                    newDataPoint.Argument = recDate
                    newDataPoint.Source = source
                    newDataPoint.Value = 0
                    ' Adding here is allowed because the loops walk the sources and
                    ' recordDates lists, not recordingVolumes. New points go after the
                    ' existing rows. Example: A on D1 and B on D2 gains A on D2 and B on D1,
                    ' both with value 0.
                    recordingVolumes.Add(newDataPoint)
                End If
            Next
        Next

        Return recordingVolumes
    End Function


    ''' <summary>
    ''' Retrieves the images associated with the given list of documents.
    ''' </summary>
    Public Function GetDocumentImagesForDocuments(criteria As GetDocumentImagesCriteria) As List(Of DocumentImage)
        ' A blank ResourcePath is filled from the resource_path option and written back into
        ' the caller's criteria.
        If String.IsNullOrWhiteSpace(criteria.ResourcePath) Then
            criteria.ResourcePath = _optionsDal.Value.GetOptionValue(New OptionCriteria With {.OptionKey = "resource_path"})
        End If

        Dim results As List(Of DocumentImage) = _documentDal.Value.GetDocumentImagesForDocuments(criteria)

        ' Runs after the data layer call and fills file contents into the returned image
        ' objects.
        _SetFileBytes(results)

        Return results
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalWrapper)>
    <CodeAnalysis.ExcludeFromCodeCoverage>
    Public Function GetDocumentInstruments(documentId As Long) As List(Of DocumentInstrument)
        Return _documentDal.Value.GetDocumentInstruments(documentId)
    End Function

    ''' <summary>
    ''' Gets the source name based on the source id.
    ''' </summary>
    ''' <param name="sourceId">Primary key that identifies a Source.</param>
    ''' <returns>Source name.</returns>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalWrapper)>
    Public Function GetSourceName(sourceId As Integer) As String
        Return _documentDal.Value.GetSourceName(sourceId)
    End Function

    ''' <summary>
    ''' Retrieves the total number of images for a list of document ids.
    ''' </summary>
    ''' <param name="documentIds">List of document ids.</param>
    ''' <param name="includePrivateImages">If set to FALSE, only public images will be returned. If set to TRUE, both public and private images will be returned.</param>
    ''' <returns>Integer of total images.</returns>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalWrapper)>
    Public Function GetTotalImageCountForDocuments(documentIds As List(Of Integer), includePrivateImages As Boolean) As Integer
        Return _documentDal.Value.GetTotalImageCountForDocuments(documentIds, includePrivateImages)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalWrapper)>
    Public Function GetUCCDescription(documentId As Integer) As String
        Return _documentDal.Value.GetUCCDescription(documentId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalWrapper)>
    Public Function GetCustomerInfo(documentID As Integer) As CustomerInfo
        Return _documentDal.Value.GetCustomerInfo(documentID)
    End Function

    ''' <summary>
    ''' Retrieves the document date of the given document's collateral record.
    ''' </summary>
    ''' <param name="documentID">The id of the document for which the document date is being retrieved.</param>
    ''' <returns>The document date as a nullable DateTime (since it is not a required field).</returns>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalWrapper)>
    Public Function GetDocumentDate(documentID As Integer) As Date?
        Return _documentDal.Value.GetDocumentDate(documentID)
    End Function

    ''' <summary>
    ''' Retrieves the received date of the given document's collateral record.
    ''' </summary>
    ''' <param name="documentID">The id of the document for which the document date is being retrieved.</param>
    ''' <returns>The received date as a nullable DateTime (since it is not a required field).</returns>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalWrapper)>
    Public Function GetReceivedDate(documentID As Integer) As Date?
        Return _documentDal.Value.GetReceivedDate(documentID)
    End Function

    ''' <summary>
    ''' Retrieves the received-from information that is entered with the primary instrument on record info page
    ''' </summary>
    ''' <param name="documentID">The id of the document for which the received-from value is being retrieved.</param>
    ''' <returns>String</returns>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalWrapper)>
    Public Function GetReceivedFrom(documentID As Integer) As String
        Return _documentDal.Value.GetReceivedFrom(documentID)
    End Function

    ''' <summary>
    ''' Retrieves the return-to information that is entered with the primary instrument on record info page
    ''' </summary>
    ''' <param name="documentID">The id of the document for which the return-to value is being retrieved.</param>
    ''' <returns>String</returns>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalWrapper)>
    Public Function GetReturnTo(documentID As Integer) As String
        Return _documentDal.Value.GetReturnTo(documentID)
    End Function

    ''' <summary>
    ''' Retrieves the document note for the given document's collateral record.
    ''' </summary>
    ''' <param name="documentId">Id of the document for which the note is to be retrieved.</param>
    ''' <returns>The document notes for the collateral record associated with the given document.</returns>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalWrapper)>
    Public Function GetDocumentNotes(documentId As Integer) As String
        Return _documentDal.Value.GetDocumentNotes(documentId)
    End Function

    ''' <summary>
    ''' Retrieves the return method name based on the return method id.
    ''' </summary>
    ''' <param name="returnMethodId">Primary key that uniquely identifies the return method.</param>
    ''' <returns>Name of the return method.</returns>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalWrapper)>
    Public Function GetReturnMethodName(returnMethodId As Integer) As String
        Return _documentDal.Value.GetReturnMethodName(returnMethodId)
    End Function

    Public Function GetReturnMethodsForSelection(criteria As ReturnMethodCriteria) As List(Of StandardComboBoxItem)
        Dim items = _documentDal.Value.GetReturnMethodsForSelection(criteria.SourceFilter)

        If criteria.AddCustomFirstItem Then
            ' The custom item has id 0 and the caller's text, and sits ahead of every return
            ' method.
            items.Insert(0, New StandardComboBoxItem(0, criteria.CustomFirstItemText))
        End If

        Return items
    End Function

    Public Function GetVolCertLabel() As String
        Dim criteria As New OptionCriteria
        criteria.OptionKey = "volcert_display"
        Dim label As String = _optionsDal.Value.GetOptionValue(criteria)
        ' A missing, empty or whitespace-only volcert_display option falls back to "VolCert".
        If String.IsNullOrWhiteSpace(label) = True Then
            label = "VolCert"
        End If
        Return label
    End Function

    ''' <summary>
    ''' Determines if a given document is linked to a receipt.
    ''' </summary>
    ''' <param name="documentId">The id of the document being checked.</param>
    ''' <returns>A string value that either contains the received number or a message stating it is not linked to a receipt.</returns>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalWrapper)>
    Public Function IsDocumentAssociatedWithReceipt(documentId As Integer) As String
        ' CStr turns whatever the data layer returns into its string form.
        Return CStr(_documentDal.Value.IsDocumentAssociatedWithReceipt(documentId))
    End Function

    ''' <summary>
    ''' Checks based on document checkout and current user active status.
    ''' </summary>
    ''' <param name="checkoutCriteria">Checkout Criteria class</param>
    ''' <returns>Checkout Response class </returns>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalWrapper)>
    Public Function IsDocumentCheckedOut(checkoutCriteria As DocumentCheckoutCriteria) As CheckoutResponse
        Return _documentDal.Value.IsDocumentCheckedOut(checkoutCriteria)
    End Function

    ''' <summary>
    ''' Checks if the document number is already in use for the given department.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalWrapper)>
    Public Function IsDocumentNumberInUseForDepartment(documentNumberToCheck As String, departmentId As Integer) As Boolean
        Return _documentDal.Value.IsDocumentNumberInUseForDepartment(documentNumberToCheck, departmentId)
    End Function

    ''' <summary>
    ''' Determines if the given Form PT55 Sequence Number has already been used on another Document.
    ''' </summary>
    ''' <param name="sequenceNumber">The Form PT55 Sequence Number being checked for previous use.</param>
    ''' <param name="docIDToIgnore">The Document ID of the Document that is being edited that is using the given Form PT55 Sequence Number. This ID is used so that the current record is not validated as being used previously.</param>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalWrapper)>
    Public Function IsPT55SequenceNumberUsed(sequenceNumber As String, docIDToIgnore As Integer) As Boolean
        Return _documentDal.Value.IsPT55SequenceNumberUsed(sequenceNumber, docIDToIgnore)
    End Function


    ''' <summary>
    ''' A document counts as flagged for IDoc only when both its primary instrument and its
    ''' department are flagged.
    ''' </summary>
    Public Function IsDocumentFlaggedForIDoc(documentId As Integer) As Boolean
        ' The document must exist; the code reads its instruments without a check for Nothing.
        Dim documentEntity = _documentDal.Value.GetDocumentEntity(documentId, True, Nothing)

        Dim instrumentHasIDoc As Boolean
        ' With no instruments the answer is False. When instruments exist, one must be
        ' primary; otherwise FirstOrDefault gives Nothing and reading InstrumentId throws.
        If documentEntity.DocumentInstruments.Count > 0 Then
            instrumentHasIDoc = _instrumentDal.Value.IsInstrumentFlaggedForIDoc(documentEntity.DocumentInstruments.FirstOrDefault(Function(item) item.IsPrimary).InstrumentId)
        End If

        Dim departmentHasIDoc As Boolean
        ' The department is queried only once the instrument is flagged. A document without a
        ' department is never flagged.
        If instrumentHasIDoc AndAlso documentEntity.DepartmentId.HasValue Then
            departmentHasIDoc = _departmentDal.Value.IsDepartmentFlaggedForIDoc(documentEntity.DepartmentId.Value)
        End If

        If instrumentHasIDoc = False Then
            Return False
        Else
            Return departmentHasIDoc
        End If

    End Function

    ''' <summary>
    ''' Determines if a given document has been sent to the iDoc public print queue.
    ''' </summary>
    ''' <param name="documentId">The Document ID of the Document being checked.</param>
    ''' <returns>A database query of the document's status check will return false if not in the queue and return true if it is</returns>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalWrapper)>
    Public Function IsDocumentInPublicPrintQueue(documentId As Integer) As Boolean
        Return _documentDal.Value.IsDocumentInPublicPrintQueue(documentId)
    End Function

    ''' <summary>
    ''' Determines if any document on a receipt has been sent to the iDoc public print queue.
    ''' </summary>
    ''' <param name="receiptId">The Receipt ID of the Receipt being checked.</param>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalWrapper)>
    Public Function IsAnyReceiptDocumentInPublicPrintQueue(receiptId As Integer) As Boolean
        Return _documentDal.Value.IsAnyReceiptDocumentInPublicPrintQueue(receiptId)
    End Function

    ''' <summary>
    ''' Determines if a given document is flagged for removal from iDoc remote.
    ''' </summary>
    ''' <param name="documentId">The document ID of the document being checked for a flag.</param>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalWrapper)>
    <CodeAnalysis.ExcludeFromCodeCoverage>
    Public Function IsDocumentFlaggedForiDocRemoval(documentId As Long) As Boolean
        Return _documentDal.Value.IsDocumentFlaggedForiDocRemoval(documentId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalWrapper)>
    Public Function GetDocumentsByDateDepartment(recordDateStart As Date?, recordDateEnd As Date?, departments As List(Of Integer)) As List(Of DocumentDatesAndDepartmentEntity)
        Return _documentDal.Value.GetDocumentsByDateDepartment(recordDateStart, recordDateEnd, departments)
    End Function
End Class
