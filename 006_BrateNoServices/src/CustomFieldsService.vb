Imports BrateNo.Common
Imports BrateNo.Common.Core
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.DocSearch
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.Processors

''' <summary>
''' Thin facade over one CustomFieldsProcessor, created on first use and shared by every call on
''' this instance.
''' </summary>
Public Class CustomFieldsService

#Region "Private Member Variables"
    Private _customFieldsProcessor As Lazy(Of CustomFieldsProcessor)

    ''' <summary>
    ''' Stays String.Empty for the parameterless constructor, which selects the processor's
    ''' parameterless constructor.
    ''' </summary>
    Private ReadOnly _connectionString As String = String.Empty

#End Region

#Region "Constructors"

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
    Public Sub New()
        _InitializeProcessors()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
    Public Sub New(connectionString As String)
        Me._connectionString = connectionString
        _InitializeProcessors()
    End Sub

#End Region

#Region "Initialization Routines"

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
    Private Sub _InitializeProcessors()
        ' The default Lazy mode runs the loader at most once across threads. An exception
        ' thrown by the loader is cached and rethrown on every later access.
        _customFieldsProcessor = New Lazy(Of CustomFieldsProcessor)(Function() _LoadCustomFieldsProcessor())
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
    Private Function _LoadCustomFieldsProcessor() As CustomFieldsProcessor
        Dim retVal As CustomFieldsProcessor

        ' Null, empty and whitespace-only connection strings all fall back to the
        ' parameterless processor.
        If String.IsNullOrWhiteSpace(_connectionString) Then
            retVal = New CustomFieldsProcessor
        Else
            retVal = New CustomFieldsProcessor(_connectionString)
        End If
        Return retVal
    End Function

#End Region

#Region "Public Methods"

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function CanDeleteCustomField(customFieldId As Integer) As List(Of ValidationItem)
        ' Returns the processor's validation list and deletes nothing here itself.
        Return _customFieldsProcessor.Value.CanDeleteCustomField(customFieldId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Sub DeleteCustomFieldGroup(fieldGroup As POCO.CustomFieldGroup)
        _customFieldsProcessor.Value.DeleteCustomFieldGroup(fieldGroup)
    End Sub

    ''' <summary>
    ''' Get the list of all existing custom field groups for editing
    ''' </summary>
    ''' <returns>List of CustomFieldGroup items</returns>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetCustomFieldsGroupList() As List(Of CustomFieldGroup)
        ' The call omits parentheses, which Visual Basic allows for a parameterless function.
        ' It still invokes the processor on each call.
        Return _customFieldsProcessor.Value.GetCustomFieldsGroupList
    End Function
    ''' <summary>
    ''' Get Custom Fields for Filtering
    ''' </summary>
    ''' <param name="departmentFilters">Departments</param>
    ''' <param name="instrumentIdFilter">Instrument ID</param>
    ''' <param name="instrumentGroupIdFilter">Instrument Group ID</param>
    ''' <param name="bookTypeId">Booktype</param>
    ''' <param name="volCertFilter">Vol. Matches</param>
    ''' <param name="bookFilter">Book Roll. Matches</param>
    ''' <param name="pageFilter">Page Number</param>
    ''' <param name="includeAdditionalItemFirst">Include the show all? option</param>
    ''' <param name="additionalItemText">Show all? text</param>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetCustomFieldGroupsForSearch(departmentFilters As List(Of Integer), instrumentIdFilter As Integer, instrumentGroupIdFilter As Integer, bookTypeId As Integer, volCertFilter As String, bookFilter As String, pageFilter As String, includeAdditionalItemFirst As Boolean, additionalItemText As String) As List(Of StandardComboBoxItem)
        ' Forwards to GetCustomFieldsForSearch, a different name. Nine positional arguments
        ' include three Integers and three Strings in a row, so any reordering here must match
        ' the processor's order exactly, since a swap still compiles.
        Return _customFieldsProcessor.Value.GetCustomFieldsForSearch(departmentFilters, instrumentIdFilter, instrumentGroupIdFilter, bookTypeId, volCertFilter, bookFilter, pageFilter, includeAdditionalItemFirst, additionalItemText)
    End Function
    ''' <summary>
    ''' Get any custom fields groups that apply to the instrument being edited.
    ''' </summary>
    ''' <param name="instrumentID">Instrument being edited</param>
    ''' <returns>List of custom fields groups that apply to this indexing instrument</returns>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
    Public Function GetCustomFieldsGroupsByInstrument(instrumentID As Long) As List(Of CustomFieldGroupEntity)
        Return _customFieldsProcessor.Value.GetCustomFieldsGroupsByInstrument(instrumentID)
    End Function

    ''' <summary>
    ''' Get ALL custom fields for a custom field group and populate
    ''' </summary>
    ''' <param name="fieldGroupId">Field group ID to get fields for</param>
    ''' <param name="canViewProtectedFields">Sets whether data protection should be applied</param>
    ''' <returns>List of CustomFieldEntity objects</returns>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
    Public Function GetCustomFieldsForGroup(fieldGroupId As Integer, canViewProtectedFields As Boolean) As List(Of CustomFieldEntity)
        Return _customFieldsProcessor.Value.GetCustomFieldsForGroup(fieldGroupId)
    End Function

    ''' <summary>
    ''' Get the data field types for usage in a combobox
    ''' </summary>
    ''' <returns>List of DataFieldTypes for a combobox</returns>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetFieldDataTypes(includeBlankFirstItem As Boolean) As List(Of StringValueComboBoxItem)
        Return _customFieldsProcessor.Value.GetFieldDataTypes(includeBlankFirstItem)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function SaveCustomFieldGroup(fieldGroup As POCO.CustomFieldGroup, doValidation As Boolean) As List(Of ValidationItem)
        Return _customFieldsProcessor.Value.SaveCustomFieldGroup(fieldGroup, doValidation)
    End Function

    ''' <summary>
    ''' otherFieldsList and otherSortList are forwarded as given. No null or length check
    ''' happens here.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function ValidateCustomField(customField As POCO.CustomField, otherFieldsList As List(Of String), otherSortList As List(Of Integer)) As List(Of ValidationItem)
        Return _customFieldsProcessor.Value.ValidateCustomField(customField, otherFieldsList, otherSortList)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetCustomFieldsGroups(criteria As CustomFieldGroupCriteria) As List(Of ExtendedFieldSetDetail)
        Return _customFieldsProcessor.Value.GetCustomFieldsGroups(criteria)
    End Function

#End Region

End Class
