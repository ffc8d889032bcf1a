' Exposes eRequest operations (forms, PDF field option sets, rejection reasons, searches and
' saves) as a thin layer over an ERequestProcessor. Most public methods pass their arguments to
' that processor and return its result unchanged. Both constructors only store the optional
' connection string and wrap the two processors in Lazy factories, so no processor is built until
' a method first reads .Value. The one method with its own logic reads four per-user option
' strings through UtilitiesProcessor and turns them into a FormInitializationInfo. A processor
' gets the connection string when one was given and it is not blank; otherwise its parameterless
' constructor is used.
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Results
Imports BrateNo.Common.POCO.InitializationInfo
Imports BrateNo.Common.Enums
Imports BrateNo.Processors
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.POCO.Responses
Imports BrateNo.Common.Core

Public Class ERequestService

#Region "Fields"

    ''' <summary>
    ''' Created by _LoadERequestProcessor on the first read of .Value. Lazy's default thread-safety
    ''' mode means that concurrent first calls still build a single instance.
    ''' </summary>
    Private _eRequestProcessor As Lazy(Of ERequestProcessor)
    ''' <summary>
    ''' Read only by GetERequestEditListFormSettingsInitializationInfo, so a caller that never asks
    ''' for form settings never constructs a UtilitiesProcessor.
    ''' </summary>
    Private _utilitiesProcessor As Lazy(Of UtilitiesProcessor)

    ''' <summary>
    ''' Stays Nothing after the parameterless constructor. Both loaders treat Nothing, empty and
    ''' whitespace alike and fall back to the processors' default constructors.
    ''' </summary>
    Private ReadOnly _connectionString As String

#End Region

#Region "Constructor (Overloads)"

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Public Sub New()
        ' Only sets up the Lazy wrappers and touches no data store, so any connection error
        ' appears at the first method call rather than at construction.
        _InitializeProcessors()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Public Sub New(ByVal connectionString As String)
        ' The Lazy factories read this field only when first evaluated, which happens after the
        ' constructor has finished, so they see the stored value.
        _connectionString = connectionString
        _InitializeProcessors()
    End Sub

#End Region

#Region "Public Methods"

    ''' <summary>
    ''' Like most public methods below, this hands its argument straight to the processor. The first
    ''' call to any of them creates the ERequestProcessor.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Processor)>
    Public Function DeleteFormWithFields(eRequestFormId As Integer) As List(Of ValidationItem)
        Return _eRequestProcessor.Value.DeleteFormWithFields(eRequestFormId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Processor)>
    Public Function DeletePDFFieldValueOptionSet(pdfFieldValueOptionSetId As Integer) As List(Of ValidationItem)
        Return _eRequestProcessor.Value.DeletePDFFieldValueOptionSet(pdfFieldValueOptionSetId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Processor)>
    Public Sub DeleteRejectionReason(rejectionReasonId As Integer)
        _eRequestProcessor.Value.DeleteRejectionReason(rejectionReasonId)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Processor)>
    Public Function DoesERequestFieldValueOptionSetKeyExist(optionSetKeyToCheck As String, idToIgnore As Integer) As Boolean
        Return _eRequestProcessor.Value.DoesERequestFieldValueOptionSetKeyExist(optionSetKeyToCheck, idToIgnore)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Processor)>
    Public Function DoesERequestFormExist(eRequestFormId As Integer) As Boolean
        Return _eRequestProcessor.Value.DoesERequestFormExist(eRequestFormId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Processor)>
    Public Function GetAuthorizedUserIds() As List(Of Integer)
        Return _eRequestProcessor.Value.GetAuthorizedUserIds()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Processor)>
    Public Function GetERequestsForGrid(searchCriteria As ERequestsSearchCriteria) As List(Of ERequestGridItem)
        Return _eRequestProcessor.Value.GetERequestsForGrid(searchCriteria)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Processor)>
    Public Function GetERequestStatuses() As List(Of ERequestStatusEntity)
        Return _eRequestProcessor.Value.GetERequestStatuses()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Processor)>
    Public Function GetERequestTypeListing() As List(Of StringIntegerContainer)
        Return _eRequestProcessor.Value.GetERequestTypeListing()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Processor)>
    Public Function GetDataTypes() As List(Of DataTypeEntity)
        Return _eRequestProcessor.Value.GetDataTypes()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Processor)>
    Public Function GetOptionSetListing() As List(Of StringIntegerContainer)
        Return _eRequestProcessor.Value.GetOptionSetListing()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Processor)>
    Public Function GetPendingeRequestTasks(optionSetId As Integer) As Integer
        Return _eRequestProcessor.Value.GetPendingeRequestTasks(optionSetId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Processor)>
    Public Function GetPDFFieldValueOptionSetWithItems(optionSetId As Integer) As ERequestFieldValueOptionSetEntity
        Return _eRequestProcessor.Value.GetPDFFieldValueOptionSetWithItems(optionSetId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Processor)>
    Public Function GetPDFFieldValueOptionValue(fieldValueOptionSetId As Integer, optionKey As String) As String
        Return _eRequestProcessor.Value.GetPDFFieldValueOptionValue(fieldValueOptionSetId, optionKey)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Processor)>
    Public Function GetRecievedPackageCount() As Integer
        Return _eRequestProcessor.Value.GetRecievedPackageCount()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Processor)>
    Public Function GetMelriBexFieldsListing(eRequestType As ERequestType) As List(Of StringIntegerContainer)
        Return _eRequestProcessor.Value.GetMelriBexFieldsListing(eRequestType)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Processor)>
    Public Function GetERequestDTO(requestId As Integer) As ERequestDTO
        Return _eRequestProcessor.Value.GetERequestDTO(requestId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Processor)>
    Public Function GetERequestFormListing() As List(Of ERequestFormListItem)
        Return _eRequestProcessor.Value.GetERequestFormListing()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Processor)>
    Public Function GetRejectionReasons() As List(Of ERequestRejectionReason)
        Return _eRequestProcessor.Value.GetRejectionReasons()
    End Function

    ''' <summary>
    ''' Builds window settings for the eRequest edit list from four per-user option values fetched
    ''' by key. Any pair that is missing or not numeric leaves its properties at whatever
    ''' FormInitializationInfo defaults to.
    ''' </summary>
    Public Function GetERequestEditListFormSettingsInitializationInfo(userID As Integer) As FormInitializationInfo
        Dim retInfo As New FormInitializationInfo()
        ' Each GetOption call makes its own lookup with a fresh OptionCriteria. The four reads are
        ' independent, so their order does not matter.
        Dim formHeight As String = _utilitiesProcessor.Value.GetOption(New OptionCriteria() With {
                                                                               .OptionKey = "eRequestEdit_grid_size_height",
                                                                               .UserId = userID
                                                                           })
        Dim formWidth As String = _utilitiesProcessor.Value.GetOption(New OptionCriteria() With {
                                                                               .OptionKey = "eRequestEdit_grid_size_width",
                                                                               .UserId = userID
                                                                           })
        Dim lastLocationX As String = _utilitiesProcessor.Value.GetOption(New OptionCriteria() With {
                                                                               .OptionKey = "eRequestEdit_grid_location_x",
                                                                               .UserId = userID
                                                                           })
        Dim lastLocationY As String = _utilitiesProcessor.Value.GetOption(New OptionCriteria() With {
                                                                               .OptionKey = "eRequestEdit_grid_location_y",
                                                                               .UserId = userID
                                                                           })
        ' Height and width are applied only as a pair. If either is not numeric, neither is set,
        ' so a half-stored size never yields a mismatched window. For example, height "600" with
        ' width "" leaves both unset, because IsNumeric("") is False.
        If IsNumeric(formHeight) AndAlso IsNumeric(formWidth) Then
            ' CInt uses banker's rounding rather than truncation, so a stored "600.5" becomes 600
            ' and "601.5" becomes 602. A numeric string beyond Integer range passes IsNumeric but
            ' makes CInt throw OverflowException.
            retInfo.FormSizeHeight = CInt(formHeight)
            retInfo.FormSizeWidth = CInt(formWidth)
        End If

        ' Location follows the same pair rule, independently of size, so a saved position is
        ' restored even when the size values are unusable.
        If IsNumeric(lastLocationX) AndAlso IsNumeric(lastLocationY) Then
            retInfo.FormLocationXCoordinate = CInt(lastLocationX)
            retInfo.FormLocationYCoordinate = CInt(lastLocationY)
        End If

        Return retInfo
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Processor)>
    Public Sub SaveERequest(eRequestEntity As ERequestEntity)
        _eRequestProcessor.Value.SaveERequest(eRequestEntity)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Processor)>
    Public Sub SaveERequestDocument(eRequestDocumentEntity As ERequestDocumentEntity)
        _eRequestProcessor.Value.SaveERequestDocument(eRequestDocumentEntity)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Processor)>
    Public Function SaveERequestForm(eRequestFormEntity As ERequestFormEntity) As List(Of ValidationItem)
        Return _eRequestProcessor.Value.SaveERequestForm(eRequestFormEntity)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Processor)>
    Public Function SaveFieldValueOptionSet(fieldValueOptionSet As ERequestFieldValueOptionSetEntity, doValidation As Boolean) As List(Of ValidationItem)
        ' doValidation is forwarded as given, and the processor decides what skipping validation
        ' means.
        Return _eRequestProcessor.Value.SaveFieldValueOptionSet(fieldValueOptionSet, doValidation)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Processor)>
    Public Function SaveFieldValueOptionSetWithFields(newOptionSet As ERequestFieldValueOptionSetEntity, newFields As List(Of ERequestPDFFieldValueOptionEntity)) As Integer?
        ' The nullable Integer comes back from the processor unchanged, and the service adds no
        ' handling for a Nothing result.
        Return _eRequestProcessor.Value.SaveFieldValueOptionSetWithFields(newOptionSet, newFields)
    End Function

    Public Function UpdateRejectionReason(rejectionReason As ERequestRejectionReason) As UpdateERequestRejectionReasonResponse
        Return _eRequestProcessor.Value.UpdateRejectionReason(rejectionReason)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Processor)>
    Public Sub UpdateRequestDocumentFromUser(requestDocument As ERequestDocumentDTO)
        _eRequestProcessor.Value.UpdateRequestDocumentFromUser(requestDocument)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Processor)>
    Public Sub UpdateRequestFromUser(request As ERequestDTO)
        _eRequestProcessor.Value.UpdateRequestFromUser(request)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Processor)>
    Public Function GetERequestFormWithFields(eRequestFormId As Integer) As ERequestFormEntity
        Return _eRequestProcessor.Value.GetERequestFormWithFields(eRequestFormId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Processor)>
    Public Function GetFieldValueOptions(optionSetId As Integer) As List(Of ERequestPDFFieldValueOptionEntity)
        Return _eRequestProcessor.Value.GetFieldValueOptions(optionSetId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Processor)>
    Public Function GetFieldValueOptionSetName(fieldValueOptionSetId As Integer) As String
        Return _eRequestProcessor.Value.GetFieldValueOptionSetName(fieldValueOptionSetId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Processor)>
    Public Function GetFieldValueOptionSetListing() As List(Of ERequestFieldValueOptionSetListItem)
        ' The public name differs from the processor call: this listing maps to
        ' GetFieldValueOptionSetGridItems.
        Return _eRequestProcessor.Value.GetFieldValueOptionSetGridItems()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Processor)>
    Public Function GetPdfField(pdfFieldId As Integer) As ERequestPDFFieldEntity
        Return _eRequestProcessor.Value.GetPdfField(pdfFieldId)
    End Function

    ''' <summary>
    ''' The three auto-searches share one ERequestAutoSearchCriteria type but return marriage-,
    ''' birth- or death-specific results. The birth and death variants return the same result types
    ''' as PerformBirthSearch and PerformDeathSearch.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Processor)>
    Public Function PerformMarriageAutoSearch(criteria As ERequestAutoSearchCriteria) As List(Of ERequestDocumentSearchMarriageResult)
        Return _eRequestProcessor.Value.PerformMarriageAutoSearch(criteria)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Processor)>
    Public Function PerformBirthCertificateAutoSearch(criteria As ERequestAutoSearchCriteria) As List(Of ERequestDocumentSearchBirthResult)
        Return _eRequestProcessor.Value.PerformBirthCertificateAutoSearch(criteria)
    End Function

    Public Function PerformDeathCertificateAutoSearch(criteria As ERequestAutoSearchCriteria) As List(Of ERequestDocumentSearchDeathResult)
        Return _eRequestProcessor.Value.PerformDeathCertificateAutoSearch(criteria)
    End Function

    ''' <summary>
    ''' Each manual search takes its own record-specific criteria type. Marriage returns
    ''' ERequestMarriageSearchResult, not the ERequestDocumentSearchMarriageResult used by the
    ''' auto-search.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Processor)>
    Public Function PerformMarriageSearch(criteria As eRequestMarriageSearchCriteria) As List(Of ERequestMarriageSearchResult)
        Return _eRequestProcessor.Value.PerformMarriageSearch(criteria)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Processor)>
    Public Function PerformBirthSearch(criteria As ERequestBirthSearchCriteria) As List(Of ERequestDocumentSearchBirthResult)
        Return _eRequestProcessor.Value.PerformBirthSearch(criteria)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Processor)>
    Public Function PerformDeathSearch(criteria As ERequestDeathSearchCriteria) As List(Of ERequestDocumentSearchDeathResult)
        Return _eRequestProcessor.Value.PerformDeathSearch(criteria)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Processor)>
    Public Sub SetCertifyProcessedForERequestDocument(tokenString As String, eRequestDocumentId As Integer)
        _eRequestProcessor.Value.SetCertifyProcessedForERequestDocument(eRequestDocumentId)
    End Sub

#End Region

#Region "Private Methods"

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Private Sub _InitializeProcessors()
        ' Keeping each processor in its own Lazy means a caller that uses only one processor never
        ' constructs the other.
        _eRequestProcessor = New Lazy(Of ERequestProcessor)(Function() _LoadERequestProcessor())
        _utilitiesProcessor = New Lazy(Of UtilitiesProcessor)(Function() _LoadUtilitiesProcessor())
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Private Function _LoadERequestProcessor() As ERequestProcessor
        Dim processor As ERequestProcessor

        ' Because of IsNullOrWhiteSpace, a connection string of Nothing, "" or spaces selects the
        ' parameterless constructor, so passing a blank string behaves exactly like calling New().
        If String.IsNullOrWhiteSpace(_connectionString) Then
            processor = New ERequestProcessor()
        Else
            processor = New ERequestProcessor(_connectionString)
        End If

        Return processor
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Private Function _LoadUtilitiesProcessor() As UtilitiesProcessor
        Dim processor As UtilitiesProcessor

        If String.IsNullOrWhiteSpace(_connectionString) Then
            processor = New UtilitiesProcessor()
        Else
            processor = New UtilitiesProcessor(_connectionString)
        End If

        Return processor
    End Function

#End Region

End Class
