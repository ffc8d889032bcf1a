' Coordinates the data integration wizard's runs: receipt creation, customer, TRS, instrument,
' city and subdivision imports, data and image imports, and images-only attach or create. Each
' public run stamps StartTime, hands work to a private reader or directory walk that returns or
' fills a results object, stamps EndTime, and then writes result files only while IsCancelling is
' False. The constructors store the wizard settings, route the worker-cancelled event to
' BackgroundWorker_Cancelled and set up lazily built data access objects. _wizardData supplies the
' folders and choices to every step, and GetFormattedReviewText prints the times stamped by the
' runs.
#Region " Imports "

Imports System.IO
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.DataIntegrationWizard
Imports System.Text
Imports BrateNo.Common.Core
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Events

#End Region

Partial Public Class DataIntegrationProcessor

#Region " Constant Definitions "

    ''' <summary>
    ''' Source name for WriteEventLog entries. If the source is missing, it is registered under the
    ''' Application log on first use.
    ''' </summary>
    Private Const event_source As String = "Data Integration Wizard"
    ''' <summary>
    ''' Bounds of a SQL Server int, held as Long so the literals are exact. _IsSqlServerInt compares
    ''' against them after converting the text to Double.
    ''' </summary>
    Private Const sql_server_min_int_value As Long = -2147483648
    Private Const sql_server_max_int_value As Long = 2147483647

    ' names for text file results
    Private Const data_validate_docs_found_file_name As String = "data_analyze_docsfound"
    ''' <summary>
    ''' Base names for the result text files. The first word gives the subject (data or images), the
    ''' next the action (analyze, create, update, delete, attach), and a "validate" part marks a
    ''' validation pass rather than a real run.
    ''' </summary>
    Private Const data_analyze_docsnotfound_file_name As String = "data_analyze_docsnotfound"

    Private Const data_validate_docs_updated_file_name As String = "data_update_validate_docsupdated"
    Private Const data_validate_docs_not_updated_file_name As String = "data_update_validate_docsnotupdated"

    Private Const data_validate_docs_deleted_file_name As String = "data_delete_validate_docs_deleted"
    Private Const data_validate_docs_not_deleted_file_name As String = "data_delete_validate_docs_not_deleted"

    Private Const data_docs_deleted_file_name As String = "data_delete_docs_deleted"
    Private Const data_docs_not_deleted_file_name As String = "data_delete_docs_not_deleted"

    Private Const data_delete_validate_duplicated_lines_file_name As String = "data_delete_validate_duplicated_lines"
    Private Const data_delete_duplicated_lines_file_name As String = "data_delete_duplicated_lines"

    Private Const data_docs_updated_file_name As String = "data_update_docsupdated"
    Private Const data_docs_not_updated_file_name As String = "data_update_docsnotupdated"

    Private Const data_validate_docs_created_file_name As String = "data_create_validate_docscreated"
    Private Const data_validate_docs_not_created_file_name As String = "data_create_validate_docsnotcreated"

    Private Const data_docs_created_file_name As String = "data_create_docscreated"
    Private Const data_docs_not_created_file_name As String = "data_create_docsnotcreated"


    Private Const data_anlyze_docs_with_no_images_in_source_file_name As String = "data_analyze_docs_with_no_images_in_source"
    Private Const data_create_docs_with_no_images_in_source_file_name As String = "data_create_docs_with_no_images_in_source"
    Private Const data_create_validate_docs_with_no_images_in_source_file_name As String = "data_create_validate_docs_with_no_images_in_source"
    Private Const data_update_docs_with_no_images_in_source_file_name As String = "data_update_docs_with_no_images_in_source"
    Private Const data_update_validate_docs_with_no_images_in_source_file_name As String = "data_update_validate_docs_with_no_images_in_source"

    Private Const data_analyze_docs_with_images_in_source_file_name As String = "data_analyze_docs_with_images_in_source"
    Private Const data_create_docs_with_images_in_source_file_name As String = "data_create_docs_with_images_in_source"
    Private Const data_create_validate_docs_with_images_in_source_file_name As String = "data_create_validate_docs_with_images_in_source"
    Private Const data_update_docs_with_images_in_source_file_name As String = "data_update_docs_with_images_in_source"
    Private Const data_update_validate_docs_with_images_in_source As String = "data_update_validate_docs_with_images_in_source"

    ''' <summary>
    ''' Images-only runs split their results by whether the document was found in the data file or
    ''' in the database, and each split has its own analyze, validate and real-run file names.
    ''' </summary>
    Private Const images_analyze_docsfound_in_data_file_file_name_file_name As String = "images_analyze_docsfound_in_data_file"
    Private Const images_attach_validate_docsfound_in_data_file_file_name As String = "images_attach_validate_docsfound_in_data_file"
    Private Const images_attach_docsfound_in_data_file_file_name As String = "images_attach_docsfound_in_data_file"

    Private Const images_create_validate_docsfound_in_data_file_file_name As String = "images_create_validate_docsfound_in_data_file"
    Private Const images_create_docsfound_in_data_file_file_name As String = "images_create_docsfound_in_data_file"

    Private Const images_analyze_docsnotfound_in_data_file_file_name As String = "images_analyze_docsnotfound_in_data_File"
    Private Const images_attach_validate_docsnotfound_in_data_file_file_name As String = "images_attach_validate_docsnotfound_in_data_file"
    Private Const images_attach_docsnotfound_in_data_file_file_name As String = "images_attach_docsnotfound_in_data_file"

    Private Const images_create_validate_docsnotfound_in_data_file_file_name As String = "images_create_validate_docsnotfound_in_data_file"
    Private Const images_create_docsnotfound_in_data_file_file_name As String = "images_create_docsnotfound_in_data_file"

    Private Const images_analyze_docsfound_in_melribex_file_name As String = "images_analyze_docsfound_in_melribex"

    Private Const images_create_validate_docsfound_in_melribex_file_name As String = "images_create_validate_docsfound_in_melribex"

    Private Const images_create_docsfound_in_melribex_file_name As String = "images_create_docsfound_in_melribex"

    Private Const images_attach_validate_docsfound_in_melribex_file_name As String = "images_attach_validate_docsfound_in_melribex"
    Private Const images_attach_docsfound_in_melribex_file_name As String = "images_attach_docsfound_in_melribex"

    ''' <summary>
    ''' File names for lines flagged while reading a data file: duplicated lines, lines whose field
    ''' count differs from the first line's, and lines without legal indexing.
    ''' </summary>
    Private Const data_analyze_duplicated_lines_file_name As String = "data_analyze_duplicated_lines"
    Private Const data_analyze_lines_with_incorrect_field_count_name As String = "data_analyze_lines_with_incorrect_field_count"

    Private Const data_analyze_missing_legal_indexing As String = "data_analyze_missing_legal_indexing"

    Private Const data_create_missing_legal_indexing As String = "data_create_missing_legal_indexing"
    Private Const data_update_missing_legal_indexing As String = "data_update_missing_legal_indexing"

    Private Const data_create_validate_missing_legal_indexing As String = "data_create_validate_missing_legal_indexing"
    Private Const data_update_validate_missing_legal_indexing As String = "data_update_validate_missing_legal_indexing"

    Private Const data_update_validate_duplicated_lines_file_name As String = "data_update_validate_duplicated_lines"
    Private Const data_update_duplicated_lines_file_name As String = "data_update_duplicated_lines"

    Private Const data_create_validate_duplicated_lines_file_name As String = "data_create_validate_duplicated_lines"
    Private Const data_create_duplicated_lines_file_name As String = "data_create_duplicated_lines"

#End Region

#Region " Member Variables "

    ''' <summary>
    ''' Each data access object is wrapped in Lazy, so it is only built when .Value is first read,
    ''' as GetMelriBexField does with _utilitiesDal. Runs that never touch a given table never build
    ''' its object.
    ''' </summary>
    Private _documentDal As Lazy(Of DataAccess.DAL.DocumentDal)
    Private _imageDal As Lazy(Of DataAccess.DAL.ImageDal)
    Private _utilitiesDal As Lazy(Of DataAccess.DAL.UtilitiesDal)
    Private _legalsDal As Lazy(Of DataAccess.DAL.LegalsDal)
    Private _customerDal As Lazy(Of DataAccess.DAL.CustomerDal)
    Private _receiptDal As Lazy(Of DataAccess.DAL.ReceiptDal)
    Private _instrumentDal As Lazy(Of DataAccess.DAL.InstrumentDal)

    ''' <summary>
    ''' Result holder for the images-only create-new runs. Both ProcessImagesOnlyCreateNew and
    ''' ValidateImagesOnlyCreateNew replace it with a new instance before walking the folder, so a
    ''' second run on the same processor starts empty.
    ''' </summary>
    Private _imagesOnlyCreateNewResults As ImagesOnlyCreateNewResults

    ''' <summary>
    ''' Result holder for the images-only attach runs. It is a field rather than a local because the
    ''' directory walk fills it without taking it as a parameter, and the writer then reads it.
    ''' </summary>
    Private _imagesOnlyAttachToExistingResults As ImageResults

    ''' <summary>
    ''' Nothing until ProcessData or ProcessDataAndImages assigns a new list at the start of the
    ''' run, so each data run collects sort orders from scratch.
    ''' </summary>
    Private _documentSorts As List(Of DocumentSortOrders)
    ''' <summary>
    ''' Unlike _documentSorts, this list is created once with the instance and is not reset at the
    ''' start of a run in this class part.
    ''' </summary>
    Private _documentsPartiesWereDeleted As List(Of Integer) = New List(Of Integer)
    ''' <summary>
    ''' The field count of an import file's first data line, the template the other lines are
    ''' checked against. Each import's read loop sets it back to 0 before its first line.
    ''' </summary>
    Private _expectedFieldCount As Integer

    ''' <summary>
    ''' Set only in the constructors. GetFormattedReviewText still checks it for Nothing before
    ''' reading any settings.
    ''' </summary>
    Private ReadOnly _wizardData As DataIntegrationWizardData
    ''' <summary>
    ''' Assigned only by the two-argument constructor. After the one-argument constructor it stays
    ''' Nothing.
    ''' </summary>
    Private ReadOnly _connectionString As String

#End Region

#Region " Private Properties "

    ''' <summary>
    ''' Stamped right after the reader or directory walk returns. It is therefore in place before
    ''' the result writers, and GetFormattedReviewText with isForTextOutput prints it.
    ''' </summary>
    Private Property EndTime As DateTime
    ''' <summary>
    ''' Each public run checks this after its work finishes. When it is True, no result files are
    ''' written and no Explorer window opens.
    ''' </summary>
    Private Property IsCancelling As Boolean

#End Region

#Region " Public Properties "

    Public Property MinimumTownshipDigits As Integer

    Public Property MinimumRangeDigits As Integer

    Private Property StartTime As DateTime

    Private Property ResourcePath As String

#End Region

#Region " Constructors "

    ''' <summary>
    ''' Takes only the wizard settings: no connection string is stored and _GetOptions is not
    ''' called, unlike the two-argument constructor.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ConstructorAsIsAlreadyCovered)>
    Public Sub New(ByVal wizardData As DataIntegrationWizardData)
        ' Set the wizard data
        _wizardData = wizardData

        ' subscribe method
        AlbeTecModule.BrateNoEventAggregator.GetEvent(Of DataIntegrationWorkerBackgroundWorkerCancelled)().Subscribe(AddressOf BackgroundWorker_Cancelled)

        ' Called last, after the cancellation subscription, so the data access wrappers exist
        ' before any public run can use them.
        _InitializeDals()

    End Sub

    ''' <summary>
    ''' The connection string is assigned before _GetOptions and _InitializeDals run, so both calls
    ''' see it already set.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ConstructorAsIsAlreadyCovered)>
    Public Sub New(ByVal connectionString As String, ByVal wizardData As DataIntegrationWizardData)

        ' Set the wizard data
        _wizardData = wizardData

        ' subscribe method
        AlbeTecModule.BrateNoEventAggregator.GetEvent(Of DataIntegrationWorkerBackgroundWorkerCancelled)().Subscribe(AddressOf BackgroundWorker_Cancelled)

        'set the connection string
        _connectionString = connectionString

        'get the options
        _GetOptions()

        _InitializeDals()

    End Sub

#End Region

#Region " Public Methods "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.WindowsEventLogException)>
    Public Sub ProcessCreateReceiptsFromDocuments(ByVal args As DataIntegrationWizardDataArgs)
        ' Every public run follows the same shape as this one. It stamps the start time, reads the
        ' file with IsValidating passed through, and stamps the end time. Only if it was not
        ' cancelled does it write the results and open the output folder in Explorer.
        StartTime = Now
        ' IsValidating is forwarded unchanged, so the validation pass and the real run share one
        ' reader, and the flag alone decides which one this is.
        Dim results As DataIntegrationWorkerCreateReceiptResults = _ReadReceiptDataFile(args.IsValidating)
        EndTime = Now
        If Not IsCancelling Then
            _WriteReceiptCreationResultsToFiles(args, results)
            ' Process.Start with explorer.exe and a folder path opens that folder in a window for
            ' the user once the result files are written.
            Process.Start("explorer.exe", _wizardData.SharedSettingsPage1.OutputFileFolder)
        End If
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.WindowsEventLogException)>
    Public Sub ProcessCustomerImport(ByVal args As DataIntegrationWizardDataArgs)
        StartTime = Now
        Dim results As DataIntegrationWorkerImportCustomerResults = _ReadCustomerImportFile(args.IsValidating)
        EndTime = Now
        If Not IsCancelling Then
            _WriteCustomerImportResultsToFiles(args, results)
            Process.Start("explorer.exe", _wizardData.SharedSettingsPage1.OutputFileFolder)
        End If
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.WindowsEventLogException)>
    Public Sub ProcessTRSImport(ByVal args As DataIntegrationWizardDataArgs)
        StartTime = Now
        Dim results As DataIntegrationWorkerImportTRSResults = _ReadTRSImportFile(args.IsValidating)
        EndTime = Now
        If Not IsCancelling Then
            _WriteTRSImportResultsToFiles(args, results)
            Process.Start("explorer.exe", _wizardData.SharedSettingsPage1.OutputFileFolder)
        End If
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.WindowsEventLogException)>
    Public Sub ProcessInstrumentImport(ByVal args As DataIntegrationWizardDataArgs)
        StartTime = Now
        Dim results As DataIntegrationWorkerImportInstrumentResults = _ReadInstrumentImportFile(args.IsValidating)
        EndTime = Now
        If Not IsCancelling Then
            _WriteInstrumentImportResultsToFiles(args, results)
            Process.Start("explorer.exe", _wizardData.SharedSettingsPage1.OutputFileFolder)
        End If
    End Sub

    Public Sub ProcessCityImport(ByVal args As DataIntegrationWizardDataArgs)
        StartTime = Now
        Dim results As DataIntegrationWorkerImportCityResults = _ReadCityImportFile(args.IsValidating)
        EndTime = Now
        If Not IsCancelling Then
            _WriteCityImportResultsToFiles(args, results)
            Process.Start("explorer.exe", _wizardData.SharedSettingsPage1.OutputFileFolder)
        End If
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.WindowsEventLogException)>
    Public Sub ProcessSubdivisionImport(ByVal args As DataIntegrationWizardDataArgs)
        StartTime = Now
        Dim results As DataIntegrationWorkerImportSubdivisionResults = _ReadSubdivisionImportFile(args.IsValidating)
        EndTime = Now
        If Not IsCancelling Then
            _WriteSubdivisionImportResultsToFiles(args, results)
            Process.Start("explorer.exe", _wizardData.SharedSettingsPage1.OutputFileFolder)
        End If
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.WindowsEventLogException)>
    Public Sub ProcessData(ByVal args As DataIntegrationWizardDataArgs)
        ' A new list for each run, so sort orders from an earlier run on this instance are not
        ' carried over.
        _documentSorts = New List(Of DocumentSortOrders)
        StartTime = Now
        Dim results As DataIntegrationWorkerReadFileResults = _ReadDataFile(args.IsValidating)
        EndTime = Now
        If Not IsCancelling Then
            _WriteDataResultsToFiles(args, results)
            Process.Start("explorer.exe", _wizardData.SharedSettingsPage1.OutputFileFolder)
        End If
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.WindowsEventLogException)>
    Public Sub ProcessDataAndImages(ByVal args As DataIntegrationWizardDataArgs)
        ' Reset here as in ProcessData, before the choice between the create/update path and the
        ' analyze path.
        _documentSorts = New List(Of DocumentSortOrders)
        StartTime = Now
        ' Only the data file reader's Create, UpdateDocumentAndData and AnalyzeData are handled
        ' here. Any other Step2Choice does nothing. Unlike ProcessData, this method sets no EndTime
        ' and writes no results itself.
        If _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.Create OrElse _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.UpdateDocumentAndData Then
            _CreateNewOrAttachToExistingFromDataAndAttachImages(args)
        ElseIf _wizardData.Step2Choice = DataIntegrationWizardStep2Choice.AnalyzeData Then
            _AnlyzeImagesAndData(args)
        End If
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ConstructorAsIsAlreadyCovered)>
    Public Sub AnalyzeImages(ByVal directoryToProcess As String, ByVal args As DataIntegrationWizardDataArgs)
        ' Each stage of this run is written to the Windows event log, so a stalled or failed
        ' analysis shows how far it got. WriteEventLog swallows any logging failure, so these
        ' calls cannot stop the run.
        WriteEventLog("Entering AnalyzeImages", EventLogEntryType.Information)
        StartTime = Now
        ' The results object is created here and passed by reference into the recursive walk,
        ' which fills it folder by folder. The same object is then handed to the writer.
        Dim results As ImageResults = New ImageResults()
        WriteEventLog("Calling _RecurseImageDirectory", EventLogEntryType.Information)
        ' Nothing is passed as the last argument for the top-level call, since there is no parent
        ' context yet when the walk starts at directoryToProcess.
        _RecurseImageDirectory(directoryToProcess, args.IsValidating, results, Nothing)
        WriteEventLog("Exited _RecurseImageDirectory", EventLogEntryType.Information)
        EndTime = Now
        If Not IsCancelling Then
            WriteEventLog("Calling _WriteAnalyzeImagesResultsToFiles", EventLogEntryType.Information)
            _WriteAnalyzeImagesResultsToFiles(args, results)
            WriteEventLog("Exited _WriteAnalyzeImagesResultsToFiles", EventLogEntryType.Information)
            Process.Start("explorer.exe", _wizardData.SharedSettingsPage1.OutputFileFolder)
        End If
        WriteEventLog("Exiting AnalyzeImages", EventLogEntryType.Information)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ConstructorAsIsAlreadyCovered)>
    Public Sub ProcessImagesOnlyAttachToExistingDocuments(ByVal args As DataIntegrationWizardDataArgs)
        StartTime = Now
        ' Replaced before the walk so that results from an earlier attach run or validation on
        ' this instance are not mixed in.
        _imagesOnlyAttachToExistingResults = New ImageResults()
        ' False means a real attach run. ValidateImagesOnlyAttachToExisting makes the same call
        ' with True, and apart from that flag the two methods match.
        _RecurseImageDirectoryForImagesOnlyAttachToExisting(_wizardData.SharedSettingsPage1.ImagesFolder, False, Nothing)
        EndTime = Now
        If Not IsCancelling Then
            _WriteImagesOnlyAttachToExistingDocumentsResults(args, _imagesOnlyAttachToExistingResults)
            Process.Start("explorer.exe", _wizardData.SharedSettingsPage1.OutputFileFolder)
        End If
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ConstructorAsIsAlreadyCovered)>
    Public Sub ProcessImagesOnlyCreateNew(ByVal baseTitle As String, ByVal secondaryTitle As String, ByVal connectionText As String)
        StartTime = Now
        _imagesOnlyCreateNewResults = New ImagesOnlyCreateNewResults()
        ' False marks a real create run. Unlike the other runs, this one does not open the output
        ' folder after writing.
        _RecurseImageDirectoryForImagesOnlyCreateNew(_wizardData.SharedSettingsPage1.ImagesFolder, False)
        EndTime = Now
        If Not IsCancelling Then
            ' The titles and connection text are passed to the writer, matching the parameters
            ' GetFormattedReviewText takes to head the results.
            _WriteImagesOnlyAddNewDocumentsResults(False, baseTitle, secondaryTitle, connectionText)
        End If
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ConstructorAsIsAlreadyCovered)>
    Public Sub ValidateImagesOnlyAttachToExisting(ByVal args As DataIntegrationWizardDataArgs)
        StartTime = Now
        _imagesOnlyAttachToExistingResults = New ImageResults()
        _RecurseImageDirectoryForImagesOnlyAttachToExisting(_wizardData.SharedSettingsPage1.ImagesFolder, True, Nothing)
        EndTime = Now
        If Not IsCancelling Then
            _WriteImagesOnlyAttachToExistingDocumentsResults(args, _imagesOnlyAttachToExistingResults)
            Process.Start("explorer.exe", _wizardData.SharedSettingsPage1.OutputFileFolder)
        End If
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ConstructorAsIsAlreadyCovered)>
    Public Sub ValidateImagesOnlyCreateNew(ByVal baseTitle As String, ByVal secondaryTitle As String, ByVal connectionText As String)
        StartTime = Now
        _imagesOnlyCreateNewResults = New ImagesOnlyCreateNewResults()
        ' True makes the walk a validation pass. Otherwise this matches
        ' ProcessImagesOnlyCreateNew, including not opening Explorer afterwards.
        _RecurseImageDirectoryForImagesOnlyCreateNew(_wizardData.SharedSettingsPage1.ImagesFolder, True)
        EndTime = Now
        If Not IsCancelling Then
            _WriteImagesOnlyAddNewDocumentsResults(True, baseTitle, secondaryTitle, connectionText)
        End If
    End Sub

    ''' <summary>
    ''' Builds a field descriptor from three name lookups for the enum value. Only Notes and
    ''' Comments may take several source fields. When the field maps to a table, the descriptor is
    ''' passed to the utilities data access object and replaced by what it returns, with column
    ''' details loaded. ImageFileName and ImageFolder have no table, so they get a fixed varchar
    ''' type and a "n/a" length. Any other field without a table name comes back with only the names
    ''' set.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ConstructorAsIsAlreadyCovered)>
    Public Function GetMelriBexField(ByVal field As DataIntegrationWizardMelriBexFields) As MelriBexField
        Dim melriBexField As MelriBexField = New MelriBexField()
        melriBexField.TableName = _GetMelriBexTableNameForField(field)
        melriBexField.MelriBexFieldName = _GetMelriBexFieldName(field)
        melriBexField.PropertyFieldName = _GetPropertyFieldName(field)
        melriBexField.Field = field
        melriBexField.AllowMappingFromMultipleSourceFields = field = DataIntegrationWizardMelriBexFields.Notes OrElse field = DataIntegrationWizardMelriBexFields.Comments
        If Not String.IsNullOrWhiteSpace(melriBexField.TableName) Then
            ' The returned object replaces the local one, so the caller gets whatever
            ' LoadMelriBexField fills in rather than the instance built above.
            melriBexField = _utilitiesDal.Value.LoadMelriBexField(melriBexField)
        ElseIf melriBexField.Field = DataIntegrationWizardMelriBexFields.ImageFileName OrElse melriBexField.Field = DataIntegrationWizardMelriBexFields.ImageFolder Then
            melriBexField.DataType = "varchar"
            melriBexField.MaxLength = "n/a"
        End If
        Return melriBexField
    End Function

    ''' <summary>
    ''' Builds the summary as lines of HTML-style text, with bold labels and a br at each line end.
    ''' isForTextOutput adds the start and end times, which are only meaningful after a run has
    ''' stamped them. Data file settings appear for DataAndImages, DataOnly and OtherImports. Image
    ''' folder settings appear for DataAndImages and ImagesOnly.
    ''' </summary>
    Public Function GetFormattedReviewText(ByVal baseTitle As String, ByVal secondaryTitle As String, ByVal connectionText As String, ByVal isForTextOutput As Boolean) As String
        Dim reviewText As StringBuilder = New StringBuilder()
        ' If no wizard data is set, none of the settings lines are written and the result is just
        ' the separator line.
        If _wizardData IsNot Nothing Then
            If isForTextOutput Then
                reviewText.AppendLine(String.Format("<b>Processing Start Time:</b> {0}<br>", StartTime.ToString()))
                reviewText.AppendLine(String.Format("<b>Processing End Time:</b> {0}<br>", EndTime.ToString()))
            End If
            reviewText.AppendLine(String.Format("<b>Information Type:</b> {0}<br>", baseTitle))
            reviewText.AppendLine(String.Format("<b>Action Selection:</b> {0}<br>", secondaryTitle))
            If _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.DataAndImages OrElse _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.DataOnly OrElse _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.OtherImports Then
                reviewText.AppendLine(String.Format("<b>Data File:</b> {0}<br>", _wizardData.SharedSettingsPage1.DataFile))
                reviewText.AppendLine(String.Format("<b>Delimiter:</b> {0}<br>", _wizardData.SharedSettingsPage1.DataFileDelimiter))
                reviewText.AppendLine(String.Format("<b>File Has Headers:</b> {0}<br>", _wizardData.SharedSettingsPage1.DataFileHasHeaders.ToString()))
                reviewText.AppendLine(String.Format("<b>Legal Indexing:</b> {0}<br>", _wizardData.SharedSettingsPage1.LegalIndexing))
            End If
            If _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.DataAndImages OrElse _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.ImagesOnly Then
                reviewText.AppendLine(String.Format("<b>Images Folder:</b> {0}<br>", _wizardData.SharedSettingsPage1.ImagesFolder))
                reviewText.AppendLine(String.Format("<b>Images Filename Format:</b> {0}<br>", _wizardData.SharedSettingsPage1.ImageNameFormat))
            End If
            reviewText.AppendLine(String.Format("<b>Database:</b> {0}<br>", connectionText))
            reviewText.AppendLine(String.Format("<b>Department:</b> {0}<br>", _wizardData.SharedSettingsPage1.DepartmentName))
            ' Instrument, record date, mapping options and notes are left out for Analyze,
            ' DeleteExisting and AttachToExisting. For example, a DeleteExisting run shows only
            ' the department and the output folder after the database line.
            If _wizardData.Step2Choice <> DataIntegrationWizardStep2Choice.Analyze AndAlso _wizardData.Step2Choice <> DataIntegrationWizardStep2Choice.DeleteExisting AndAlso _wizardData.Step2Choice <> DataIntegrationWizardStep2Choice.AttachToExisting Then
                reviewText.AppendLine(String.Format("<b>Instrument:</b> {0}<br>", _wizardData.SharedSettingsPage1.InstrumentName))
                If _wizardData.SharedSettingsPage1.DefaultRecordDate.HasValue Then
                    ' The default record date is combined with DefaultRecordTime, using short date
                    ' and short time formats. DefaultRecordTime is read without a HasValue check.
                    Dim recordDateText As String = String.Format("<b>Default Record Date:</b> {0} {1}<br>", _wizardData.SharedSettingsPage1.DefaultRecordDate.Value.ToShortDateString(), _wizardData.SharedSettingsPage1.DefaultRecordTime.ToShortTimeString())
                    reviewText.AppendLine(recordDateText)
                End If
                If _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.DataOnly OrElse _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.DataAndImages OrElse _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.OtherImports Then
                    reviewText.AppendLine(String.Format("<b>Default Document Date:</b> {0}<br>", _wizardData.SharedSettingsPage1.DefaultDocumentDateOption.ToString()))
                    reviewText.AppendLine(String.Format("<b>Invalid Instrument Mapping:</b> {0}<br>", _wizardData.SharedSettingsPage2.InvalidMappedInstrumentOption.ToString()))
                    reviewText.AppendLine(String.Format("<b>Invalid City Mapping:</b> {0}<br>", _wizardData.SharedSettingsPage2.InvalidMappedCityOption.ToString()))
                    reviewText.AppendLine(String.Format("<b>Invalid Subdivision Mapping:</b> {0}<br>", _wizardData.SharedSettingsPage2.InvalidMappedSubdivisionOption.ToString()))
                End If
                reviewText.AppendLine(String.Format("<b>Notes:</b> {0}<br>", _wizardData.SharedSettingsPage1.Notes))
            End If
            reviewText.AppendLine(String.Format("<b>Output/Log File Folder:</b> {0}<br>", _wizardData.SharedSettingsPage1.OutputFileFolder))
        End If
        ' Appended even when _wizardData is Nothing, so every summary ends with the separator.
        reviewText.AppendLine("----------------------------------------------------------------------------------------------")
        Return reviewText.ToString()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.WindowsEventLogException)>
    Public Sub WriteEventLog(ByVal message As String, ByVal entryType As EventLogEntryType)
        Try
            If Not EventLog.SourceExists(event_source) Then
                EventLog.CreateEventSource(event_source, "Application")
            End If
            EventLog.WriteEntry(event_source, message, entryType)
        Catch ex As Exception
            ' consume
        End Try
    End Sub

    ''' <summary>
    ''' True for a whole number within the SQL Server int range. "3000000000" is above
    ''' 2147483647 and "12.5" is not whole, so both are False. AndAlso stops before CDbl when the
    ''' text is not numeric, and before CDec when it is out of range.
    ''' </summary>
    Private Shared Function _IsSqlServerInt(value As String) As Boolean
        ' The range checks use Double, while the whole-number check uses Decimal, where truncation
        ' is exact. For example, "-2147483648" passes both range checks and equals its truncation,
        ' so it is True.
        Return IsNumeric(value) AndAlso CDbl(value) >= sql_server_min_int_value AndAlso CDbl(value) <= sql_server_max_int_value AndAlso CDec(value) = Math.Truncate(CDec(value))
    End Function

#End Region

End Class
