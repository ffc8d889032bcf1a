' Business layer for eRequest forms, PDF field value option sets, rejection reasons, requests,
' documents and record searches, built over one lazily created ERequestDal. Most public methods
' hand their arguments straight to that DAL and return its result. The methods that delete forms
' or option sets, or save forms or option sets, first build a list of ValidationItem. They call
' the DAL only when that list is empty and always return it, so an empty list means the write went
' ahead. Saving a form also copies its PDF into an "eRequest Forms" folder under the resource_path
' option before the DAL write, and death searches encrypt the SSN criterion before querying.
Imports BrateNo.Common.Core
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Core.Classes
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Responses
Imports BrateNo.Common.POCO.Results
Imports BrateNo.DataAccess.DAL

Public Class ERequestProcessor

    ''' <summary>
    ''' Deferred so no DAL is built until a method first reads Value. It is built once and then
    ''' shared by every later call on this instance. The Lazy constructor used here defaults to
    ''' thread-safe single creation.
    ''' </summary>
    Private _eRequestDal As Lazy(Of ERequestDal)
    ''' <summary>
    ''' Stays Nothing when the parameterless constructor is used, which makes _LoadERequestDal build
    ''' the DAL's default constructor instead. It is also handed to OptionsDal in SaveERequestForm.
    ''' </summary>
    Private ReadOnly _connectionString As String

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.FrameworkLevelMethod)>
    Public Sub New()
        'Some code has to run in constructor or entire class would be dumbed down to a module
        _InitializeDals()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.FrameworkLevelMethod)>
    Public Sub New(connectionString As String)
        ' Must be set before _InitializeDals, because the lazy factory reads this field when the
        ' DAL is first built.
        _connectionString = connectionString
        'Some code has to run in constructor or entire class would be dumbed down to a module
        _InitializeDals()
    End Sub


    Public Function DeleteFormWithFields(eRequestFormId As Integer) As List(Of ValidationItem)
        ' A form that any eRequest has used produces a hard item here, and then nothing is
        ' deleted.
        Dim validationResults = _CanDeleteERequestForm(eRequestFormId)
        If Not validationResults.Any() Then
            ' Fields are removed along with the form in one DAL call, so the caller never deletes
            ' fields separately.
            _eRequestDal.Value.DeleteFormWithFields(eRequestFormId)
        End If
        Return validationResults
    End Function

    Public Function DeletePDFFieldValueOptionSet(pdfFieldValueOptionSetId As Integer) As List(Of ValidationItem)
        ' A set still attached to a PDF form yields an item and blocks the delete. Otherwise the
        ' list is empty and the DAL delete runs.
        Dim validationResults = _CanPDFFieldValueOptionSetBeDeleted(pdfFieldValueOptionSetId)
        If Not validationResults.Any() Then
            _eRequestDal.Value.DeletePDFFieldValueOptionSet(pdfFieldValueOptionSetId)
        End If
        Return validationResults
    End Function


    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleDataAccess)>
    Public Sub DeleteRejectionReason(rejectionReasonId As Integer)
        _eRequestDal.Value.DeleteRejectionReason(rejectionReasonId)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleDataAccess)>
    Public Function DoesERequestFieldValueOptionSetKeyExist(optionSetKeyToCheck As String, idToIgnore As Integer) As Boolean
        ' The id to ignore lets an existing set keep its own key without counting as a clash.
        ' _ValidateFieldValueOptionSet uses the same DAL check.
        Return _eRequestDal.Value.DoesERequestFieldValueOptionSetKeyExist(optionSetKeyToCheck, idToIgnore)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleDataAccess)>
    Public Function DoesERequestFormExist(eRequestFormId As Integer) As Boolean
        Return _eRequestDal.Value.DoesERequestFormExist(eRequestFormId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleDataAccess)>
    Public Function GetAuthorizedUserIds() As List(Of Integer)
        Return _eRequestDal.Value.GetAuthorizedUserIds()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleDataAccess)>
    Public Function GetERequestsForGrid(searchCriteria As ERequestsSearchCriteria) As List(Of ERequestGridItem)
        Return _eRequestDal.Value.GetERequestsForGrid(searchCriteria)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleDataAccess)>
    Public Function GetERequestTypeListing() As List(Of StringIntegerContainer)
        Return _eRequestDal.Value.GetERequestTypeListing()
    End Function

    Public Function GetERequestStatuses() As List(Of ERequestStatusEntity)
        Return _eRequestDal.Value.GetERequestStatuses()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleDataAccess)>
    Public Function GetOptionSetListing() As List(Of StringIntegerContainer)
        Return _eRequestDal.Value.GetOptionSetListing()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleDataAccess)>
    Public Function GetPendingeRequestTasks(optionSetId As Integer) As Integer
        Return _eRequestDal.Value.GetPendingeRequestTasks(optionSetId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleDataAccess)>
    Public Function GetMelriBexFieldsListing(eRequestType As ERequestType) As List(Of StringIntegerContainer)
        Return _eRequestDal.Value.GetMelriBexFieldsListing(eRequestType)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleDataAccess)>
    Public Function GetERequestDTO(requestId As Integer) As ERequestDTO
        Return _eRequestDal.Value.GetERequestDTO(requestId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleDataAccess)>
    Public Function GetERequestFormListing() As List(Of ERequestFormListItem)
        Return _eRequestDal.Value.GetERequestFormListing()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleDataAccess)>
    Public Function GetDataTypes() As List(Of DataTypeEntity)
        Return _eRequestDal.Value.GetDataTypes()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleDataAccess)>
    Public Function GetRejectionReasons() As List(Of ERequestRejectionReason)
        Return _eRequestDal.Value.GetRejectionReasons()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleDataAccess)>
    Public Function GetRecievedPackageCount() As Integer
        Return _eRequestDal.Value.GetRecievedPackageCount()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleDataAccess)>
    Public Sub SaveERequest(eRequestEntity As ERequestEntity)
        ' No validation is done here; the entity goes to the DAL as given.
        _eRequestDal.Value.SaveERequest(eRequestEntity)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleDataAccess)>
    Public Sub SaveERequestDocument(eRequestDocumentEntity As ERequestDocumentEntity)

        _eRequestDal.Value.SaveeRequestDocument(eRequestDocumentEntity)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleDataAccess)>
    Public Sub UpdateRequestDocumentFromUser(requestDocument As ERequestDocumentDTO)
        _eRequestDal.Value.UpdateRequestDocumentFromUser(requestDocument)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleDataAccess)>
    Public Sub UpdateRequestFromUser(request As ERequestDTO)
        _eRequestDal.Value.UpdateRequestFromUser(request)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleDataAccess)>
    Public Function SaveERequestForm(eRequestFormEntity As ERequestFormEntity) As List(Of ValidationItem)

        'Strip out any lingering blank fields
        If eRequestFormEntity.ERequestFormId = 0 Then
            'New forms can have blank fields stripped out. Existing forms cannot since they are de-linked from their doc type and won't come back properly.
            Dim blankFields = (From f In eRequestFormEntity.FormFields
                               Where String.IsNullOrWhiteSpace(f.DisplayText) AndAlso Not f.AutoLookup AndAlso If(f.MelriBexFieldId, 0) = 0 AndAlso If(f.ERequestFieldValueOptionSetId, 0) = 0
                               ).ToList

            ' The query is materialized with ToList first so rows can be removed from FormFields
            ' without changing the collection while it is being enumerated. A row is removed only
            ' when its display text is blank, AutoLookup is off, and both ids are Nothing or 0.
            For Each f In blankFields
                eRequestFormEntity.FormFields.Remove(f)

            Next
        End If

        ' Runs after stripping, so removed rows are never validated. On an existing form every row
        ' stays and is checked by the rules in _ValidateERequestForm.
        Dim validationResults = _ValidateERequestForm(eRequestFormEntity)

        ' When any item is returned, nothing is changed: ids are not normalized, no file is copied
        ' and no DAL call is made.
        If Not validationResults.Any() Then

            'Zeroes getting saved off
            For Each f In eRequestFormEntity.FormFields
                ' A value of 0 or less becomes Nothing, and Nothing stays Nothing because the
                ' comparison on a Nothing nullable is not True. For example, 0 is stored as
                ' Nothing and 7 stays 7.
                f.MelriBexFieldId = If(f.MelriBexFieldId > 0, f.MelriBexFieldId, Nothing)
                f.ERequestFieldValueOptionSetId = If(f.ERequestFieldValueOptionSetId > 0, f.ERequestFieldValueOptionSetId, Nothing)
            Next

            'Copy PDF at PDF Path to fillable PDF directory
            Dim optionDal As New OptionsDal(_connectionString)
            ' Trailing backslashes are trimmed before combining. For example, a resource_path of
            ' "R:\res\" and a PDFPath of "D:\in\x.pdf" give the folder "R:\res\eRequest Forms" and
            ' the target "R:\res\eRequest Forms\x.pdf".
            Dim resourcePath = optionDal.GetOptionValue(New OptionCriteria("resource_path")).TrimEnd("\"c)
            Dim eRequestFormPath = System.IO.Path.Combine(resourcePath, "eRequest Forms")
            ' Only the file name of the source is kept for the target. Two source PDFs with the
            ' same name in different folders therefore map to the same target file.
            Dim oldFileInfo As New System.IO.FileInfo(eRequestFormEntity.PDFPath)
            Dim newFilePath = System.IO.Path.Combine(eRequestFormPath, oldFileInfo.Name)

            ' The folder is created on first use, so File.Copy below never fails for a missing
            ' target directory.
            If Not System.IO.Directory.Exists(eRequestFormPath) Then
                System.IO.Directory.CreateDirectory(eRequestFormPath)
            End If

            ' If the path text already equals the target, for example when an already-copied form
            ' is saved again, the copy is skipped.
            If eRequestFormEntity.PDFPath <> newFilePath Then
                ' PDFPath is changed only after the copy succeeds. If the copy throws, the caller's
                ' entity still points at the original file.
                ' Overwrite is on, so any file of the same name already in the folder is replaced.
                System.IO.File.Copy(oldFileInfo.FullName, newFilePath, True)
                ' The entity is updated before the Add or Update below, so the stored form points
                ' at the copied file and not the original.
                eRequestFormEntity.PDFPath = newFilePath

            End If

            'Save 
            If eRequestFormEntity.ERequestFormId = 0 Then
                ' A form id of 0 marks a new form and is added; any other id updates the existing
                ' row.
                _eRequestDal.Value.AddERequestForm(eRequestFormEntity)
            Else
                _eRequestDal.Value.UpdateERequestForm(eRequestFormEntity)
            End If
        End If

        Return validationResults

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleDataAccess)>
    Public Function SaveFieldValueOptionSetWithFields(newOptionSet As ERequestFieldValueOptionSetEntity, newFields As List(Of ERequestPDFFieldValueOptionEntity)) As Integer?
        ' This goes straight to the DAL with no call to _ValidateFieldValueOptionSet. Callers must
        ' validate beforehand if they need it.
        Return _eRequestDal.Value.SaveFieldValueOptionSetWithFields(newOptionSet, newFields)
    End Function

    Public Function SaveFieldValueOptionSet(fieldValueOptionSet As ERequestFieldValueOptionSetEntity, doValidation As Boolean) As List(Of ValidationItem)
        Dim validationResults As List(Of ValidationItem) = New List(Of ValidationItem)

        ' When doValidation is False the list stays empty, so the save always goes ahead.
        If doValidation Then
            validationResults = _ValidateFieldValueOptionSet(fieldValueOptionSet)
        End If

        If Not validationResults.Any() Then
            ' Runs only when every validation check passed, or when validation was skipped.
            _eRequestDal.Value.SaveFieldValueOptionSet(fieldValueOptionSet)
        End If

        Return validationResults
    End Function

    Private Function _ValidateFieldValueOptionSet(fieldValueOptionSetEntity As ERequestFieldValueOptionSetEntity) As List(Of ValidationItem)
        Dim validationResults As New List(Of ValidationItem)

        ' The checks do not stop at the first failure. Every failing rule adds its own hard item,
        ' so the caller sees all problems at once.
        If String.IsNullOrWhiteSpace(fieldValueOptionSetEntity.Name) Then
            Dim item As New ValidationItem
            item.Message = """Name"" is required."
            item.Severity = ErrorSeverity.Hard
            validationResults.Add(item)
        End If

        If String.IsNullOrWhiteSpace(fieldValueOptionSetEntity.ERequestFieldValueOptionSetKey) Then
            Dim item As New ValidationItem
            item.Message = """Key"" is required."
            item.Severity = ErrorSeverity.Hard
            validationResults.Add(item)
        End If

        ' Only inner spaces are rejected because the key is trimmed first. For example, " ab "
        ' passes but "a b" fails.
        If Not String.IsNullOrWhiteSpace(fieldValueOptionSetEntity.ERequestFieldValueOptionSetKey) AndAlso fieldValueOptionSetEntity.ERequestFieldValueOptionSetKey.Trim.Contains(" ") Then
            Dim item As New ValidationItem
            item.Message = "PDF Field Value Option Set ""Key"" cannot have spaces."
            item.Severity = ErrorSeverity.Hard
            validationResults.Add(item)
        End If

        ' This runs even when the key is blank, and the set's own id is passed so an update does
        ' not clash with itself.
        Dim nameExists = _eRequestDal.Value.DoesERequestFieldValueOptionSetKeyExist(fieldValueOptionSetEntity.ERequestFieldValueOptionSetKey, fieldValueOptionSetEntity.ERequestFieldValueOptionSetId)
        If nameExists Then
            Dim item As New ValidationItem
            item.Message = "A PEF Field value option set already exists with this name. Please enter a different name."
            item.Severity = ErrorSeverity.Hard
            validationResults.Add(item)
        End If

        'blank Keys
        Dim BlankKeys = fieldValueOptionSetEntity.Options.Where(Function(o) String.IsNullOrWhiteSpace(o.Key) AndAlso Not String.IsNullOrWhiteSpace(o.Value)).ToList
        If BlankKeys.Any Then
            Dim item As New ValidationItem
            item.Message = "There are options with a blank value for the ""Key"" field. ""Key"" is required."
            item.Severity = ErrorSeverity.Hard
            validationResults.Add(item)
        End If

        'blank Values 
        Dim BlankValues = fieldValueOptionSetEntity.Options.Where(Function(o) Not String.IsNullOrWhiteSpace(o.Key) AndAlso String.IsNullOrWhiteSpace(o.Value)).ToList
        If BlankValues.Any Then
            Dim item As New ValidationItem
            item.Message = "There are options with no value for the ""Value"" field. ""Value"" is required."
            item.Severity = ErrorSeverity.Hard
            validationResults.Add(item)
        End If

        ' Keys are grouped after trimming, with Nothing treated as empty, and Skip(1).Any keeps
        ' groups of two or more. For example, "A" and " A " collide, while "a" and "A" do not. Two
        ' fully blank rows also fall into the "" group and are reported as duplicates.
        Dim duplicateKeys = (From o In fieldValueOptionSetEntity.Options
                             Group By TrimmedKey = If(o.Key, String.Empty).Trim Into Group
                             Where Group.Skip(1).Any
                             Select Group).SelectMany(Function(o) o.ToList) _
                              .ToList
        If duplicateKeys.Any Then
            Dim item As New ValidationItem
            item.Message = "There are options with duplicate values for the ""Key"" field. ""Key"" must be unique."
            item.Severity = ErrorSeverity.Hard
            validationResults.Add(item)
        End If

        'Duplicate Value
        Dim duplicateValues = (From o In fieldValueOptionSetEntity.Options
                               Group By TrimmedValue = If(o.Value, String.Empty).Trim Into Group
                               Where Group.Skip(1).Any
                               Select Group).SelectMany(Function(o) o.ToList) _
                              .ToList
        If duplicateValues.Any Then
            Dim item As New ValidationItem
            item.Message = "There are options with duplicate values for the ""Value"" field. ""Value"" must be unique."
            item.Severity = ErrorSeverity.Hard
            validationResults.Add(item)
        End If


        ' This is the per-option form of the set-key rule, trimmed first so only inner spaces
        ' count.
        Dim hasSpaceKeys = fieldValueOptionSetEntity.Options.Where(Function(o) Not String.IsNullOrWhiteSpace(o.Key) AndAlso o.Key.Trim.Contains(" ")).ToList

        If hasSpaceKeys.Any Then
            Dim item As New ValidationItem
            item.Message = "There are options that the ""Key"" field contains spaces. ""Key"" must not have spaces."
            item.Severity = ErrorSeverity.Hard
            validationResults.Add(item)
        End If

        Return validationResults
    End Function


    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleDataAccess)>
    Public Function GetERequestFormWithFields(eRequestFormId As Integer) As ERequestFormEntity
        Return _eRequestDal.Value.GetERequestFormWithFields(eRequestFormId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleDataAccess)>
    Public Function GetFieldValueOptions(fieldValueOptionSetId As Integer) As List(Of ERequestPDFFieldValueOptionEntity)
        Return _eRequestDal.Value.GetFieldValueOptions(fieldValueOptionSetId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleDataAccess)>
    Public Function GetFieldValueOptionSetGridItems() As List(Of ERequestFieldValueOptionSetListItem)
        Return _eRequestDal.Value.GetFieldValueOptionSetGridItems
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleDataAccess)>
    Public Function GetPDFFieldValueOptionSetWithItems(optionSetId As Integer) As ERequestFieldValueOptionSetEntity
        Return _eRequestDal.Value.GetPDFFieldValueOptionSetWithItems(optionSetId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleDataAccess)>
    Public Function GetPDFFieldValueOptionValue(fieldValueOptionSetId As Integer, optionKey As String) As String
        Return _eRequestDal.Value.GetPDFFieldValueOptionValue(fieldValueOptionSetId, optionKey)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleDataAccess)>
    Public Function GetFieldValueOptionSetName(fieldValueOptionSetId As Integer) As String
        Return _eRequestDal.Value.GetFieldValueOptionSetName(fieldValueOptionSetId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleDataAccess)>
    Public Function GetPdfField(pdfFieldId As Integer) As ERequestPDFFieldEntity
        Return _eRequestDal.Value.GetPdfField(pdfFieldId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleDataAccess)>
    Public Function PerformDeathCertificateAutoSearch(criteria As ERequestAutoSearchCriteria) As List(Of ERequestDocumentSearchDeathResult)
        Return _eRequestDal.Value.PerformDeathCertificateAutoSearch(criteria)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleDataAccess)>
    Public Function PerformMarriageAutoSearch(criteria As ERequestAutoSearchCriteria) As List(Of ERequestDocumentSearchMarriageResult)
        Return _eRequestDal.Value.PerformMarriageAutoSearch(criteria)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleDataAccess)>
    Public Function PerformBirthCertificateAutoSearch(criteria As ERequestAutoSearchCriteria) As List(Of ERequestDocumentSearchBirthResult)
        Return _eRequestDal.Value.PerformBirthCertificateAutoSearch(criteria)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleDataAccess)>
    Public Function PerformBirthSearch(criteria As ERequestBirthSearchCriteria) As List(Of ERequestDocumentSearchBirthResult)
        Return _eRequestDal.Value.PerformBirthSearch(criteria)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleDataAccess)>
    Public Function PerformDeathSearch(criteria As ERequestDeathSearchCriteria) As List(Of ERequestDocumentSearchDeathResult)
        ' The criteria object passed in is changed in place. After this call its SSN holds the
        ' encrypted, trimmed text rather than the input, and the DAL receives only that encrypted
        ' form.
        If Not String.IsNullOrWhiteSpace(criteria.SSN) Then
            Dim sec As New BrateNoSecUtil.Security()
            criteria.SSN = sec.Encrypt(criteria.SSN.Trim, "<SSN_ENCRYPTION_KEY>").Trim
        End If

        Return _eRequestDal.Value.PerformDeathSearch(criteria)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleDataAccess)>
    Public Function PerformMarriageSearch(criteria As eRequestMarriageSearchCriteria) As List(Of ERequestMarriageSearchResult)
        Return _eRequestDal.Value.PerformMarriageSearch(criteria)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleDataAccess)>
    Public Sub SetCertifyProcessedForERequestDocument(eRequestDocumentId As Integer)
        _eRequestDal.Value.SetCertifyProcessedForERequestDocument(eRequestDocumentId)
    End Sub

    Public Function UpdateRejectionReason(rejectionReason As ERequestRejectionReason) As UpdateERequestRejectionReasonResponse
        ' The DAL's response object is returned unchanged; no validation is done in this layer.
        Return _eRequestDal.Value.UpdateRejectionReason(rejectionReason)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.FrameworkLevelMethod)>
    Private Sub _InitializeDals()
        ' The lambda reads _connectionString at first use. Because that field is ReadOnly and set
        ' before this call, it always sees the constructor's value.
        _eRequestDal = New Lazy(Of ERequestDal)(Function() _LoadERequestDal())
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.FrameworkLevelMethod)>
    Private Function _LoadERequestDal() As ERequestDal
        ' Blank or whitespace-only text is treated the same as Nothing and gives the DAL's default
        ' constructor.
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New ERequestDal()
        Else
            Return New ERequestDal(_connectionString)
        End If
    End Function

    Private Function _ValidateERequestForm(eRequestFormEntity As ERequestFormEntity) As List(Of ValidationItem)
        Dim validationResults As New List(Of ValidationItem)

        ' A value of 0 on these id properties means nothing was selected, so each one produces its
        ' own message.
        If eRequestFormEntity.ERequestTypeId = 0 Then
            validationResults.Add(New ValidationItem("Please select an eRequest type for the form", True))
        End If

        If String.IsNullOrWhiteSpace(eRequestFormEntity.Name) Then
            validationResults.Add(New ValidationItem("Please enter a name for the form", True))
        End If

        If eRequestFormEntity.ReceiptDepartmentId = 0 Then
            validationResults.Add(New ValidationItem("Please select a recording department for the form", True))
        End If

        If eRequestFormEntity.ReceiptInstrumentId = 0 Then
            validationResults.Add(New ValidationItem("Please select a recording instrument for the form", True))
        End If

        ' This must pass before SaveERequestForm builds a FileInfo from PDFPath and copies it.
        If String.IsNullOrWhiteSpace(eRequestFormEntity.PDFPath) Then
            validationResults.Add(New ValidationItem("Please select a fillable PDF document", True))
        End If

        For Each field In eRequestFormEntity.FormFields
            ' A field is validated only when it has display text, a nonzero MelriBex field or
            ' a nonzero option set. A row with only AutoLookup set is not checked.
            If (Not String.IsNullOrWhiteSpace(field.DisplayText) OrElse (field.MelriBexFieldId IsNot Nothing AndAlso field.MelriBexFieldId <> 0) OrElse (field.ERequestFieldValueOptionSetId IsNot Nothing AndAlso field.ERequestFieldValueOptionSetId <> 0)) Then
                ' The message uses DisplayText while the later ones use FieldName, so each message
                ' names whichever text the row is known to have.
                If String.IsNullOrWhiteSpace(field.FieldName) Then
                    validationResults.Add(New ValidationItem(String.Format("Please select the corresponding PDF field for the {0} field", field.DisplayText), True))
                End If
                If String.IsNullOrWhiteSpace(field.DisplayText) Then
                    validationResults.Add(New ValidationItem(String.Format("Please enter the Display Text for the {0} field", field.FieldName), True))
                End If

                ' AutoLookup needs a MelriBex field to look up from. A Nothing or 0 id fails this
                ' check.
                If field.AutoLookup AndAlso (field.MelriBexFieldId Is Nothing OrElse field.MelriBexFieldId = 0) Then
                    validationResults.Add(New ValidationItem(String.Format("Please select the corresponding MelriBex Field to be used in the AutoLookup for the {0} field", field.FieldName), True))
                End If
                ' Each rule here is independent, so a single row can add several items. For
                ' example, a row with display text, no FieldName and DataTypeId 0 yields two.
                If field.DataTypeId = 0 Then
                    validationResults.Add(New ValidationItem(String.Format("Please select the Data Type for the {0} field", field.FieldName), True))
                End If
                ' The List data type requires an option set to be chosen.
                If field.DataTypeId = ERequestDataTypes.List AndAlso (field.ERequestFieldValueOptionSetId Is Nothing OrElse field.ERequestFieldValueOptionSetId = 0) Then
                    validationResults.Add(New ValidationItem(String.Format("Please select the option set for the {0} field (required for lists & radio groups)", field.FieldName), True))
                End If
            End If
        Next

        Return validationResults
    End Function

    Private Function _CanDeleteERequestForm(eRequestFormId As Integer) As List(Of ValidationItem)
        Dim validationResults As New List(Of ValidationItem)
        ' A form is deletable only when the DAL reports that no eRequest uses it. Any use at all
        ' blocks the delete.
        Dim canBeDeleted = Not _eRequestDal.Value.IsERequestFormUsedInAnyRequests(eRequestFormId)

        If Not canBeDeleted Then
            validationResults.Add(New ValidationItem(String.Format("Cannot delete eRequest form ID {0} because it has been used in at least 1 eRequest", eRequestFormId), ErrorSeverity.Hard))
        End If
        Return validationResults
    End Function

    Private Function _CanPDFFieldValueOptionSetBeDeleted(pdfFieldValueOptionSetId As Integer) As List(Of ValidationItem)
        Dim validationResults As New List(Of ValidationItem)
        ' The DAL's attachment check alone decides whether the set can be deleted; no other rule
        ' is applied.
        Dim cannotBeDeleted = _eRequestDal.Value.IsPDFFIeldValueOptionSetAttachedToPDF(pdfFieldValueOptionSetId)

        If cannotBeDeleted Then
            validationResults.Add(New ValidationItem(String.Format("Cannot delete eRequest PDF Field Value Option Set with ID: {0} because it is currently attached to an active eRequest PDF Form", pdfFieldValueOptionSetId), ErrorSeverity.Hard))
        End If

        Return validationResults
    End Function

End Class
