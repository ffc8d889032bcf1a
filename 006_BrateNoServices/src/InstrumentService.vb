' Gives a single entry point for instrument work by handing each call to one of seven processor
' objects. It also builds the data bundles that the instrument list and instrument options forms
' need. Every processor sits in a Lazy wrapper, so it is built only the first time its Value is
' read. It then lives as long as this service. All the loaders read the one connection string
' fixed at construction. Most public members pass their arguments straight to InstrumentProcessor.
' GetNewInstrumentWithDefaults and the two initialization methods combine calls across several
' processors. Both constructors must run _InitializeProcessors, or any Value read would hit a null
' field.
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Core
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Entities
Imports BrateNo.Common.OptionsForms.InitializationInfo
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.InitializationInfo
Imports BrateNo.Common.POCO.Results
Imports BrateNo.Processors

Public Class InstrumentService

    ' These are created as funcs so they are only "new"ed up as needed.
    Private _instrumentProcessor As Lazy(Of InstrumentProcessor)
    ''' <summary>
    ''' Each field holds a wrapper, not a processor. Reading .Value from any public method is what
    ''' triggers construction, and later reads reuse that instance.
    ''' </summary>
    Private _reportsProcessor As Lazy(Of ReportsProcessor)
    Private _departmentProcessor As Lazy(Of DepartmentProcessor)
    ''' <summary>
    ''' Unlike the other six, this processor's loader passes the connection string on
    ''' unconditionally.
    ''' </summary>
    Private _melriBexcessor As Lazy(Of MelriBexcessor)
    Private _receiptProcessor As Lazy(Of ReceiptProcessor)
    Private _workflowProcessor As Lazy(Of WorkflowProcessor)
    Private _utilitiesProcessor As Lazy(Of UtilitiesProcessor)

    ''' <summary>
    ''' This is assigned only in the constructor and read by the loaders when a processor is first
    ''' built. Every processor created by one service instance therefore sees the same value.
    ''' </summary>
    Private ReadOnly _connectionString As String = String.Empty

    <ExcludeFromCodeCoverage>
    Public Sub New()
        ' _connectionString stays empty, so the processors are built with their parameterless
        ' constructors, except MelriBexcessor.
        _InitializeProcessors()
    End Sub

    <ExcludeFromCodeCoverage>
    Public Sub New(connectionString As String)
        ' Nothing is accepted here. String.IsNullOrWhiteSpace treats it as blank, so six loaders
        ' fall back to parameterless constructors, while MelriBexcessor still receives Nothing.
        Me._connectionString = connectionString
        ' The loaders only run on a later Value read, after the constructor has finished. They
        ' therefore always see the final _connectionString, whatever the order of these two lines.
        _InitializeProcessors()
    End Sub

    <ExcludeFromCodeCoverage>
    Private Sub _InitializeProcessors()
        ' Lazy(Of T) built with only a factory uses the thread-safe ExecutionAndPublication mode,
        ' so concurrent first reads create one processor. If a factory throws, Lazy caches that
        ' exception and rethrows it on every later Value read of that field.
        _instrumentProcessor = New Lazy(Of InstrumentProcessor)(AddressOf _LoadInstrumentProcessor)
        _reportsProcessor = New Lazy(Of ReportsProcessor)(AddressOf _LoadReportsProcessor)
        _utilitiesProcessor = New Lazy(Of UtilitiesProcessor)(AddressOf _LoadUtilitiesProcessor)
        _departmentProcessor = New Lazy(Of DepartmentProcessor)(AddressOf _LoadDepartmentProcessor)
        _melriBexcessor = New Lazy(Of MelriBexcessor)(AddressOf _LoadMelriBexcessor)
        _receiptProcessor = New Lazy(Of ReceiptProcessor)(AddressOf _LoadReceiptProcessor)
        _workflowProcessor = New Lazy(Of WorkflowProcessor)(AddressOf _LoadWorkflowProcessor)
    End Sub

    <ExcludeFromCodeCoverage>
    Private Function _LoadWorkflowProcessor() As WorkflowProcessor
        ' A whitespace-only string counts as blank here, the same as empty. The same test is
        ' used in every loader except the one for MelriBexcessor.
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New WorkflowProcessor()
        Else
            ' Example: New InstrumentService("   ") reaches the first branch and builds
            ' WorkflowProcessor(), not WorkflowProcessor("   ").
            Return New WorkflowProcessor(_connectionString)
        End If
    End Function

    <ExcludeFromCodeCoverage>
    Private Function _LoadMelriBexcessor() As MelriBexcessor
        ' There is no blank test, so an empty, whitespace or Nothing connection string is handed
        ' to this constructor unchanged.
        Return New MelriBexcessor(_connectionString)
    End Function

    <ExcludeFromCodeCoverage>
    Private Function _LoadReceiptProcessor() As ReceiptProcessor
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New ReceiptProcessor()
        Else
            Return New ReceiptProcessor(_connectionString)
        End If
    End Function

    <ExcludeFromCodeCoverage>
    Private Function _LoadDepartmentProcessor() As DepartmentProcessor
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New DepartmentProcessor()
        Else
            Return New DepartmentProcessor(_connectionString)
        End If
    End Function

    <ExcludeFromCodeCoverage>
    Private Function _LoadInstrumentProcessor() As InstrumentProcessor
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New InstrumentProcessor()
        Else
            Return New InstrumentProcessor(_connectionString)
        End If
    End Function

    <ExcludeFromCodeCoverage>
    Private Function _LoadReportsProcessor() As ReportsProcessor
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New ReportsProcessor()
        Else
            Return New ReportsProcessor(_connectionString)
        End If
    End Function

    <ExcludeFromCodeCoverage>
    Private Function _LoadUtilitiesProcessor() As UtilitiesProcessor
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New UtilitiesProcessor()
        Else
            Return New UtilitiesProcessor(_connectionString)
        End If
    End Function

#Region " Calls to Instrument Processor "

    <ExcludeFromCodeCoverage(reason:=ExcludeFromCodeCoverageReasons.UnitTestTooHard)>
    Public Sub AddInstrument(instrument As InstrumentEntity, Optional insertIdentity As Boolean = False)
        ' The first call that touches _instrumentProcessor in a service instance pays for building
        ' InstrumentProcessor. The insertIdentity default of False is applied here when the caller
        ' omits it.
        _instrumentProcessor.Value.AddInstrument(instrument, insertIdentity)
    End Sub

    <ExcludeFromCodeCoverage(reason:=ExcludeFromCodeCoverageReasons.Pointless)>
    Public Function DeleteInstrument(instrumentID As Integer) As List(Of ValidationItem)
        ' The validation list comes back unchanged from the processor, and this class does not
        ' inspect it.
        Return _instrumentProcessor.Value.DeleteInstrument(instrumentID)
    End Function

    <ExcludeFromCodeCoverage(reason:=ExcludeFromCodeCoverageReasons.Pointless)>
    Public Function GetInstrumentListing(criteria As InstrumentCriteria) As List(Of InstrumentListItem)
        Return _instrumentProcessor.Value.GetInstrumentListing(criteria)
    End Function

    <ExcludeFromCodeCoverage(reason:=ExcludeFromCodeCoverageReasons.Pointless)>
    Public Function GetInstrumentsForSelection(criteria As InstrumentCriteria) As List(Of Lookups.StandardComboBoxItem)
        Return _instrumentProcessor.Value.GetInstrumentsForSelection(criteria)
    End Function

    <ExcludeFromCodeCoverage(reason:=ExcludeFromCodeCoverageReasons.Pointless)>
    Public Function GetInstrumentsForERecording() As List(Of ERecordingListInstrument)
        Return _instrumentProcessor.Value.GetInstrumentsForERecording()
    End Function

    <ExcludeFromCodeCoverage(reason:=ExcludeFromCodeCoverageReasons.Pointless)>
    Public Function GetInstrumentIdByName(instrumentName As String) As Integer?
        Return _instrumentProcessor.Value.GetInstrumentIdByName(instrumentName)
    End Function

    <ExcludeFromCodeCoverage>
    Public Function GetNewInstrumentWithDefaults() As InstrumentEntity
        ' The entity is only built in memory and is not saved. Callers still need AddInstrument or
        ' SaveInstrument to persist it.
        Dim e As New InstrumentEntity
        ' Active and IsDocumentType are fixed to True. Only the tab visibility flags below come
        ' from stored options.
        e.Active = True
        e.IsDocumentType = True
        ' Each flag is a separate option lookup keyed only by name, with no user id, so these
        ' defaults are shared by all users. This method reads only UtilitiesProcessor, so it does
        ' not build InstrumentProcessor.
        e.ShowMainTab = _utilitiesProcessor.Value.GetBooleanOption(New OptionCriteria("default_main_tab"))
        e.ShowNotesTab = _utilitiesProcessor.Value.GetBooleanOption(New OptionCriteria("default_notes_tab"))
        e.ShowFeeTab = _utilitiesProcessor.Value.GetBooleanOption(New OptionCriteria("default_fees_tab"))
        e.ShowRelatingTab = _utilitiesProcessor.Value.GetBooleanOption(New OptionCriteria("default_relating_tab"))
        e.ShowLegalsTab = _utilitiesProcessor.Value.GetBooleanOption(New OptionCriteria("default_legals_tab"))
        e.ShowExtendedTab = _utilitiesProcessor.Value.GetBooleanOption(New OptionCriteria("default_ext_tab"))
        e.ShowAssessorTab = _utilitiesProcessor.Value.GetBooleanOption(New OptionCriteria("default_assessor_tab"))
        e.ShowCollateralTab = _utilitiesProcessor.Value.GetBooleanOption(New OptionCriteria("default_collateral_tab"))
        Return e
    End Function

    <ExcludeFromCodeCoverage(reason:=ExcludeFromCodeCoverageReasons.Pointless)>
    Public Function GetAdditionalDocumentReportsForInstrument(instrumentId As Integer) As List(Of AdditionalDocumentReportEntity)
        Return _instrumentProcessor.Value.GetAdditionalDocumentReportsForInstrument(instrumentId)
    End Function

    <ExcludeFromCodeCoverage(reason:=ExcludeFromCodeCoverageReasons.Pointless)>
    Public Function GetBooksForDropDown() As List(Of String)
        Return _instrumentProcessor.Value.GetBooksForDropDown()
    End Function

    <ExcludeFromCodeCoverage(reason:=ExcludeFromCodeCoverageReasons.Pointless)>
    Public Function GetVolumesForDropDown(includeBlankFirstItem As Boolean) As List(Of String)
        ' The includeBlankFirstItem flag is forwarded, and any blank entry is added by the
        ' processor, not here.
        Return _instrumentProcessor.Value.GetVolumesForDropDown(includeBlankFirstItem)
    End Function

    <ExcludeFromCodeCoverage(reason:=ExcludeFromCodeCoverageReasons.Pointless)>
    Public Function GetBookTypeAssociatedInstrumentsList() As List(Of AssociatedInstrument)
        Return _instrumentProcessor.Value.GetBookTypeAssociatedInstrumentsList()
    End Function

    <ExcludeFromCodeCoverage(reason:=ExcludeFromCodeCoverageReasons.Pointless)>
    Public Function GetCustomFieldGroupAssociatedInstrumentsList() As List(Of AssociatedInstrument)
        Return _instrumentProcessor.Value.GetCustomFieldGroupAssociatedInstrumentsList()
    End Function

    <ExcludeFromCodeCoverage(reason:=ExcludeFromCodeCoverageReasons.Pointless)>
    Public Function GetDuplicatedInstrumentNames() As List(Of String)
        Return _instrumentProcessor.Value.GetDuplicatedInstrumentNames()
    End Function

    <ExcludeFromCodeCoverage(reason:=ExcludeFromCodeCoverageReasons.Pointless)>
    Public Function GetFeeItemsForDepartmentAndInstrument(instrumentId As Integer, departmentId As Integer) As List(Of FeeItemEntity)
        Return _instrumentProcessor.Value.GetFeeItemsForDepartmentAndInstrument(instrumentId, departmentId)
    End Function

    <ExcludeFromCodeCoverage(reason:=ExcludeFromCodeCoverageReasons.Pointless)>
    Public Function GetFeeStructureDepartmentInstruments(feeStructureId As Integer, departmentId As Integer) As List(Of DepartmentInstrument)
        Return _instrumentProcessor.Value.GetFeeStructureDepartmentInstruments(feeStructureId, departmentId)
    End Function

    <ExcludeFromCodeCoverage(reason:=ExcludeFromCodeCoverageReasons.Pointless)>
    Public Function GetInstrumentGroupComboBoxItems(criteria As InstrumentGroupCriteria) As List(Of Lookups.StandardComboBoxItem)
        Return _instrumentProcessor.Value.GetInstrumentGroupComboBoxItems(criteria)
    End Function

    <ExcludeFromCodeCoverage(reason:=ExcludeFromCodeCoverageReasons.Pointless)>
    Public Function GetInstrumentGroupsForDepartments(
    departmentFilters As List(Of Integer),
    includeAdditionalItemFirst As Boolean,
    additionalFirstItemText As String) As List(Of Lookups.StandardComboBoxItem)
        ' The three arguments keep their order and values; nothing is filtered or defaulted in
        ' this class.
        Return _instrumentProcessor.Value.GetInstrumentGroupsForDepartments(
        departmentFilters,
        includeAdditionalItemFirst,
        additionalFirstItemText)
    End Function

    <ExcludeFromCodeCoverage(reason:=ExcludeFromCodeCoverageReasons.Pointless)>
    Public Function GetInstrumentIDsAssciatedToBookType(bookTypeID As Integer) As List(Of Integer)
        Return _instrumentProcessor.Value.GetInstrumentIDsAssciatedToBookType(bookTypeID)
    End Function

    <ExcludeFromCodeCoverage(reason:=ExcludeFromCodeCoverageReasons.Pointless)>
    Public Function GetReportDefinitionsForInstrumentType(instrumentTypeId As Integer) As List(Of ReportDefinition)
        Return _instrumentProcessor.Value.GetReportDefinitionsForInstrumentType(instrumentTypeId)
    End Function

    <ExcludeFromCodeCoverage(reason:=ExcludeFromCodeCoverageReasons.Pointless)>
    Public Function GetReportDefinitionIdForInstrumentTypeAndReportType(instrumentId As Integer, reportType As ReportTypes) As Integer
        Return _instrumentProcessor.Value.GetReportDefinitionIdForInstrumentTypeAndReportType(instrumentId, reportType)
    End Function

    <ExcludeFromCodeCoverage(reason:=ExcludeFromCodeCoverageReasons.Pointless)>
    Public Function GetInstrumentFormsForInstrumentType(instrumentTypeId As Integer) As List(Of InstrumentForm)
        Return _instrumentProcessor.Value.GetInstrumentFormsForInstrumentType(instrumentTypeId)
    End Function

    <ExcludeFromCodeCoverage(reason:=ExcludeFromCodeCoverageReasons.Pointless)>
    Public Function GetInstrumentCount() As Integer
        ' This class adds no caching, so each call asks the processor again.
        Return _instrumentProcessor.Value.GetInstrumentCount()
    End Function

    <ExcludeFromCodeCoverage(reason:=ExcludeFromCodeCoverageReasons.Pointless)>
    Public Function GetInstrumentEntity(instrumentId As Integer, includeInstrumentGroups As Boolean) As InstrumentEntity
        Return _instrumentProcessor.Value.GetInstrumentEntity(instrumentId, includeInstrumentGroups)
    End Function

    <ExcludeFromCodeCoverage(reason:=ExcludeFromCodeCoverageReasons.Pointless)>
    Public Function GetInstrumentFormsForInstrumentAndReportType(instrumentTypes As List(Of Integer), reportType As ReportTypes) As List(Of InstrumentForm)
        Return _instrumentProcessor.Value.GetInstrumentFormsForInstrumentAndReportType(instrumentTypes, reportType)
    End Function

#End Region


    ''' <summary>
    ''' Assembles everything the instrument list form shows, from four processors, in one call.
    ''' criteria must not be Nothing, because its UserId is read for every per-user layout option
    ''' below.
    ''' </summary>
    Public Function GetInstrumentListInitializationInfo(criteria As InstrumentCriteria, serverName As String, databaseName As String) As InstrumentListInitializationInfo

        Dim result As New InstrumentListInitializationInfo

        Dim igCriteria As New InstrumentGroupCriteria
        ' This one criteria object is reused for two dropdowns. It starts with the Recording
        ' filter and a blank item, and is changed further down for the eRecording list.
        Dim wsCriteria As New WorkflowSchemaCriteria With {.AddBlankItem = True}
        wsCriteria.WorkflowTaskTypeFilter = WorkflowTaskTypes.Recording

        ' With these settings, the group dropdown gets an extra first entry labelled All
        ' Instruments ahead of the real groups.
        igCriteria.IncludeAdditionalItemFirst = True
        igCriteria.AdditionalFirstItemText = "All Instruments"

        ' The listing is requested twice with the same criteria, rather than one result going into
        ' both properties. Each property therefore receives the result of its own call.
        result.Instruments = _instrumentProcessor.Value.GetInstrumentListing(criteria)
        result.OriginalInstruments = _instrumentProcessor.Value.GetInstrumentListing(criteria)
        result.InstrumentGroupSelections = _instrumentProcessor.Value.GetInstrumentGroupComboBoxItems(igCriteria)
        ' The book type list gets an extra first item whose text is empty.
        result.BookTypeComboBoxItems = _melriBexcessor.Value.GetBookTypeComboBoxItems(New BookTypeCriteria With {
            .IncludeAdditionalItemFirst = True, .AdditionalFirstItemText = String.Empty})
        ' This call must come before the criteria is changed below. Moving those changes earlier
        ' would make this dropdown hold eRecording schemas with no blank item.
        result.WorkflowSchemaComboBoxItems = _workflowProcessor.Value.GetSchemasForDropDown(wsCriteria)
        result.CustomFieldGroupComboBoxItems = _receiptProcessor.Value.GetCustomFieldGroupsForDropDown(True, String.Empty)
        result.PT55StateDeedTypes = _instrumentProcessor.Value.GetPT55DeedTypesForComboBox(True)
        ' Each licence flag is a separate IsLicensedFor call with its own code and the same server
        ' and database names.
        result.IsLicensedForWorkflow = _utilitiesProcessor.Value.IsLicensedFor("WF", serverName, databaseName)
        result.IsLicensedForExtendedFields = _utilitiesProcessor.Value.IsLicensedFor("XF", serverName, databaseName)
        result.IsLicensedForeRecording = _utilitiesProcessor.Value.IsLicensedFor("ER", serverName, databaseName)

        ' The criteria is changed after the Recording call, so the eRecording dropdown uses the
        ' eRecording filter and has no blank first item.
        wsCriteria.WorkflowTaskTypeFilter = WorkflowTaskTypes.eRecording
        wsCriteria.AddBlankItem = False
        result.ERecordingSchemaComboBoxItems = _workflowProcessor.Value.GetSchemasForDropDown(wsCriteria)


        ' Size and location are stored per user, because each lookup carries criteria.UserId. The
        ' option keys are used exactly as written here.
        Dim formHeight = _utilitiesProcessor.Value.GetOption(New OptionCriteria With {
            .OptionKey = "instrumen_grid_size_height", .UserId = criteria.UserId})

        Dim formWidth = _utilitiesProcessor.Value.GetOption(New OptionCriteria With {
                                                            .OptionKey = "instrumen_grid_size_width", .UserId = criteria.UserId})

        Dim formXCoordinate = _utilitiesProcessor.Value.GetOption(New OptionCriteria With {
                                                                 .OptionKey = "instrument_grid_location_x", .UserId = criteria.UserId})

        Dim formYCoordinate = _utilitiesProcessor.Value.GetOption(New OptionCriteria With {
                      .OptionKey = "instrument_grid_location_y", .UserId = criteria.UserId})


        ' Height and width are applied as a pair. If either value is not numeric, for example
        ' height "600" with width empty, neither is set and both keep the result's defaults. CInt
        ' rounds a fractional text such as "600.5" to the even number 600. It throws an
        ' OverflowException for a numeric text beyond the Integer range.
        If IsNumeric(formHeight) AndAlso IsNumeric(formWidth) Then
            result.FormHeight = CInt(formHeight)
            result.FormWidth = CInt(formWidth)
        End If
        ' X and Y follow the same rule: both are set only when both pass IsNumeric.
        If IsNumeric(formXCoordinate) AndAlso IsNumeric(formYCoordinate) Then
            result.FormXCoordinate = CInt(formXCoordinate)
            result.FormYCoordinate = CInt(formYCoordinate)
        End If


        ' The grid view settings are copied as returned, with no format check in this class.
        result.GridViewSettings = _utilitiesProcessor.Value.GetOption(New OptionCriteria("instrument_grid_view_settings", criteria.UserId))


        Return result

    End Function

    <ExcludeFromCodeCoverage>
    Public Function GetInstrumentOptionsInitializationInfo(instrumentId As Integer, serverName As String, databaseName As String) As InstrumentOptionsInitializationInfo
        Dim info As New InstrumentOptionsInitializationInfo

        Dim wsCriteria As New WorkflowSchemaCriteria With {.AddBlankItem = True}
        wsCriteria.WorkflowTaskTypeFilter = WorkflowTaskTypes.Recording

        ' CPL renewal, business registration renewal and business registration form all follow the
        ' same pattern: the available formats first, then the id selected for this instrument.
        info.CPLRenewalFormatOptions = _reportsProcessor.Value.GetReportDefinitionComboBoxItemsByReportType(ReportTypes.CPL_Renewal)
        info.SelectedCPLRenewalFormat = _instrumentProcessor.Value.GetReportDefinitionIdForInstrumentTypeAndReportType(instrumentId, ReportTypes.CPL_Renewal)
        info.BusinessRegistrationRenewalFormatOptions = _reportsProcessor.Value.GetReportDefinitionComboBoxItemsByReportType(ReportTypes.BusRegRenewal)
        info.SelectedBusinessRegistrationRenewalFormat = _instrumentProcessor.Value.GetReportDefinitionIdForInstrumentTypeAndReportType(instrumentId, ReportTypes.BusRegRenewal)
        info.PT55DeedTypes = _instrumentProcessor.Value.GetPT55DeedTypesForComboBox(True)
        ' The PT55 deed type list and this instrument's selected deed type both come from
        ' InstrumentProcessor.
        info.SelectedPT55StateDeedType = _instrumentProcessor.Value.GetPT55DeedTypeIdForInstrument(instrumentId)
        info.BusinessRegistrationFormFormatOptions = _reportsProcessor.Value.GetReportDefinitionComboBoxItemsByReportType(ReportTypes.BusRegForm)
        info.SelectedBusinessRegistrationFormFormat = _instrumentProcessor.Value.GetReportDefinitionIdForInstrumentTypeAndReportType(instrumentId, ReportTypes.BusRegForm)
        info.AdditionalReportsComboBoxItems = _reportsProcessor.Value.GetCustomDocumentReports()
        ' This goes through this class's own public wrapper instead of the processor. The result
        ' is the same processor call.
        info.SelectedAdditionalReportFormats = GetAdditionalDocumentReportsForInstrument(instrumentId)
        info.DepartmentGridData = _departmentProcessor.Value.GetDepartmentsForEditInstrumentFormGrid(instrumentId)

        info.FeeStructuresComboboxItems = _receiptProcessor.Value.GetFeeStructuresForDropDown(True, String.Empty)
        ' The default criteria here sets no All Instruments first item, unlike the list form.
        info.InstrumentGroupComboBoxItems = _instrumentProcessor.Value.GetInstrumentGroupComboBoxItems(New BrateNo.Common.Criteria.InstrumentGroupCriteria)
        info.BookTypeComboBoxItems = _melriBexcessor.Value.GetBookTypeComboBoxItems(New BookTypeCriteria With {
            .IncludeAdditionalItemFirst = True, .AdditionalFirstItemText = String.Empty})

        ' Recording schemas are read while the criteria still has the Recording filter and a blank
        ' item. The two lines below must follow this call, not precede it.
        info.WorkflowSchemaComboBoxItems = _workflowProcessor.Value.GetSchemasForDropDown(wsCriteria)

        wsCriteria.WorkflowTaskTypeFilter = WorkflowTaskTypes.eRecording
        wsCriteria.AddBlankItem = False

        ' This call now uses the eRecording filter and omits the blank item set at construction.
        info.ERecordingSchemaComboBoxItems = _workflowProcessor.Value.GetSchemasForDropDown(wsCriteria)
        info.CustomFieldGroupComboBoxItems = _receiptProcessor.Value.GetCustomFieldGroupsForDropDown(True, String.Empty)
        ' The assessor tab label and office state are global options, read without any user id.
        info.AssessorTabLabel = _utilitiesProcessor.Value.GetGlobalOption("assessor_tab_label")
        info.IsLicensedForExtendedFields = _utilitiesProcessor.Value.IsLicensedFor("XF", serverName, databaseName)
        info.IsLicensedForWorkflow = _utilitiesProcessor.Value.IsLicensedFor("WF", serverName, databaseName)
        info.OfficeState = _utilitiesProcessor.Value.GetGlobalOption("office_state")
        info.BookLabel = _melriBexcessor.Value.GetBookLabel()
        ' Licence flags are fetched one code at a time, each with the same server and database
        ' names: XF, WF, BR, CP, BD and ER.
        info.IsLicensedForBusinessRegistrations = _utilitiesProcessor.Value.IsLicensedFor("BR", serverName, databaseName)
        info.IsLicensedForConcealedPistolLicenses = _utilitiesProcessor.Value.IsLicensedFor("CP", serverName, databaseName)
        info.IsLicensedForBirthDeath = _utilitiesProcessor.Value.IsLicensedFor("BD", serverName, databaseName)
        info.IsLicensedForeRecording = _utilitiesProcessor.Value.IsLicensedFor("ER", serverName, databaseName)
        ' The upper-case flag is a boolean option keyed only by name, so it applies to every user.
        info.ConvertToUpper = _utilitiesProcessor.Value.GetBooleanOption(New OptionCriteria("uppercase_instrumenttype"))
        Return info
    End Function

    <ExcludeFromCodeCoverage(reason:=ExcludeFromCodeCoverageReasons.Pointless)>
    Public Function ImportInstruments(fileFullPath As String) As InstrumentImportResult
        ' The file path goes to the processor unchanged. Reading and validating the file happen
        ' there.
        Return _instrumentProcessor.Value.ImportInstruments(fileFullPath)
    End Function

    <ExcludeFromCodeCoverage(reason:=ExcludeFromCodeCoverageReasons.Pointless)>
    Public Function IsInstrumentCodeValid(instrumentCode As String) As Boolean
        Return _instrumentProcessor.Value.IsInstrumentCodeValid(instrumentCode)
    End Function

    <ExcludeFromCodeCoverage(reason:=ExcludeFromCodeCoverageReasons.Pointless)>
    Public Function IsInstrumentDocumentType(instrumentId As Integer) As Boolean
        Return _instrumentProcessor.Value.IsInstrumentDocumentType(instrumentId)
    End Function

    <ExcludeFromCodeCoverage(reason:=ExcludeFromCodeCoverageReasons.Pointless)>
    Public Sub UpdateDepartmentInstrumentFeeStructureId(departmentId As Integer, instrumentId As Integer, feeStructureId As Integer?)
        ' A Nothing feeStructureId is forwarded as is. What it means for storage is up to the
        ' processor.
        _instrumentProcessor.Value.UpdateDepartmentInstrumentFeeStructureId(departmentId, instrumentId, feeStructureId)
    End Sub

    <ExcludeFromCodeCoverage(reason:=ExcludeFromCodeCoverageReasons.Pointless)>
    Public Sub UpdateInstrumentTypeReportDefinition(instrumentTypeId As Integer, reportType As ReportTypes, reportDefinitionId As Integer?)
        ' A Nothing reportDefinitionId is forwarded unchanged, the same as in
        ' UpdateDepartmentInstrumentFeeStructureId.
        _instrumentProcessor.Value.UpdateInstrumentTypeReportDefinition(instrumentTypeId, reportType, reportDefinitionId)
    End Sub

    <ExcludeFromCodeCoverage(reason:=ExcludeFromCodeCoverageReasons.Pointless)>
    Public Function DoesInstrumentHaveFeeItemsForDepartment(instrumentId As Integer, departmentId As Integer) As Boolean
        Return _instrumentProcessor.Value.DoesInstrumentHaveFeeItemsForDepartment(instrumentId, departmentId)
    End Function

    <ExcludeFromCodeCoverage(reason:=ExcludeFromCodeCoverageReasons.Pointless)>
    Public Function DoesInstrumentUseAutoBook(instrumentId As Integer) As Boolean
        Return _instrumentProcessor.Value.DoesInstrumentUseAutoBook(instrumentId)
    End Function

    <ExcludeFromCodeCoverage(reason:=ExcludeFromCodeCoverageReasons.Pointless)>
    Public Function SaveInstrument(args As SaveInstrumentArgs, doValidation As Boolean) As List(Of ValidationItem)
        ' doValidation is forwarded, and the processor's validation list is returned as is.
        Return _instrumentProcessor.Value.SaveInstrument(args, doValidation)
    End Function

    <ExcludeFromCodeCoverage(reason:=ExcludeFromCodeCoverageReasons.Pointless)>
    Public Function SaveInstrumentListItems(itemsToSave As List(Of InstrumentListItem), doValidation As Boolean) As List(Of ValidationItem)
        ' The whole list is handed over in one call. Any per-item work and validation happen
        ' inside the processor.
        Return _instrumentProcessor.Value.SaveInstrumentListItems(itemsToSave, doValidation)
    End Function

    <ExcludeFromCodeCoverage(reason:=ExcludeFromCodeCoverageReasons.Pointless)>
    Public Sub TruncateInstrumentsTable()
        ' This class performs no confirmation or check before the call.
        _instrumentProcessor.Value.TruncateInstrumentsTable()
    End Sub

    <ExcludeFromCodeCoverage(reason:=ExcludeFromCodeCoverageReasons.Pointless)>
    Public Function GetInstrumentByName(instrumentName As String) As InstrumentEntity
        Return _instrumentProcessor.Value.GetInstrumentByName(instrumentName)
    End Function

    <ExcludeFromCodeCoverage(reason:=ExcludeFromCodeCoverageReasons.Pointless)>
    Public Function GetInstrumentByCode(instrumentCode As String) As InstrumentEntity
        Return _instrumentProcessor.Value.GetInstrumentByCode(instrumentCode)
    End Function

    <ExcludeFromCodeCoverage(reason:=ExcludeFromCodeCoverageReasons.Pointless)>
    Public Function GetInstrumentIdByCode(instrumentCode As String) As Integer?
        Return _instrumentProcessor.Value.GetInstrumentIdByCode(instrumentCode)
    End Function

    <ExcludeFromCodeCoverage(reason:=ExcludeFromCodeCoverageReasons.Pointless)>
    Public Sub UpdateInstrument(instrumentEntity As InstrumentEntity)
        _instrumentProcessor.Value.UpdateInstrument(instrumentEntity)
    End Sub

    <ExcludeFromCodeCoverage(reason:=ExcludeFromCodeCoverageReasons.Pointless)>
    Public Sub UpdateInstrumentId(existingInstrumentId As Integer, newInstrumentId As Integer)
        ' Both ids are forwarded in the order received: the existing id first, then the new one.
        _instrumentProcessor.Value.UpdateInstrumentId(existingInstrumentId, newInstrumentId)
    End Sub

    <ExcludeFromCodeCoverage(reason:=ExcludeFromCodeCoverageReasons.UnitTestTooHard)>
    Public Function GetAllInstrumentIds() As List(Of Integer)
        Return _instrumentProcessor.Value.GetAllInstrumentIds()
    End Function

    <ExcludeFromCodeCoverage(reason:=ExcludeFromCodeCoverageReasons.UnitTestTooHard)>
    Public Function GetFeeStructureId(instrumentID As Long, deptID As Integer) As Integer
        ' instrumentID is a Long here while most other members take Integer ids. It is passed
        ' through without conversion in this class.
        Return _instrumentProcessor.Value.GetFeeStructureId(instrumentID, deptID)
    End Function

    <ExcludeFromCodeCoverage(reason:=ExcludeFromCodeCoverageReasons.UnitTestTooHard)>
    Public Function GetInstrumentData(documentId As Integer, hasLabelsDefined As Boolean) As List(Of InstrumentData)
        Return _instrumentProcessor.Value.GetInstrumentData(documentId, hasLabelsDefined)
    End Function

    <ExcludeFromCodeCoverage(reason:=ExcludeFromCodeCoverageReasons.UnitTestTooHard)>
    Public Function GetAlternateLabelsForInstrument(instrumentId As Integer, hasLabelsDefined As Boolean) As List(Of InstrumentData)
        Return _instrumentProcessor.Value.GetAlternateLabelsForInstrument(instrumentId, hasLabelsDefined)
    End Function

    <ExcludeFromCodeCoverage(reason:=ExcludeFromCodeCoverageReasons.UnitTestTooHard)>
    Public Function GetAllInstrumentsWithLabelDefinitions() As List(Of InstrumentData)
        ' VB allows calling a method with no arguments without parentheses, so this is the same as
        ' calling GetAllInstrumentsWithLabelDefinitions().
        Return _instrumentProcessor.Value.GetAllInstrumentsWithLabelDefinitions
    End Function

End Class
