Imports System.Xml.Linq
Imports BrateNo.Common
Imports BrateNo.Common.Core
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Processors

''' <summary>
''' Thin facade over one ERecordingProcessor. Every public member except
''' WriteG2GImagesToResponseFolder forwards to that single processor. The processor is created
''' on first use and then shared by all later calls on this instance.
''' </summary>
Public Class ERecordingService

#Region "Private Member Variables"
    ''' <summary>
    ''' Assigned only by _InitializeProcessors, so it is set once per instance before any public
    ''' member can run.
    ''' </summary>
    Private _eRecordingProcessor As Lazy(Of ERecordingProcessor)
    ''' <summary>
    ''' Stays String.Empty when the parameterless constructor is used, which makes the loader
    ''' pick the processor's parameterless constructor. ReadOnly means the value the lazy loader
    ''' reads later is always the one fixed at construction.
    ''' </summary>
    Private ReadOnly _connectionString As String = String.Empty
#End Region 'Private Member Variables

#Region "Constructors"

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
    Public Sub New()
        ' Only wires up the lazy loader. No processor is built and no database is touched
        ' until a public member reaches .Value.
        _InitializeProcessors()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
    Public Sub New(connectionString As String)
        ' Null, empty and whitespace-only strings all end up with the same processor as the
        ' parameterless constructor, because the loader tests with IsNullOrWhiteSpace.
        Me._connectionString = connectionString
        _InitializeProcessors()
    End Sub
#End Region 'Constructors

#Region "Initialization Routines"
#Region "Processors"
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
    Private Sub _InitializeProcessors()
        ' Built with the default thread-safe mode, so the loader runs at most once even under
        ' concurrent first calls. If the loader throws, Lazy caches that exception and every
        ' later .Value rethrows it without retrying.
        _eRecordingProcessor = New Lazy(Of ERecordingProcessor)(Function() _LoadERecordingProcessor())
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
    Private Function _LoadERecordingProcessor() As ERecordingProcessor
        Dim retVal As ERecordingProcessor

        ' A blank or whitespace-only connection string is treated like no connection string at
        ' all.
        If String.IsNullOrWhiteSpace(_connectionString) Then
            retVal = New ERecordingProcessor
        Else
            retVal = New ERecordingProcessor(_connectionString)
        End If
        Return retVal

    End Function
#End Region
#End Region 'Initialization Routines

#Region "Public Methods"

    ''' <summary>
    ''' Add a single ePackage Rejection record
    ''' </summary>
    ''' <param name="eRejection">ePackage Rejection record</param>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Sub AddEPackageRejection(eRejection As EPackageRejectionEntity)
        _eRecordingProcessor.Value.AddEPackageRejection(eRejection)
    End Sub

    ''' <summary>
    ''' Instruction type Electronic Recording
    ''' Cleanup files recorded from Archived Folder older than daysToKeepFiles value.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Sub CleanupG2GERecordingArchiveFiles(daysToKeepFiles As Integer, archivedSubmissionFolder As String, responseFolder As String)
        ' Both folder arguments are strings, so swapping them would still compile. Keep
        ' archive before response to match the processor call.
        _eRecordingProcessor.Value.CleanupG2GERecordingArchiveFiles(daysToKeepFiles, archivedSubmissionFolder, responseFolder)
    End Sub

    ''' <summary>
    ''' Convert PDF and PRIA tagged images within the node to PDF within a TIFF
    ''' </summary>
    ''' <param name="embeddedFileNode">Node containing the PDF and/or PRIA tagged images</param>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Sub ConvertPDFPriaImagesToTIffPriaImages(ByRef embeddedFileNode As XElement)

        ' Runs before .Value, so a failing check does not cause the processor to be created.
        Argument.IsNotNullOrWhiteSpace(embeddedFileNode, NameOf(embeddedFileNode))

        ' The node is passed on by reference. If the processor also takes it ByRef and assigns
        ' a new element, the caller's variable sees the replacement.
        _eRecordingProcessor.Value.ConvertPDFPriaImagesToTIffPriaImages(embeddedFileNode)

    End Sub

    ''' <summary>
    ''' Process directly the EPackageAnnotationEntity list
    ''' </summary>
    ''' <param name="ePackageAnnotationEntity">List of annotations to save</param>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
    Public Sub SaveAnnotationData(ePackageAnnotationEntity As EPackageAnnotationEntity)

        _eRecordingProcessor.Value.SaveAnnotationData(ePackageAnnotationEntity)

    End Sub
    ''' <summary>
    ''' Write G2G images to response folder
    ''' </summary>
    ''' <param name="documentId">Document Id of the primary image data</param>
    ''' <param name="instrumentCode">Fully classified electronic-supported instrument code (for example: DFREREL)</param>
    ''' <param name="vendorCode">BrateNo e-Recording Vendor code</param>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
    Public Sub WriteG2GImagesToResponseFolder(documentId As Integer, instrumentCode As String, vendorCode As String)
        ' Unlike the e-recording processor, these two are built on every call and are not
        ' cached. They receive _connectionString as is and do not go through the loader's
        ' blank-string fallback.
        Dim utilProc = New UtilitiesProcessor(_connectionString)
        Dim imaging = New ImageProcessor(_connectionString)
        ' Images are fetched before the options are read, and both happen before the
        ' e-recording processor is reached.
        Dim images = imaging.GetImagesByDocumentId(documentId)
        ' TrimEnd strips every trailing backslash, not just one, so "E:\Res\\" becomes
        ' "E:\Res". The response folder below is passed exactly as stored.
        Dim resourcePath = utilProc.GetOption(New Criteria.OptionCriteria("resource_path")).TrimEnd("\"c)
        Dim responseFolder = utilProc.GetOption(New Criteria.OptionCriteria("er_g2g_response_folder"))
        ' Argument order matters: resourcePath and responseFolder are both strings, as are
        ' instrumentCode and vendorCode, so a swap would still compile.
        _eRecordingProcessor.Value.WriteG2GImagesToResponseFolder(images, resourcePath, responseFolder, instrumentCode, vendorCode)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseCall)>
    Public Sub DeleteEPackageDocuments(ePackageId As Integer)
        _eRecordingProcessor.Value.DeleteEPackageDocuments(ePackageId)
    End Sub

    ''' <summary>
    ''' Delete ePackage Rejection record
    ''' </summary>
    ''' <param name="eRejectionId">ePackage Rejection Id</param>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Sub DeleteERejection(eRejectionId As Integer)
        _eRecordingProcessor.Value.DeleteERejection(eRejectionId)
    End Sub

    ''' <summary>
    ''' Update is_active = 0 field. Make is Inactive and no longer visible in codes list.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function DeleteERejectionReason(eRejectionReasonId As Integer) As POCO.DeleteModelThatCanBeMadeInactiveResult
        Return _eRecordingProcessor.Value.DeleteERejectionReason(eRejectionReasonId)
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function DeleteEVendor(eVendorID As Integer) As List(Of ValidationItem)
        Return _eRecordingProcessor.Value.DeleteEVendor(eVendorID)
    End Function

    ''' <summary>
    ''' Get a list of every EVendor defined in BrateNo
    ''' </summary>
    ''' <returns>List(Of EVendorEntity)</returns>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetAllEVendors() As List(Of EVendorEntity)
        Return _eRecordingProcessor.Value.GetAllEVendors()
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetBookRollWarnings(instrumentIds As List(Of Criteria.ERecordingBookRollCriteria)) As List(Of POCO.BookTypeMaxPageWarning)
        Return _eRecordingProcessor.Value.GetBookRollWarnings(instrumentIds)
    End Function

    ''' <summary>
    ''' Get the list of ePackage Rejection Reasons for use in a Search List
    ''' </summary>
    ''' <param name="criteria">Rejection Reason Criteria</param>
    ''' <returns>List of ERejectionReason objects</returns>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetERejectionReasons(criteria As Criteria.ERejectionReasonCriteria) As List(Of POCO.ERejectionReason)
        Return _eRecordingProcessor.Value.GetERejectionReasons(criteria)
    End Function

    ''' <summary>
    ''' Returns list of active/inactive Reasons for rejection in a Checklist.
    ''' </summary>
    ''' <returns>List of ERejectionReason objects</returns>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
    Public Function GetERejectionReasonsForCheckList() As List(Of POCO.ERejectionReasonForChecklist)
        Return _eRecordingProcessor.Value.GetERejectionReasonsForCheckList()
    End Function

    ''' <summary>
    ''' Get the data object for an e-recording vendor using their e-recording vendor code
    ''' </summary>
    ''' <param name="vendorCode">Vendor code from the original submission from the e-recording vendor</param>
    ''' <returns>Entity containing the data for the e-recording vendor</returns>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetEVendorFromCode(vendorCode As String) As EVendorEntity
        Return _eRecordingProcessor.Value.GetEVendorFromCode(vendorCode)
    End Function

    ''' <summary>
    ''' Get the list of E-Vendors to edit.
    ''' </summary>
    ''' <returns>List of EVendor objects</returns>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetEVendorList() As List(Of POCO.EVendor)
        Return _eRecordingProcessor.Value.GetEVendorList()
    End Function


    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetEVendorName(vendorCode As String) As String
        Dim retVal As String = ""
        retVal = _eRecordingProcessor.Value.GetEVendorName(vendorCode)
        Return retVal
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetDocumentId(packageId As Integer, sequence As Integer, wasCreatedFromHelperImages As Boolean) As Integer
        ' packageId and sequence are both Integer, so their order is enforced only by
        ' position.
        Return _eRecordingProcessor.Value.GetDocumentId(packageId, sequence, wasCreatedFromHelperImages)
    End Function

    ''' <summary>
    ''' Get the documents that make up an ePackage
    ''' </summary>
    ''' <param name="ePackageId">ePackage ID</param>
    ''' <returns>List of documents</returns>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseCall)>
    Public Function GetDocumentItemsForPackge(ePackageId As Integer) As List(Of POCO.EPackageDocumentItem)
        ' Forwards to GetDocumentItemsForPackage. The public name is spelled differently, so
        ' search for both when tracing callers.
        Return _eRecordingProcessor.Value.GetDocumentItemsForPackage(ePackageId)
    End Function

    ''' <summary>
    ''' Get the starting queue number to use for the next package of this vendor.
    ''' </summary>
    ''' <param name="packageId">Package Id</param>
    ''' <returns>This sequence number</returns>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetStartingQueueForPackage(packageId As Integer) As Integer
        Return _eRecordingProcessor.Value.GetStartingQueueForPackage(packageId)
    End Function

    ''' <summary>
    ''' Get the BrateNo ePackage Id from the DocuAware (1us_ReceiptNumber) and Vendor Code (origination)
    ''' </summary>
    ''' <param name="packageNumber">DocuAware (1us_ReceiptNumber)</param>
    ''' <param name="vendorCode">Vendor Code (origination)</param>
    ''' <returns>ePackage Id</returns>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetPackageId(packageNumber As String, vendorCode As String) As Integer
        ' packageNumber and vendorCode are both strings. Swapping them compiles and silently
        ' looks up the wrong package.
        Return _eRecordingProcessor.Value.GetPackageId(packageNumber, vendorCode)
    End Function

    ''' <summary>
    ''' Get pending task count
    ''' </summary>
    ''' <param name="workflowTaskId">Workflow Task Id</param>
    ''' <returns>Pending Count</returns>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetPendingTaskCount(workflowTaskId As Integer) As Integer
        Return _eRecordingProcessor.Value.GetPendingTaskCount(workflowTaskId)
    End Function

    ''' <summary>
    ''' get the prior package numbers from rejected packages list
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetPriorPackageListing(priorPackageNumber As String) As List(Of POCO.PriorPackage)
        Return _eRecordingProcessor.Value.GetPriorPackageListing(priorPackageNumber)
    End Function

    ''' <summary>
    ''' Get the documents for a package that have doc_seq values
    ''' </summary>
    ''' <param name="docIds">List of doc IDs to fetch information for</param>
    ''' <returns>A list of 1 or more documents for an ePackage</returns>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseCall)>
    Public Function GetGridDocumentsForPackageDocuments(docIds As List(Of Integer)) As List(Of POCO.EPackageGridDocument)
        Return _eRecordingProcessor.Value.GetGridDocumentsForPackageDocuments(docIds)
    End Function

    ''' <summary>
    ''' Get the receipts for a package
    ''' </summary>
    ''' <param name="ePackageId">ePackage ID</param>
    ''' <returns>A list of 1 or more receipts for an ePackage</returns>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseCall)>
    Public Function GetGridReceiptsForPackage(ePackageId As Integer) As List(Of POCO.EPackageGridReceipt)
        ' Forwards to GetReceiptsForPackage, a different name from this member.
        Return _eRecordingProcessor.Value.GetReceiptsForPackage(ePackageId)
    End Function

    ''' <summary>
    ''' Get the history records for an ePackage Id
    ''' </summary>
    ''' <param name="packageId">ePackage Id</param>
    ''' <returns>List of ePackage History Entities</returns>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseCall)>
    Public Function GetHistoryRecords(packageId As Integer) As List(Of EPackageHistoryEntity)
        Return _eRecordingProcessor.Value.GetHistoryRecords(packageId)
    End Function

    ''' <summary>
    ''' Get the user name who rejected an ePackage based on the ePackage Rejection table records
    ''' </summary>
    ''' <param name="ePackageId">BrateNo ePackage Id</param>
    ''' <returns>User name as string value</returns>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetRejectedByUser(ePackageId As Integer) As String
        Return _eRecordingProcessor.Value.GetRejectedByUser(ePackageId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetRejectionCount(priorPackageNumber As String) As Integer
        Return _eRecordingProcessor.Value.GetRejectionCount(priorPackageNumber)
    End Function

    ''' <summary>
    ''' Get the default list of E-Vendors for the E-Vendor combobox
    ''' </summary>
    ''' <returns>List of StringValueComboBoxItem objects</returns>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetStandardEVendorList() As List(Of POCO.Lookups.StringValueComboBoxItem)
        Return _eRecordingProcessor.Value.GetStandardEVendorList()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseCall)>
    Public Function GetSequenceNumberForDocument(documentId As Long, wasCreatedFromHelperImage As Boolean) As Integer
        ' documentId is Long here while GetDocumentId returns Integer. An Integer id widens to
        ' Long implicitly, so a result from GetDocumentId can be passed straight in.
        Return _eRecordingProcessor.Value.GetSequenceNumberForDocument(documentId, wasCreatedFromHelperImage)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetTempERecordingDocumentField(ePackageId As Integer, sequence As Integer, field As Common.Enums.ERecordingDocTempFieldTypes) As TemporaryERecordingDocumentFieldEntity
        Return _eRecordingProcessor.Value.GetTempERecordingDocumentField(ePackageId, sequence, field)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetUserAddedPagesForDocument(packageNumber As String, documentSequence As Integer, imageType As Common.Enums.eRecordingImageTypes, eVendorID As Integer) As String
        Return _eRecordingProcessor.Value.GetUserAddedPagesForDocument(packageNumber, documentSequence, imageType, eVendorID)
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function IsPackageNumberUsed(packageNumber As String) As Boolean
        Return _eRecordingProcessor.Value.IsPackageNumberUsed(packageNumber)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function IsEVendorCodeValid(vendorCode As String) As Boolean
        Return _eRecordingProcessor.Value.IsEVendorCodeValid(vendorCode)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Sub MarkUsingRedesign(ePackageId As Integer, useRedesign As Boolean)
        _eRecordingProcessor.Value.MarkUsingRedesign(ePackageId, useRedesign)
    End Sub

    ''' <summary>
    ''' Post a new ePackage History entity to the back-end
    ''' </summary>
    ''' <param name="ePackageHistoryEntity">ePackage History Entity</param>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Sub PostEPackageHistoryEntity(ePackageHistoryEntity As EPackageHistoryEntity)
        _eRecordingProcessor.Value.PostEPackageHistoryEntity(ePackageHistoryEntity)
    End Sub
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Sub RemovePackageImages(ePackageNumber As String, ignoreNewPackages As Boolean)
        _eRecordingProcessor.Value.RemovePackageImages(ePackageNumber, ignoreNewPackages)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Sub RemoveEPackageAnnotationRecordsForPackage(ePackageId As Integer)
        Argument.IsNotNull(ePackageId, NameOf(ePackageId))
        _eRecordingProcessor.Value.RemoveEPackageAnnotationRecordsForPackage(ePackageId)
    End Sub
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Sub RemoveEPackageAnnotationRecord(ePackageId As Integer, documentSequence As Integer, pageNumber As Integer, isHelper As Boolean)
        ' ePackageId, documentSequence and pageNumber are all Integer, so the compiler cannot
        ' catch a reordering.
        _eRecordingProcessor.Value.RemoveEPackageAnnotationRecord(ePackageId, documentSequence, pageNumber, isHelper)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetDocumentAnnotationData(ePackageId As Integer, documentSequence As Integer, pageNumber As Integer, isHelper As Boolean) As EPackageAnnotationEntity
        Argument.IsNotNull(ePackageId, NameOf(ePackageId))
        Argument.IsNotNull(documentSequence, "Document Sequence")
        Argument.IsNotNull(pageNumber, NameOf(pageNumber))
        Return _eRecordingProcessor.Value.GetDocumentAnnotationData(ePackageId, documentSequence, pageNumber, isHelper)

    End Function

    ''' <summary>
    ''' Save ePackage Rejection Reason record
    ''' </summary>
    ''' <param name="reason">Reason object</param>
    ''' <returns>List of Validation Items if any failures; returns Nothing (null) if not</returns>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function SaveERejectionReason(reason As POCO.ERejectionReason, doValidation As Boolean) As List(Of ValidationItem)
        ' Per the summary, the result is Nothing when there are no failures, so callers must
        ' test for Nothing before iterating.
        Return _eRecordingProcessor.Value.SaveERejectionReason(reason, doValidation)
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function SaveEVendor(eVendorEntity As POCO.EVendor, doValidation As Boolean) As List(Of ValidationItem)
        Return _eRecordingProcessor.Value.SaveEVendor(eVendorEntity, doValidation)
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function SaveEVendorWithCustomer(updatedVendor As POCO.EVendor, customer As POCO.Customer, doValidation As Boolean) As POCO.Results.UpdateEVendorAndCustomerResult
        ' Vendor and customer are saved through one processor call, and the outcome comes back
        ' as a single result object rather than a validation list.
        Return _eRecordingProcessor.Value.SaveEVendorWithCustomer(updatedVendor, customer, doValidation)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Sub SaveTemporaryERecordingDocumentField(tempField As TemporaryERecordingDocumentFieldEntity)
        _eRecordingProcessor.Value.SaveTemporaryERecordingDocumentField(tempField)
    End Sub

    ''' <summary>
    ''' Change the status of an ePackage
    ''' </summary>
    ''' <param name="ePackageID">ePackage Id</param>
    ''' <param name="statusId">new status value</param>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Sub UpdatePackageStatus(ePackageID As Integer, statusId As Integer)
        ' Both arguments are Integer, so passing the status id first would compile and update
        ' the wrong record.
        _eRecordingProcessor.Value.UpdatePackageStatus(ePackageID, statusId)
    End Sub
    ''' <summary>
    ''' Move the annotation pages down one (increasing page number) after the one specified
    ''' </summary>
    ''' <param name="ePackageId">The ePackageId of the package that the annotation is for.</param>
    ''' <param name="documentSequence">The document sequence of the helper image that triggered the recompile</param>
    ''' <param name="isHelperDocument">Indicates that the document sequence is that of a helper image (true) or content image (false)</param>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseCall)>
    Public Sub ShiftAnnotationPagesDownForPackageDocument(ePackageId As Integer, documentSequence As Integer, isHelperDocument As Boolean)
        ' Down raises page numbers and Up lowers them, as the summaries state. Both take the
        ' same three arguments, so calling the wrong one compiles without complaint.
        _eRecordingProcessor.Value.ShiftAnnotationPagesDownForPackageDocument(ePackageId, documentSequence, isHelperDocument)
    End Sub
    ''' <summary>
    ''' Move the annotation pages up one (decreasing page number) after the one specified
    ''' </summary>
    ''' <param name="ePackageId">The ePackageId of the package that the annotation is for.</param>
    ''' <param name="documentSequence">The document sequence of the helper image that triggered the recompile</param>
    ''' <param name="isHelperDocument">Indicates that the document sequence is that of a helper image (true) or content image (false)</param>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseCall)>
    Public Sub ShiftAnnotationPagesUpForPackageDocument(ePackageId As Integer, documentSequence As Integer, isHelperDocument As Boolean)
        _eRecordingProcessor.Value.ShiftAnnotationPagesUpForPackageDocument(ePackageId, documentSequence, isHelperDocument)
    End Sub

#End Region 'Public Methods

End Class
