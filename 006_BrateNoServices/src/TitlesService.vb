' Exposes title, brand, lookup, protected-VIN, lien and title-number operations by forwarding
' almost every call unchanged to one lazily built TitlesProcessor. A second lazily built
' UtilitiesProcessor is used only to read per-user options for the title edit form's saved size
' and location. Both processors are built from the same connection string, fixed at construction,
' and neither exists until a member first needs it. A few members check their arguments first.
' Otherwise, results such as validation item lists are returned exactly as the processor produces
' them.
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Core
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Interfaces
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.InitializationInfo
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.Processors

Public Class TitlesService
    Private _titlesProcessor As Lazy(Of TitlesProcessor)
    Private _utilitiesProcessor As Lazy(Of UtilitiesProcessor)
    ''' <summary>
    ''' Starts as String.Empty so the parameterless constructor leaves a defined value. Both load
    ''' functions treat it like Nothing or whitespace and use the processors' parameterless
    ''' constructors.
    ''' </summary>
    Private ReadOnly _connectionString As String = String.Empty

#Region "Constructors"

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
    Public Sub New()
        _InitializeProcessors()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
    Public Sub New(connectionString As String)
        _connectionString = connectionString
        _InitializeProcessors()
    End Sub

#End Region

#Region "Private Methods"

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
    Private Sub _InitializeProcessors()
        ' Both Lazy instances use the default thread-safe mode, so each processor is created at
        ' most once per service, even under concurrent first access. A factory exception is cached
        ' and rethrown on every later Value read.
        _titlesProcessor = New Lazy(Of TitlesProcessor)(Function() _LoadMelriBexcessor())
        _utilitiesProcessor = New Lazy(Of UtilitiesProcessor)(Function() _LoadUtilitiesProcessor())
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
    Private Function _LoadMelriBexcessor() As TitlesProcessor
        ' A connection string of Nothing, empty or only whitespace, for example "  ", selects
        ' TitlesProcessor's parameterless constructor instead of passing the string on.
        If Not String.IsNullOrWhiteSpace(_connectionString) Then
            Return New TitlesProcessor(_connectionString)
        Else
            Return New TitlesProcessor()
        End If
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
    Private Function _LoadUtilitiesProcessor() As UtilitiesProcessor
        ' Same test on the same field as for the titles processor, so both processors always take
        ' the same constructor path.
        If Not String.IsNullOrWhiteSpace(_connectionString) Then
            Return New UtilitiesProcessor(_connectionString)
        Else
            Return New UtilitiesProcessor()
        End If
    End Function

#End Region

#Region "Brand"

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Sub ActivateBrands(ids As List(Of TitleBrandEntity), active As Boolean)
        ' The whole ids list and the single active flag are passed together in one call to the
        ' processor.
        _titlesProcessor.Value.ActivateBrands(ids, active)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function AddBrand(brand As TitleBrandEntity, Optional allowBlankName As Boolean = False) As List(Of ValidationItem)
        Return _titlesProcessor.Value.AddBrand(brand, allowBlankName)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function EditBrand(brand As TitleBrandEntity, Optional allowBlankName As Boolean = False) As List(Of ValidationItem)
        Return _titlesProcessor.Value.EditBrand(brand, allowBlankName)
    End Function

#End Region

#Region "Title Events"

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Sub AddEventLog(args As TitleEventLogArgs)
        _titlesProcessor.Value.AddEventLog(args)
    End Sub

#End Region

#Region "Title Models"

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Sub AddModel(newModel As TitleModelEntity)
        ' Returns nothing, so this service reports no validation list for a new model.
        _titlesProcessor.Value.AddModel(newModel)
    End Sub

#End Region

#Region "Title Types"

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Sub ActivateLookUps(ids As List(Of ITitleLookup), active As Boolean)
        _titlesProcessor.Value.ActivateLookUps(ids, active)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function AddLookup(lookup As ITitleLookup, Optional allowBlankName As Boolean = False) As List(Of ValidationItem)
        Return _titlesProcessor.Value.AddLookUp(lookup, allowBlankName)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function EditLookup(lookup As ITitleLookup, Optional allowBlankName As Boolean = False) As List(Of ValidationItem)
        Return _titlesProcessor.Value.EditLookup(lookup, allowBlankName)
    End Function

#End Region

#Region "VINs and Protected VINs"

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Sub AddProtectedVIN(VIN As ProtectedVinEntity, Optional allowBlankName As Boolean = False)
        _titlesProcessor.Value.AddProtectedVIN(VIN, allowBlankName)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Sub EditProtectedVIN(VIN As ProtectedVinEntity, Optional allowBlankName As Boolean = False)
        _titlesProcessor.Value.EditProtectedVIN(VIN, allowBlankName)
    End Sub

#End Region

#Region "Public Methods"

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function DoesTitleNumberExist(titleNumberToCheck As String, titleIdToIgnore As Integer) As Boolean
        Return _titlesProcessor.Value.DoesTitleNumberExist(titleNumberToCheck, titleIdToIgnore)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function ExportTitlesFile(criteria As TitlesExportCriteria) As List(Of String)
        Return _titlesProcessor.Value.ExportTitlesFile(criteria)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetBrandCodesForSelection(includeBlankFirstEntry As Boolean) As List(Of StandardComboBoxItem)
        ' includeBlankFirstEntry is forwarded unchanged, and the processor builds the combo box
        ' item list.
        Return _titlesProcessor.Value.GetBrandCodesForSelection(includeBlankFirstEntry)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetBrands() As List(Of TitleBrandEntity)
        Return _titlesProcessor.Value.GetBrands()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetDefaultBrandCodeId() As Integer?
        Return _titlesProcessor.Value.GetDefaultBrandCodeId()
    End Function

    ''' <summary>
    ''' Gets bodies for the title's search control.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetBodiesForSearchControl(criteria As TitlesSearchDropdownCriteria) As List(Of StringValueComboBoxItem)
        Return _titlesProcessor.Value.GetBodiesForSearchControl(criteria)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetLookups(lookupType As Type) As List(Of ITitleLookup)
        ' The Type argument is passed through unchanged and is the only input choosing which set
        ' of lookups the processor returns.
        Return _titlesProcessor.Value.GetLookups(lookupType)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetLiens(criteria As LienCriteria) As List(Of Lien)
        ' criteria is checked here before the processor is touched.
        Argument.IsNotNull(criteria, NameOf(criteria))
        Return _titlesProcessor.Value.GetLiens(criteria)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetMakesForSearchControl(criteria As TitlesSearchDropdownCriteria) As List(Of StringValueComboBoxItem)
        Return _titlesProcessor.Value.GetMakesForSearchControl(criteria)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetModelsForSearchControl(criteria As TitlesSearchDropdownCriteria) As List(Of StringValueComboBoxItem)
        Return _titlesProcessor.Value.GetModelsForSearchControl(criteria)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetModelByCode(modelCode As String) As TitleModelEntity
        Return _titlesProcessor.Value.GetModelByCode(modelCode)
    End Function

    Public Function GetModelByName(modelName As String) As TitleModelEntity
        ' Carries no coverage attribute, unlike GetModelByCode, but forwards the name unchanged in
        ' the same way.
        Return _titlesProcessor.Value.GetModelByName(modelName)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetNextTitleNumber(formatReturnValue As Boolean) As String
        Return _titlesProcessor.Value.GetNextTitleNumber(formatReturnValue)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetProtectedVINs() As List(Of ProtectedVinEntity)
        Return _titlesProcessor.Value.GetProtectedVINs()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetEventLogs(titleId As Integer) As List(Of TitleEventLogEntity)
        Return _titlesProcessor.Value.GetEventLogs(titleId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetTaxwiseTitle(titleNumber As String) As TaxwiseTitle
        Return _titlesProcessor.Value.GetTaxwiseTitle(titleNumber)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetTaxwiseTitles(titleNumbers As String()) As TaxwiseTitles
        Return _titlesProcessor.Value.GetTaxwiseTitles(titleNumbers)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetTaxwiseMatchingTitles(criteria As TaxWiseTitleCriteria) As List(Of TaxWiseSearchResultTitle)
        Return _titlesProcessor.Value.GetTaxwiseMatchingTitles(criteria)
    End Function

    Public Function UpdateTaxwiseSalesTaxNumber(titleNumber As String,
                                         salesTaxNumber As String) As Boolean
        Return _titlesProcessor.Value.UpdateTaxwiseSalesTaxNumber(titleNumber, salesTaxNumber)
    End Function

    ''' <summary>
    ''' Builds the title edit form's saved geometry for one user from four per-user option values.
    ''' Missing or unusable entries leave the matching properties of the new object at whatever
    ''' defaults TitleEditListFormSettingsInitializationInfo gives them.
    ''' </summary>
    Public Function GetTitleEditListFormSettingsInitializationInfo(userID As Integer) As TitleEditListFormSettingsInitializationInfo
        Dim initInfo As New TitleEditListFormSettingsInitializationInfo

        ' All four options are read on every call, before any is checked. This is the only member
        ' that reaches the utilities processor, so the first call here creates it.
        Dim height = _utilitiesProcessor.Value.GetOption(New OptionCriteria() With {.OptionKey = "titleEdit_grid_size_height", .UserId = userID})
        Dim width = _utilitiesProcessor.Value.GetOption(New OptionCriteria() With {.OptionKey = "titleEdit_grid_size_width", .UserId = userID})

        Dim coordinateX = _utilitiesProcessor.Value.GetOption(New OptionCriteria() With {.OptionKey = "titleEdit_grid_location_x", .UserId = userID})
        Dim coordinateY = _utilitiesProcessor.Value.GetOption(New OptionCriteria() With {.OptionKey = "titleEdit_grid_location_y", .UserId = userID})

        ' Size is applied only as a pair. With height "600" and width "wide", IsNumeric fails for
        ' the width and neither dimension is set, so the form never gets a half-restored size.
        ' CInt rounds a fractional value such as "812.6" to 813. A numeric value outside Integer
        ' range makes CInt throw an OverflowException.
        If IsNumeric(height) AndAlso IsNumeric(width) Then
            initInfo.FormSizeHeight = CInt(height)
            initInfo.FormSizeWidth = CInt(width)
        End If

        ' Location follows the same pair rule, independently of size, so a valid location is still
        ' applied when the size values are unusable.
        If IsNumeric(coordinateX) AndAlso IsNumeric(coordinateY) Then
            initInfo.FormLocationXCoordinate = CInt(coordinateX)
            initInfo.FormLocationYCoordinate = CInt(coordinateY)
        End If

        Return initInfo
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetTitlesWithUnreleasedLiensByDocumentID(documentId As Integer) As List(Of TitleLien)
        ' The check on documentId runs before the processor is touched.
        Argument.IsNumericAndGreaterThanZero(documentId, NameOf(documentId))
        Return _titlesProcessor.Value.GetTitlesWithUnreleasedLiensByDocumentID(documentId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetVINtelligenceInfo(titleID As Integer) As VINtelligenceVINValidationInfo
        Return _titlesProcessor.Value.GetVINtelligenceInfo(titleID)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function IsBrandCodeInUse(codeId As Integer) As Boolean
        Return _titlesProcessor.Value.IsBrandCodeInUse(codeId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function ReplaceLienTags(stringToFormat As String, lienHolder As String, lienAmount As Decimal, documentNumber As String, recordDate As Date, receivedDate As Date?) As String
        ' All six values, including a receivedDate that may be Nothing, go to the processor
        ' unchanged, and the tag substitution happens there.
        Return _titlesProcessor.Value.ReplaceLienTags(stringToFormat, lienHolder, lienAmount, documentNumber, recordDate, receivedDate)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Sub TerminateAndReleaseLiens(arguments As LienTerminationArguments)
        ' The argument object, its Liens and its TerminationDocumentId are checked in that order,
        ' all before the processor is called.
        Argument.IsNotNull(arguments, NameOf(arguments))
        Argument.IsNotNull(arguments.Liens, "criteria.Liens")
        Argument.IsNotNull(arguments.TerminationDocumentId, "criteria.TerminationDocumentId")
        _titlesProcessor.Value.TerminateAndReleaseLiens(arguments)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Sub UpdateVINReturnCode(titleID As Integer, returnCode As VINTelligenceReturnCodes)
        ' Only the titleID and the VINTelligenceReturnCodes value reach the processor.
        _titlesProcessor.Value.UpdateVINReturnCode(titleID, returnCode)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Sub UpdateTitleType(titleId As Integer, type As String)
        _titlesProcessor.Value.UpdateTitleType(titleId, type)
    End Sub

#End Region

End Class
