' Coordinates instrument records between callers and three data-access objects, each created
' lazily on first use and built with the constructor's connection string, or with its default
' constructor when none was given. Most public members pass straight through to the instrument
' data-access object, and some add an optional first entry to the lists it returns. Saving goes
' through SaveInstrument, which can first run _ValidateInstrument and writes nothing while any
' validation item exists. SaveInstrumentListItems and ImportInstruments build their own arguments,
' run their own checks, then call SaveInstrument with validation off. Several checks read yes/true
' options to decide whether a field is required, and DeleteInstrument refuses while receipts or
' documents still refer to the instrument.
Imports System.IO
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.DocumentAPI
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Core
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.Common.POCO.Results
Imports BrateNo.DataAccess.DAL

Public Class InstrumentProcessor
    ''' <summary>
    ''' Each data-access field is a Lazy wrapper, so no data-access object is built until its Value
    ''' is first read; the factory delegates are assigned in _InitializeDals, which both
    ''' constructors call.
    ''' </summary>
    Private _instrumentDal As Lazy(Of InstrumentDal)
    Private _optionsDal As Lazy(Of OptionsDal)
    Private _departmentDal As Lazy(Of DepartmentDal)
    ''' <summary>
    ''' Read only by the three loader functions; ReadOnly keeps it fixed for the object's lifetime
    ''' once a constructor has run.
    ''' </summary>
    Private ReadOnly _connectionString As String

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MissingTestCases)>
    Sub New()
        ' Leaves _connectionString as Nothing, so every loader falls back to the default
        ' constructor of its data-access object.
        Me._InitializeDals()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MissingTestCases)>
    Sub New(connectionString As String)
        Me._connectionString = connectionString
        ' The loaders read _connectionString only when a Lazy value is first requested, so the
        ' string stored above is what every data-access object receives.
        Me._InitializeDals()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MissingTestCases)>
    Private Sub _InitializeDals()
        ' AddressOf binds the instance loaders, so each Lazy calls back into this object when its
        ' Value is first used, not during construction.
        Me._instrumentDal = New Lazy(Of InstrumentDal)(AddressOf Me._LoadInstrumentDal)
        Me._optionsDal = New Lazy(Of OptionsDal)(AddressOf Me._LoadOptionsDal)
        Me._departmentDal = New Lazy(Of DepartmentDal)(AddressOf Me._LoadDepartmentDal)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MissingTestCases)>
    Private Function _LoadDepartmentDal() As DepartmentDal
        ' Nothing, empty or whitespace-only all select the default constructor; any other string
        ' is passed through unchanged. The other two loaders follow the same rule.
        If String.IsNullOrWhiteSpace(Me._connectionString) Then
            Return New DepartmentDal
        Else
            Return New DepartmentDal(Me._connectionString)
        End If
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MissingTestCases)>
    Private Function _LoadInstrumentDal() As InstrumentDal
        If String.IsNullOrWhiteSpace(Me._connectionString) Then
            Return New InstrumentDal
        Else
            Return New InstrumentDal(Me._connectionString)
        End If
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MissingTestCases)>
    Private Function _LoadOptionsDal() As OptionsDal
        If String.IsNullOrWhiteSpace(Me._connectionString) Then
            Return New OptionsDal
        Else
            Return New OptionsDal(Me._connectionString)
        End If
    End Function

    ''' <summary>
    ''' Builds the full list of problems for one instrument edit and writes nothing itself. Critical
    ''' and Warning items go into the same list, and SaveInstrument treats any entry as a reason not
    ''' to save, so even the rename warning blocks a validated save. Apart from the fee-structure
    ''' option read up front, each option is read only inside the branch that needs it.
    ''' </summary>
    Private Function _ValidateInstrument(saveArgs As SaveInstrumentArgs) As List(Of ValidationItem)
        Dim validationItems As New List(Of ValidationItem)

        Dim feeStructureValue As String = _optionsDal.Value.GetOptionValue(New OptionCriteria("req_fee_structure"))
        ' An option counts as on when its value is yes in any letter case or exactly lowercase
        ' true; YES and Yes turn it on, but True does not. Equals is called on the value directly,
        ' so it must not be Nothing. The same rule is repeated for every option read below.
        Dim isFeeStructureRequired As Boolean = feeStructureValue.Equals("yes", StringComparison.OrdinalIgnoreCase) OrElse feeStructureValue.Equals("true")

        'Instrument Name tests '
        'Is Instrument Name empty
        If String.IsNullOrWhiteSpace(saveArgs.Instrument.Name) Then
            validationItems.Add(New ValidationItem("Please enter an instrument name.", ErrorSeverity.Critical, 0))
        Else
            'Is Instrument Name used
            Dim instrumenrNameIsUsed As Boolean = _instrumentDal.Value.IsInstrumentNameUsed(saveArgs.Instrument.Name, saveArgs.Instrument.InstrumentId)
            ' The instrument's own id is passed so an existing instrument is not flagged for
            ' keeping its own name; a new instrument carries id 0.
            If instrumenrNameIsUsed Then
                validationItems.Add(New ValidationItem("Instrument name is already in use.", ErrorSeverity.Critical, 0))
            End If
            'Is Instrument Name different from OrginalInstrument Name
            If saveArgs.Instrument.InstrumentId > 0 AndAlso Not saveArgs.Instrument.Name.Equals(saveArgs.OriginalInstrumentName, StringComparison.OrdinalIgnoreCase) Then
                ' Only for existing instruments (id above 0). The comparison ignores case, so
                ' renaming deed to Deed produces no warning.
                validationItems.Add(New ValidationItem("All documents assigned to this type will inherit this new name.", ErrorSeverity.Warning, 0))
            End If
        End If

        'Associated with Department tests '
        'Does instrument belong to a department
        If Not saveArgs.Instrument.DepartmentInstruments.Any() Then
            ' Any() needs DepartmentInstruments to be a list; an empty list is a Critical error.
            validationItems.Add(New ValidationItem("This instrument is not associated with any departments.", ErrorSeverity.Critical, 0))
        End If

        If isFeeStructureRequired Then
            'Is Instrument Fee Structure Id empty if fee structure is required
            For Each departmentInstrument As DepartmentInstrumentEntity In saveArgs.Instrument.DepartmentInstruments
                If Not departmentInstrument.FeeStructureID.HasValue Then
                    If departmentInstrument.DepartmentId.HasValue Then
                        Dim departmentName As String = _departmentDal.Value.GetDepartmentName(departmentInstrument.DepartmentId.Value)
                        validationItems.Add(New ValidationItem(String.Format("{0} requires a fee structure.", departmentName), ErrorSeverity.Critical, 0))
                    Else
                        ' Reached for a row that has neither a fee structure nor a department id.
                        validationItems.Add(New ValidationItem("Instrument does not have a department", ErrorSeverity.Critical, 0))
                    End If
                End If
            Next
        End If

        'Instrument Code tests
        If String.IsNullOrWhiteSpace(saveArgs.Instrument.Code) Then
            ' A blank code is accepted unless the req_inst_code option is on.
            Dim isInstrumentCodeRequiredValue As String = _optionsDal.Value.GetOptionValue(New OptionCriteria("req_inst_code"))
            Dim isInstrumentCodeRequired As Boolean = isInstrumentCodeRequiredValue.Equals("yes", StringComparison.OrdinalIgnoreCase) OrElse isInstrumentCodeRequiredValue.Equals("true")
            If isInstrumentCodeRequired Then
                validationItems.Add(New ValidationItem("Please enter an instrument code.", ErrorSeverity.Critical, 0))
            End If
        Else
            ' A non-blank code must be unused by other instruments; as with the name, this
            ' instrument's own id is passed so its current code does not count against it.
            Dim instrumentCodeUsed As Boolean = _instrumentDal.Value.IsInstrumentCodeUsed(saveArgs.Instrument.Code, saveArgs.Instrument.InstrumentId)
            If instrumentCodeUsed Then
                validationItems.Add(New ValidationItem("Instrument code is already in use.", ErrorSeverity.Critical, 0))
            End If
        End If

        'Book Type Code tests
        If saveArgs.Instrument.IsDocumentType = True AndAlso (Not saveArgs.Instrument.BookTypeId.HasValue OrElse saveArgs.Instrument.BookTypeId = 0) Then
            ' The book type, extended field set and workflow schema checks apply only to document
            ' types, and treat both a missing id and 0 as unset. The matching option is read only
            ' when the id is unset, so a filled id never triggers a lookup.
            Dim isBookTypeRequiredValue As String = _optionsDal.Value.GetOptionValue(New OptionCriteria("req_book_type"))
            Dim isBookTypeIsRequired As Boolean = isBookTypeRequiredValue.Equals("yes", StringComparison.OrdinalIgnoreCase) OrElse isBookTypeRequiredValue.Equals("true")
            If isBookTypeIsRequired Then
                validationItems.Add(New ValidationItem("Please select a book type.", ErrorSeverity.Critical, 0))
            End If
        End If

        'Extended field set tests
        If saveArgs.Instrument.IsDocumentType = True AndAlso (Not saveArgs.Instrument.FieldGroupId.HasValue OrElse saveArgs.Instrument.FieldGroupId = 0) Then
            Dim isExtendedFieldSetRequiredValue As String = _optionsDal.Value.GetOptionValue(New OptionCriteria("req_ext_field_set"))
            Dim isExtendedFieldSetRequired As Boolean = isExtendedFieldSetRequiredValue.Equals("yes", StringComparison.OrdinalIgnoreCase) OrElse isExtendedFieldSetRequiredValue.Equals("true")
            If isExtendedFieldSetRequired Then
                validationItems.Add(New ValidationItem("Please select an extended field set.", ErrorSeverity.Critical, 0))
            End If
        End If

        'Workflow schema tests
        If saveArgs.Instrument.IsDocumentType = True AndAlso (Not saveArgs.Instrument.WorkflowSchemaId.HasValue OrElse saveArgs.Instrument.WorkflowSchemaId = 0) Then
            Dim isWorkFlowSchemaRequiredValue As String = _optionsDal.Value.GetOptionValue(New OptionCriteria("req_workflow_schema"))
            Dim isWorkFlowSchemaRequired As Boolean = isWorkFlowSchemaRequiredValue.Equals("yes", StringComparison.OrdinalIgnoreCase) OrElse isWorkFlowSchemaRequiredValue.Equals("true")
            If isWorkFlowSchemaRequired Then
                validationItems.Add(New ValidationItem("Please select a workflow schema.", ErrorSeverity.Critical, 0))
            End If
        End If

        'eRecording schema tests
        If saveArgs.Instrument.eRecord = True AndAlso (Not saveArgs.Instrument.eRecordingSchemaId.HasValue OrElse saveArgs.Instrument.eRecordingSchemaId = 0) Then
            ' The eRecording schema is required whenever eRecord is on, with no option lookup;
            ' missing and 0 both count as unset.
            validationItems.Add(New ValidationItem("Please select an eRecording schema.", ErrorSeverity.Critical, 0))
        End If

        'CPL renewal form is selected
        If saveArgs.Instrument.ShowCPLTab = True AndAlso Not (saveArgs.CPLRenewalFormat.HasValue AndAlso saveArgs.CPLRenewalFormat.HasValue AndAlso saveArgs.CPLRenewalFormat <> 0) Then
            ' The CPL and business-registration format checks are Warnings and run only when the
            ' matching tab is shown; a format of 0 counts as not selected.
            validationItems.Add(New ValidationItem("There is no CPL renewal format selected.", ErrorSeverity.Warning, 0))
        End If

        'Business registration form format is selected
        If saveArgs.Instrument.ShowBusinessRegistrationTab = True AndAlso Not (saveArgs.BusinessRegistrationFormFormat.HasValue AndAlso saveArgs.BusinessRegistrationFormFormat.HasValue AndAlso saveArgs.BusinessRegistrationFormFormat <> 0) Then
            validationItems.Add(New ValidationItem("There is no Business Registration form format selected.", ErrorSeverity.Warning, 0))
        End If

        'Business registration renewal format is selected
        If saveArgs.Instrument.ShowBusinessRegistrationTab = True AndAlso Not (saveArgs.BusinessRegistrationRenewalFormat.HasValue AndAlso saveArgs.BusinessRegistrationRenewalFormat.HasValue AndAlso saveArgs.BusinessRegistrationRenewalFormat <> 0) Then
            validationItems.Add(New ValidationItem("There is no Business Registration renewal format selected.", ErrorSeverity.Warning, 0))
        End If

        'PT-55 Deed type check
        If (If(saveArgs.Instrument.PT55, False)) Then
            ' A PT55 flag of Nothing counts as off. When it is on, a deed type that is missing, 0
            ' or negative is a Critical error.
            If Not saveArgs.PT55StateDeedType.HasValue OrElse (saveArgs.PT55StateDeedType.Value <= 0) Then
                validationItems.Add(New ValidationItem("There is no PT-55 state deed type selected.", ErrorSeverity.Critical, 0))
            End If
        End If

        Return validationItems
    End Function

    ''' <summary>
    ''' Validates one row of a bulk instrument grid. It also checks the code against
    ''' OtherInstrumentCodes, the codes of the other rows in the same batch, so two rows given the
    ''' same new code are caught before either is saved. Messages carry the instrument name as a
    ''' prefix so they can be told apart in one combined list.
    ''' </summary>
    Private Function _ValidateInstrumentListItem(saveArgs As SaveInstrumentArgs) As List(Of ValidationItem)
        Dim validationItems As New List(Of ValidationItem)

        ' A blank code never counts as found, even when the stored-code check reports a match.
        Dim foundInstrument As Boolean = _instrumentDal.Value.IsInstrumentCodeUsed(saveArgs.Instrument.Code, saveArgs.Instrument.InstrumentId) AndAlso Not String.IsNullOrWhiteSpace(saveArgs.Instrument.Code)
        'Instrument Code tests
        If Not foundInstrument AndAlso Not saveArgs.Instrument.Code Is Nothing AndAlso Not String.IsNullOrWhiteSpace(saveArgs.Instrument.Code) Then
            ' The batch comparison uses plain Equals, which is ordinal and case-sensitive, so
            ' codes ab and AB in two rows are not flagged by this step; blank codes in other rows
            ' are skipped.
            If saveArgs.OtherInstrumentCodes.Any(Function(item) Not String.IsNullOrWhiteSpace(item) AndAlso Not item Is Nothing AndAlso item.Equals(saveArgs.Instrument.Code)) Then
                foundInstrument = True
            End If
        End If
        If foundInstrument Then
            validationItems.Add(New ValidationItem($"{saveArgs.Instrument.Name}: This instrument code ({saveArgs.Instrument.Code}) is already used.", ErrorSeverity.Critical, 0))
        Else
            ' Length is checked only when the code is not a duplicate, so a duplicated
            ' 20-character code reports only the duplicate message.
            If Not saveArgs.Instrument.Code Is Nothing Then
                'Instrument Code (cannot be greater than 15 characters)
                If saveArgs.Instrument.Code.Length > 15 Then
                    validationItems.Add(New ValidationItem($"{saveArgs.Instrument.Name}: Instrument code cannot exceed 15 characters.", ErrorSeverity.Critical, 0))
                End If
            End If
        End If

        ' Inactive rows skip every configuration check below, so only code uniqueness and length
        ' apply to them.
        If saveArgs.Instrument.Active = True Then
            'Book Type Code tests
            If saveArgs.Instrument.IsDocumentType = True AndAlso (Not saveArgs.Instrument.BookTypeId.HasValue OrElse saveArgs.Instrument.BookTypeId = 0) Then
                Dim isBookTypeRequiredValue As String = _optionsDal.Value.GetOptionValue(New OptionCriteria("req_book_type"))
                Dim isBookTypeIsRequired As Boolean = isBookTypeRequiredValue.Equals("yes", StringComparison.OrdinalIgnoreCase) OrElse isBookTypeRequiredValue.Equals("true")
                If isBookTypeIsRequired Then
                    validationItems.Add(New ValidationItem($"{saveArgs.Instrument.Name}: Please select a book type.", ErrorSeverity.Critical, 0))
                End If
            End If

            'Extended field set tests
            If saveArgs.Instrument.IsDocumentType = True AndAlso (Not saveArgs.Instrument.FieldGroupId.HasValue OrElse saveArgs.Instrument.FieldGroupId = 0) Then
                Dim isExtendedFieldSetRequiredValue As String = _optionsDal.Value.GetOptionValue(New OptionCriteria("req_ext_field_set"))
                Dim isExtendedFieldSetRequired As Boolean = isExtendedFieldSetRequiredValue.Equals("yes", StringComparison.OrdinalIgnoreCase) OrElse isExtendedFieldSetRequiredValue.Equals("true")
                If isExtendedFieldSetRequired Then
                    validationItems.Add(New ValidationItem($"{saveArgs.Instrument.Name}: Please select an extended field set.", ErrorSeverity.Critical, 0))
                End If
            End If

            'Workflow schema tests
            If saveArgs.Instrument.IsDocumentType = True AndAlso (Not saveArgs.Instrument.WorkflowSchemaId.HasValue OrElse saveArgs.Instrument.WorkflowSchemaId = 0) Then
                Dim isWorkFlowSchemaRequiredValue As String = _optionsDal.Value.GetOptionValue(New OptionCriteria("req_workflow_schema"))
                Dim isWorkFlowSchemaRequired As Boolean = isWorkFlowSchemaRequiredValue.Equals("yes", StringComparison.OrdinalIgnoreCase) OrElse isWorkFlowSchemaRequiredValue.Equals("true")
                If isWorkFlowSchemaRequired Then
                    validationItems.Add(New ValidationItem($"{saveArgs.Instrument.Name}: Please select a workflow schema.", ErrorSeverity.Critical, 0))
                End If
            End If

            'eRecording schema tests
            If saveArgs.Instrument.eRecord = True AndAlso (Not saveArgs.Instrument.eRecordingSchemaId.HasValue OrElse saveArgs.Instrument.eRecordingSchemaId = 0) Then
                validationItems.Add(New ValidationItem($"{saveArgs.Instrument.Name}: Please select an eRecording schema.", ErrorSeverity.Critical, 0))
            End If
        End If

        Return validationItems
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NotImplemented)>
    Public Sub AddInstrument(instrument As InstrumentEntity, Optional insertIdentity As Boolean = False)
        ' Passes the entity and insertIdentity through with no validation.
        _instrumentDal.Value.AddInstrument(instrument, insertIdentity)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NotImplemented)>
    Public Function GetAllInstrumentIds() As List(Of Integer)
        Return _instrumentDal.Value.GetAllInstrumentIds()
    End Function

    ''' <summary>
    ''' Both association checks always run, so the caller sees every reason at once. An instrument
    ''' linked to both receipts and documents returns two Critical items, and nothing is deleted.
    ''' </summary>
    Public Function DeleteInstrument(ByVal instrumentID As Integer) As List(Of ValidationItem)

        Dim validationMessages As New List(Of ValidationItem)

        Dim associatedWithReceipts = _instrumentDal.Value.IsInstrumentAssociatedWithReceipts(instrumentID)
        Dim associatedWithDocument = _instrumentDal.Value.IsInstrumentAssociatedWithDocuments(instrumentID)

        If associatedWithReceipts Then
            validationMessages.Add(New ValidationItem("This instrument is associated with previous receipts and cannot be deleted.", ErrorSeverity.Critical, 0))
        End If

        If associatedWithDocument Then
            validationMessages.Add(New ValidationItem("This instrument is associated with previous documents and cannot be deleted.", ErrorSeverity.Critical, 0))
        End If

        If Not validationMessages.Any() Then
            ' Department-instrument rows for the id are removed before the instrument row itself,
            ' so none are left pointing at the deleted id.
            _instrumentDal.Value.DeleteDepartmentInstrumentsForInstrument(instrumentID)
            _instrumentDal.Value.DeleteInstrument(instrumentID)
        End If

        Return validationMessages

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.RequiresDatabase)>
    Public Function GetAdditionalDocumentReportsForInstrument(instrumentId As Integer) As List(Of AdditionalDocumentReportEntity)
        Return _instrumentDal.Value.GetAdditionalDocumentReportsForInstrument(instrumentId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.RequiresDatabase)>
    Public Function GetBooksForDropDown() As List(Of String)
        Return _instrumentDal.Value.GetBooksForDropDown()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.RequiresDatabase)>
    Public Function GetVolumesForDropDown(includeBlankFirstItem As Boolean) As List(Of String)
        Dim volumeList As List(Of String) = _instrumentDal.Value.GetVolumesForDropDown()
        ' String.Empty is inserted at index 0 of the list returned by the data-access object, so
        ' that list must not be Nothing.
        If includeBlankFirstItem Then
            volumeList.Insert(0, String.Empty)
        End If

        Return volumeList
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.RequiresDatabase)>
    Public Function GetBookTypeAssociatedInstrumentsList() As List(Of AssociatedInstrument)
        Return _instrumentDal.Value.GetBookTypeAssociatedInstrumentsList()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.RequiresDatabase)>
    Public Function GetCustomFieldGroupAssociatedInstrumentsList() As List(Of AssociatedInstrument)
        Return _instrumentDal.Value.GetCustomFieldGroupAssociatedInstrumentsList()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.RequiresDatabase)>
    Public Function GetDuplicatedInstrumentNames() As List(Of String)
        Return _instrumentDal.Value.GetDuplicatedInstrumentNames()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.RequiresDatabase)>
    Public Function GetInstrumentsForERecording() As List(Of ERecordingListInstrument)
        Return _instrumentDal.Value.GetInstrumentsForERecording()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.RequiresDatabase)>
    Public Function GetFeeItemsForDepartmentAndInstrument(ByVal instrumentId As Integer, ByVal departmentId As Integer) As List(Of FeeItemEntity)
        Return _instrumentDal.Value.GetFeeItemsForDepartmentAndInstrument(instrumentId, departmentId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.RequiresDatabase)>
    Public Function GetFeeStructureDepartmentInstruments(ByVal feeStructureId As Integer, ByVal departmentId As Integer) As List(Of DepartmentInstrument)
        Return _instrumentDal.Value.GetFeeStructureDepartmentInstruments(feeStructureId, departmentId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.RequiresDatabase)>
    Public Function GetReportDefinitionsForInstrumentType(instrumentTypeId As Integer) As List(Of ReportDefinition)
        Return _instrumentDal.Value.GetReportDefinitionsForInstrumentType(instrumentTypeId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.RequiresDatabase)>
    Public Function GetInstrumentByName(ByVal instrumentName As String) As InstrumentEntity
        Return _instrumentDal.Value.GetInstrumentByName(instrumentName)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.RequiresDatabase)>
    Public Function GetInstrumentIdByCode(instrumentCode As String) As Integer?
        Return _instrumentDal.Value.GetInstrumentIdByCode(instrumentCode)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.RequiresDatabase)>
    Public Function GetInstrumentListing(criteria As InstrumentCriteria) As List(Of InstrumentListItem)
        Dim results As List(Of InstrumentListItem) = _instrumentDal.Value.GetInstrumentListing(criteria)
        ' The extra first row gets InstrumentID 0 and is added only when the flag is set and the
        ' text is not blank; a caller who asks for it with empty text gets the plain listing.
        If criteria.IncludeAdditionalItemFirst AndAlso Not String.IsNullOrWhiteSpace(criteria.AdditionalItemFirstText) Then
            results.Insert(0, New InstrumentListItem() With {
                .InstrumentID = 0,
                .InstrumentName = criteria.AdditionalItemFirstText
            })
        End If
        Return results
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.RequiresDatabase)>
    Public Function GetInstrumentIDsAssciatedToBookType(bookTypeID As Integer) As List(Of Integer)
        Return _instrumentDal.Value.GetInstrumentIDsAssciatedToBookType(bookTypeID)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.RequiresDatabase)>
    Public Function GetInstrumentFormsForInstrumentType(instrumentTypeId As Integer) As List(Of InstrumentForm)
        Return _instrumentDal.Value.GetInstrumentFormsForInstrumentType(instrumentTypeId)
    End Function

    Public Function GetInstrumentGroupComboBoxItems(criteria As InstrumentGroupCriteria) As List(Of StandardComboBoxItem)
        Dim groupList As List(Of StandardComboBoxItem) = _instrumentDal.Value.GetInstrumentGroupComboBoxItems()
        ' Unlike GetInstrumentListing, the flag alone decides here: the first item is inserted
        ' with value 0 even when its text is empty or Nothing.
        If criteria.IncludeAdditionalItemFirst Then
            groupList.Insert(0, New StandardComboBoxItem(0, criteria.AdditionalFirstItemText))
        End If
        Return groupList
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.RequiresDatabase)>
    Public Function GetInstrumentCount() As Integer
        Return _instrumentDal.Value.GetInstrumentCount
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.RequiresDatabase)>
    Public Function GetInstrumentEntity(instrumentId As Integer, includeInstrumentGroups As Boolean) As InstrumentEntity
        Return _instrumentDal.Value.GetInstrumentEntity(instrumentId, includeInstrumentGroups)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.RequiresDatabase)>
    Public Function GetInstrumentFormsForInstrumentAndReportType(instrumentTypes As List(Of Integer), reportType As ReportTypes) As List(Of InstrumentForm)
        Return _instrumentDal.Value.GetInstrumentFormsForInstrumentAndReportType(instrumentTypes, reportType)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.RequiresDatabase)>
    Public Function GetInstrumentsForDocumentAPI() As List(Of APIInstrument)
        Return _instrumentDal.Value.GetInstrumentsForDocumentAPI()
    End Function

    Public Function GetInstrumentsForSelection(criteria As InstrumentCriteria) As List(Of StandardComboBoxItem)
        Dim instrumentsList As List(Of StandardComboBoxItem) = _instrumentDal.Value.GetInstrumentsForSelection(criteria)
        ' As with the group list, the flag alone decides and the inserted item has value 0.
        If criteria.IncludeAdditionalItemFirst Then
            instrumentsList.Insert(0, New StandardComboBoxItem(0, criteria.AdditionalItemFirstText))
        End If
        Return instrumentsList
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.RequiresDatabase)>
    Public Function GetReportDefinitionIdForInstrumentTypeAndReportType(instrumentId As Integer, reportType As ReportTypes) As Integer
        Return _instrumentDal.Value.GetReportDefinitionIdForInstrumentTypeAndReportType(instrumentId, reportType)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.RequiresFile)>
    Public Function ImportInstruments(filePath As String) As InstrumentImportResult
        Dim result As New InstrumentImportResult()

        Dim instrumentsToImport As New List(Of InstrumentEntity)
        Dim inputFile As New StreamReader(filePath)
        Dim currentLine As String
        Dim lineNumber As Integer
        Dim indexes() As String
        Dim currentInstrument As InstrumentEntity

        Do While inputFile.Peek >= 0
            currentLine = inputFile.ReadLine()
            If lineNumber > 0 Then
                ' Split on a tab keeps empty fields, so a line with nine tabs gives 10 fields even
                ' when some are blank; Deed, DD and then eight empty fields joined by tabs passes
                ' the count check.
                indexes = currentLine.Split(ControlChars.Tab)
                'See if we have the correct number of file properties
                If indexes.Count <> 10 Then
                    ' A wrong field count stops reading at once. The item recorded here also makes
                    ' the later check clear the list, so no line is saved, including earlier good
                    ' ones.
                    result.ValidationResults.Add(New ValidationItem(String.Format("Data line {0} does not have the correct number of fields (10). Fields can be blank, but the tab delimiter must still be there.", lineNumber), ErrorSeverity.Critical, 0))
                    instrumentsToImport.Clear()
                    Exit Do
                End If

                'Create a new instrument
                currentInstrument = New InstrumentEntity
                'Set the default values'
                currentInstrument.BookTypeId = 0
                ' Every imported instrument starts from the same defaults: only the main, fee and
                ' relating tabs are shown, ids are 0 and labels are empty. Only the columns read
                ' below override them.
                currentInstrument.FieldGroupId = 0
                currentInstrument.ShowMainTab = True
                currentInstrument.ShowFeeTab = True
                currentInstrument.ShowRelatingTab = True
                currentInstrument.ShowExtendedTab = False
                currentInstrument.ShowAssessorTab = False
                currentInstrument.ShowCollateralTab = False
                currentInstrument.ShowLegalsTab = False
                currentInstrument.DocLabel = String.Empty
                currentInstrument.LienSearch = False
                currentInstrument.WorkflowSchemaId = 0
                currentInstrument.DocumentLabel2 = String.Empty
                currentInstrument.SalesReport = False
                currentInstrument.MortgageRegistration = False
                currentInstrument.PT55 = False
                currentInstrument.HasLabelsDefined = False
                currentInstrument.ERecordingSchemaId = 0
                currentInstrument.ExportToiDoc = False
                currentInstrument.ShowBirthTab = False
                currentInstrument.ShowDeathTab = False
                currentInstrument.ShowCPLTab = False
                currentInstrument.ShowBusinessRegistrationTab = False

                'Check and set values'
                currentInstrument.Name = indexes(0)
                currentInstrument.Code = indexes(1)
                ' Each flag column accepts a numeric value equal to 0 or 1, which CBool turns into
                ' False or True. A blank takes a per-column default: IsDocumentType and Active
                ' default to True; CanRelease, Restricted and eRecord default to False. Anything
                ' else, such as 2 or yes, adds a Critical item and leaves the property unset.
                If IsNumeric(indexes(3)) AndAlso (CDbl(indexes(3)) = 0 OrElse CDbl(indexes(3)) = 1) Then
                    currentInstrument.IsDocumentType = CBool(indexes(3))
                ElseIf String.IsNullOrWhiteSpace(indexes(3)) Then
                    currentInstrument.IsDocumentType = True
                Else
                    result.ValidationResults.Add(New ValidationItem(String.Format("The value for ""IsDocumentType"" is not valid on data line {0}.", lineNumber), ErrorSeverity.Critical, 0))
                End If
                currentInstrument.Party1 = indexes(4)
                currentInstrument.Party2 = indexes(5)
                If IsNumeric(indexes(6)) AndAlso (CDbl(indexes(6)) = 0 OrElse CDbl(indexes(6)) = 1) Then
                    currentInstrument.Active = CBool(indexes(6))
                ElseIf String.IsNullOrWhiteSpace(indexes(6)) Then
                    currentInstrument.Active = True
                Else
                    result.ValidationResults.Add(New ValidationItem(String.Format("The value for ""Active"" is not valid on data line {0}.", lineNumber), ErrorSeverity.Critical, 0))
                End If
                If IsNumeric(indexes(7)) AndAlso (CDbl(indexes(7)) = 0 OrElse CDbl(indexes(7)) = 1) Then
                    currentInstrument.CanRelease = CBool(indexes(7))
                ElseIf String.IsNullOrWhiteSpace(indexes(7)) Then
                    currentInstrument.CanRelease = False
                Else
                    result.ValidationResults.Add(New ValidationItem(String.Format("The value for ""CanRelease"" is not valid on data line {0}.", lineNumber), ErrorSeverity.Critical, 0))
                End If
                If IsNumeric(indexes(8)) AndAlso (CDbl(indexes(8)) = 0 OrElse CDbl(indexes(8)) = 1) Then
                    currentInstrument.Restricted = CBool(indexes(8))
                ElseIf String.IsNullOrWhiteSpace(indexes(8)) Then
                    currentInstrument.Restricted = False
                Else
                    result.ValidationResults.Add(New ValidationItem(String.Format("The value for ""Restricted"" is not valid on data line {0}.", lineNumber), ErrorSeverity.Critical, 0))
                End If
                If IsNumeric(indexes(9)) AndAlso (CDbl(indexes(9)) = 0 OrElse CDbl(indexes(9)) = 1) Then
                    currentInstrument.eRecord = CBool(indexes(9))
                ElseIf String.IsNullOrWhiteSpace(indexes(9)) Then
                    currentInstrument.eRecord = False
                Else
                    result.ValidationResults.Add(New ValidationItem(String.Format("The value for ""ERecord"" is not valid on data line {0}.", lineNumber), ErrorSeverity.Critical, 0))
                End If
                ' Added even when a flag failed, because failures only mark
                ' result.ValidationResults, which later empties the whole list.
                instrumentsToImport.Add(currentInstrument)
            End If

            lineNumber += 1
        Loop
        ' Releases the file before any database work begins.
        inputFile.Dispose()

        ' Any item from any line cancels the whole import, so ImportedInstrumentCount stays 0.
        If result.ValidationResults.Any() Then
            instrumentsToImport.Clear()
        End If

        If instrumentsToImport.Any() Then
            ' One argument object is reused for every instrument and only Instrument is replaced,
            ' so every other argument property keeps the value the new SaveInstrumentArgs started
            ' with.
            Dim args As New SaveInstrumentArgs
            For Each instrument As InstrumentEntity In instrumentsToImport
                args.Instrument = instrument
                ' Validation is off and the returned list is ignored; the count rises for each
                ' call that returns normally.
                SaveInstrument(args, False)
                result.ImportedInstrumentCount += 1
            Next
        End If

        Return result
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.RequiresDatabase)>
    Public Function IsInstrumentCodeValid(instrumentCode As String) As Boolean
        Return _instrumentDal.Value.IsInstrumentCodeValidERecordingInstrument(instrumentCode)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.RequiresDatabase)>
    Public Function IsInstrumentDocumentType(instrumentId As Integer) As Boolean
        Return _instrumentDal.Value.IsInstrumentDocumentType(instrumentId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.RequiresDatabase)>
    Public Sub UpdateDepartmentInstrumentFeeStructureId(ByVal departmentId As Integer, ByVal instrumentId As Integer, ByVal feeStructureId As Integer?)
        _instrumentDal.Value.UpdateDepartmentInstrumentFeeStructureId(departmentId, instrumentId, feeStructureId)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.RequiresDatabase)>
    Public Sub UpdateInstrumentTypeReportDefinition(ByVal instrumentTypeId As Integer, ByVal reportType As ReportTypes,
        ByVal reportDefinitionId As Integer?)
        _instrumentDal.Value.UpdateInstrumentTypeReportDefinition(instrumentTypeId, reportType, reportDefinitionId)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.RequiresDatabase)>
    Public Function DoesInstrumentHaveFeeItemsForDepartment(ByVal instrumentId As Integer, ByVal departmentId As Integer) As Boolean
        Return _instrumentDal.Value.DoesInstrumentHaveFeeItemsForDepartment(instrumentId, departmentId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.RequiresDatabase)>
    Public Function DoesInstrumentUseAutoBook(ByVal instrumentId As Integer) As Boolean
        Return _instrumentDal.Value.DoesInstrumentUseAutoBook(instrumentId)
    End Function

    ''' <summary>
    ''' With doValidation False nothing is checked here, and the returned list is always empty. With
    ''' validation on, any item at all, Warning or Critical, stops every write below and is
    ''' returned.
    ''' </summary>
    Public Function SaveInstrument(ByVal args As SaveInstrumentArgs, ByVal doValidation As Boolean) As List(Of ValidationItem)
        Dim validationResults As New List(Of ValidationItem)

        If doValidation Then
            validationResults = _ValidateInstrument(args)
        End If

        If Not validationResults.Any() Then
            ' Id 0 marks a new instrument, which is inserted with insertIdentity False. Removal
            ' lists are applied only to existing instruments, before UpdateInstrument writes the
            ' remaining fields.
            If args.Instrument.InstrumentId = 0 Then
                _instrumentDal.Value.AddInstrument(args.Instrument, False)
            Else
                'Do department instrument deletes
                For Each removedDepartmentInstrumentID As Integer In args.RemovedDepartmentInstruments
                    _instrumentDal.Value.DeleteDepartmentInstrument(removedDepartmentInstrumentID)
                Next

                'Do instrument group instrument deletes
                For Each removeInstrumentGroupInstrumentId As Integer In args.RemovedInstrumentGroups
                    _instrumentDal.Value.DeleteInstrumentGroupInstrument(removeInstrumentGroupInstrumentId)
                Next

                ' The report-definition, additional-report and PT-55 steps after this run for both
                ' new and existing instruments, and all of them key on
                ' args.Instrument.InstrumentId. When a CPL or business-registration tab is hidden,
                ' Nothing is passed instead of the chosen format, and GetValueOrDefault treats an
                ' unset tab flag as hidden.
                _instrumentDal.Value.UpdateInstrument(args.Instrument)
            End If
            'update Report Definition combo for CPL renewal form
            _instrumentDal.Value.UpdateInstrumentTypeReportDefinition(args.Instrument.InstrumentId,
                                                                      ReportTypes.CPLRenewal,
                                                                      If(args.Instrument.ShowCPLTab.GetValueOrDefault,
                                                                         args.CPLRenewalFormat,
                                                                         Nothing))

            'update Report Definition combo for Business registration form
            _instrumentDal.Value.UpdateInstrumentTypeReportDefinition(args.Instrument.InstrumentId,
                                                                      ReportTypes.BusinessRegistration,
                                                                      If(args.Instrument.ShowBusinessRegistrationTab.GetValueOrDefault,
                                                                         args.BusinessRegistrationFormFormat,
                                                                         Nothing))
            'update Report Definition combo for Business registration renewal form
            _instrumentDal.Value.UpdateInstrumentTypeReportDefinition(args.Instrument.InstrumentId,
                                                                      ReportTypes.BusinessRegistrationRenewalForm,
                                                                      If(args.Instrument.ShowBusinessRegistrationTab.GetValueOrDefault,
                                                                         args.BusinessRegistrationRenewalFormat,
                                                                         Nothing))


            'update Additional Report Types for Document
            _instrumentDal.Value.UpdateInstrumentAdditionalReportTypes(args.Instrument.InstrumentId, args.AdditionalDocumentReports)

            'update PT-55 deed type
            If args.PT55StateDeedType.HasValue AndAlso args.PT55StateDeedType.Value > 0 Then
                ' Only a positive deed type is written. For 0 or Nothing no call is made here, so
                ' any stored PT-55 association stays as it was.
                _instrumentDal.Value.UpdatePT55DeedType(args.Instrument.InstrumentId, args.PT55StateDeedType)
            End If
        End If

        Return validationResults
    End Function

    ''' <summary>
    ''' Saves a batch of grid rows, all or nothing at the validation stage. Every row is first
    ''' turned into SaveInstrumentArgs and, when doValidation is True, checked with
    ''' _ValidateInstrumentListItem. Only if no row produced any item are the rows saved one by one,
    ''' through SaveInstrument with its own validation off.
    ''' </summary>
    Public Function SaveInstrumentListItems(itemsToSave As List(Of InstrumentListItem), doValidation As Boolean) As List(Of ValidationItem)
        Dim validationIssues As New List(Of ValidationItem)

        'Pseudo-validation to determine if we should just bail
        Dim argsList As New List(Of SaveInstrumentArgs)
        For Each item In itemsToSave
            ' The three report formats come from the row, but SaveInstrument uses them only for
            ' tabs shown on the stored entity, since the row does not set ShowCPLTab or
            ' ShowBusinessRegistrationTab.
            Dim saveArgs As New SaveInstrumentArgs() With {
                .BusinessRegistrationFormFormat = item.BusinessRegistrationRenewalFormFormatId,
                .BusinessRegistrationRenewalFormat = item.BusinessRegistrationRenewalFormFormatId,
                .CPLRenewalFormat = item.ConcealedPistolLicenseRenewalFormatId
            }
            ' Starts from the stored entity so that fields the grid does not carry keep their
            ' saved values; the lines below assume the lookup returned an entity and overwrite
            ' only the listed fields.
            saveArgs.Instrument = GetInstrumentEntity(item.InstrumentID, False)
            saveArgs.Instrument.Active = item.Active
            saveArgs.Instrument.BookTypeId = If(item.BookTypeID = 0, 0, item.BookTypeID)
            ' The grid holds the inverse flag, so a receipt-only row becomes a non-document
            ' instrument and skips the document-type checks.
            saveArgs.Instrument.IsDocumentType = Not item.ReceiptItemOnly
            saveArgs.Instrument.Code = item.InstrumentCode
            saveArgs.Instrument.Party1 = item.GrantorLabel
            saveArgs.Instrument.Party2 = item.GranteeLabel
            saveArgs.Instrument.HasLabelsDefined = item.UseInstrumentsLabelDefinitions
            saveArgs.Instrument.DocLabel = item.PrimaryDocumentLabel
            saveArgs.Instrument.DocumentLabel2 = item.SecondaryDocumentLabel
            saveArgs.Instrument.FieldGroupId = If(item.CustomFieldGroupId = 0, 0, item.CustomFieldGroupId)
            saveArgs.Instrument.WorkflowSchemaId = If(item.WorkflowSchemaID = 0, 0, item.WorkflowSchemaID)
            saveArgs.Instrument.CanRelease = item.CanRelease
            saveArgs.Instrument.Restricted = item.RestrictFromPublic
            saveArgs.Instrument.ExportToiDoc = item.ExportToIDoc
            saveArgs.Instrument.eRecord = item.AllowInERecording
            saveArgs.Instrument.eRecordingSchemaId = If(item.ERecordingSchemaID = 0, 0, item.ERecordingSchemaID)

            ' Takes the codes of every other row in the batch, matched by InstrumentID, so rows
            ' that share an id are left out of each other's list.
            saveArgs.OtherInstrumentCodes = itemsToSave.
                Where(Function(innerItem) innerItem.InstrumentID <> item.InstrumentID).
                Select(Function(innerItem) innerItem.InstrumentCode).ToList()

            ' Only the deed type from the row reaches storage, and SaveInstrument writes it only
            ' when it is positive.
            saveArgs.IsPT55 = item.PT55Report
            saveArgs.PT55StateDeedType = item.PT55StateDeedTypeId

            argsList.Add(saveArgs)

            'validate this instrument if we're asked
            If doValidation Then
                ' Issues from all rows build up in one list, so a single bad row stops every row
                ' in the batch from being saved.
                validationIssues.AddRange(_ValidateInstrumentListItem(saveArgs))
            End If
        Next

        'See if we have any pre-validation errors
        If Not validationIssues.Any Then
            'Passed pre-validation so lets try to save
            For Each args In argsList
                SaveInstrument(args, doValidation:=False)
            Next
        End If

        Return validationIssues
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.RequiresDatabase)>
    Public Sub TruncateInstrumentsTable()
        _instrumentDal.Value.TruncateInstrumentsTable()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.RequiresDatabase)>
    Public Function GetPT55DeedTypesForComboBox(Optional includeBlankItem As Boolean = False) As List(Of StandardComboBoxItem)
        Dim deedTypes As New List(Of StandardComboBoxItem)
        deedTypes = _instrumentDal.Value.GetPT55DeedTypesForComboBox()
        If includeBlankItem Then
            ' A blank entry with value 0 goes first only on request; otherwise the list is
            ' returned exactly as the data-access object gave it.
            deedTypes.Insert(0, New StandardComboBoxItem(0, String.Empty))
        End If
        Return deedTypes
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.RequiresDatabase)>
    Public Function GetPT55DeedTypeForInstrument(instrumentId As Integer) As StateDeedTypeAssociationEntity
        Return _instrumentDal.Value.GetPT55DeedTypeForInstrument(instrumentId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.RequiresDatabase)>
    Public Function GetPT55DeedTypeIdForInstrument(instrumentId As Integer) As Integer
        Return _instrumentDal.Value.GetPT55DeedTypeIdForInstrument(instrumentId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.RequiresDatabase)>
    Public Sub UpdateInstrumentId(existingInstrumentId As Integer, newInstrumentId As Integer)
        _instrumentDal.Value.UpdateInstrumentId(existingInstrumentId, newInstrumentId)
    End Sub


End Class
