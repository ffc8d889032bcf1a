' Exposes the legal-description operations (cities, subdivisions, township/range/section records,
' document legals and sort correction) as one service object, and forwards almost every call to a
' single LegalsProcessor. The processor is not built in either constructor. _InitializeProcessors
' wraps _LoadLegalsProcessor in a Lazy, so the first method that reads .Value creates the
' processor and every later call reuses it. The connection string given to the constructor is the
' only state the service holds. It decides which processor constructor is used. Only the two
' initialization-info methods do more than forward a call: they combine processor results into one
' object for a screen.
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.InitializationInfo
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.Processors

''' <summary>Service class for handling legals</summary>
Public Class LegalsService
    'Lazy instantiation of Processors
    Private _legalsProcessor As Lazy(Of LegalsProcessor)
    ''' <summary>
    ''' Assigned only in the string constructor, and left as String.Empty otherwise. It is read when
    ''' the lazy factory first runs, not when the service is constructed.
    ''' </summary>
    Private ReadOnly _connectionString As String = String.Empty
#Region "Initialization"

    ''' <summary>Default constructor, for creating in tests or where stipulating _connectionString could cause a second connection to be created in a test.</summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MinimalLogic)>
    Public Sub New()
        ' Builds only the Lazy wrapper here. No processor or connection exists until a method
        ' reads _legalsProcessor.Value.
        _InitializeProcessors()
    End Sub

    ''' <summary>Constructor that stipulates the _connectionString.  Used in the UI.</summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MinimalLogic)>
    Public Sub New(connectionString As String)
        ' The factory reads this field only on first access to .Value. Because of that, the order
        ' of these two lines does not change which processor constructor is chosen.
        _connectionString = connectionString
        ' The lazy setup is shared with the parameterless constructor, so both paths create the
        ' processor in the same deferred way.
        _InitializeProcessors()
    End Sub

    ''' <summary>Sets all processors which could be loaded but to lazy load so they aren't for every item (e.g. At class ctor level if used for lookup items in a credit card system)</summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MinimalLogic)>
    Private Sub _InitializeProcessors()
        ' A Lazy built with only a factory uses the default thread-safe mode, so the factory runs
        ' at most once even under concurrent first calls. In that mode, an exception thrown by the
        ' factory is cached and rethrown on every later .Value access of this service instance.
        _legalsProcessor = New Lazy(Of LegalsProcessor)(Function() _LoadLegalsProcessor())
    End Sub

    ''' <summary>
    ''' This factory is called only by the Lazy above. It picks the processor constructor from the
    ''' stored connection string.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MinimalLogic)>
    Private Function _LoadLegalsProcessor() As LegalsProcessor
        ' Nothing, an empty string and whitespace-only text all count as no connection string. For
        ' example, New LegalsService("   ") ends up with the parameterless LegalsProcessor, the
        ' same as New LegalsService().
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New LegalsProcessor()
        End If
        ' Reached only when the text is non-blank. The string is passed on unchanged, without
        ' trimming.
        Return New LegalsProcessor(_connectionString)
    End Function

#End Region

    ''' <summary>
    ''' The first call to any method in this class creates the processor, so this pass-through can
    ''' be the point where construction cost is paid.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Sub AddCityEntity(cityEntity As CityEntity, Optional insertIdentity As Boolean = False)
        ' insertIdentity defaults to False when the caller omits it, and that value is forwarded
        ' as-is.
        _legalsProcessor.Value.AddCityEntity(cityEntity, insertIdentity)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Sub AddSubdivisionEntity(subdivisionEntity As SubdivisionEntity)
        _legalsProcessor.Value.AddSubdivisionEntity(subdivisionEntity)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Sub CreateTRSLookupFromData()
        _legalsProcessor.Value.CreateTRSLookupFromData()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function DeleteSubdivision(subdivisionID As Integer) As List(Of Common.Core.ValidationItem)
        Return _legalsProcessor.Value.DeleteSubdivision(subdivisionID)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function DeleteCity(cityEditItem As CityEditItem) As List(Of Common.Core.ValidationItem)
        Return _legalsProcessor.Value.DeleteCity(cityEditItem)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function DeleteTRS(trsId As Integer, formattedTownship As String, formattedRange As String, formattedSection As String, ignoreValidation As Boolean) As List(Of Common.Core.ValidationItem)
        Return _legalsProcessor.Value.DeleteTRS(trsId, formattedTownship, formattedRange, formattedSection, ignoreValidation)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function DoesSubdivisionAliasExist(aliasText As String, subdivisionId As Integer) As Boolean
        Return _legalsProcessor.Value.DoesSubdivisionAliasExist(aliasText, subdivisionId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetAllSubdivisionEntities() As List(Of SubdivisionEntity)
        Return _legalsProcessor.Value.GetAllSubdivisionEntities()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetAllSubdivisioIds() As List(Of Integer)
        Return _legalsProcessor.Value.GetAllSubdivisioIds()
    End Function
    ''' <summary>
    ''' The fully qualified framework attribute sits beside the imported custom attribute of the
    ''' same short name, so both exclusions apply to this method.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough), System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
    Public Function GetCitiesForDropdown(insertAdditionalItemFirst As Boolean, insertAdditionalItemFirstText As String) As List(Of StandardComboBoxItem)
        Return _legalsProcessor.Value.GetCitiesForDropdown(insertAdditionalItemFirst, insertAdditionalItemFirstText)
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetCityEntities(includeSubdivisions As Boolean) As List(Of CityEntity)
        Return _legalsProcessor.Value.GetCityEntities(includeSubdivisions)
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetSubdivision(subdivisionId As Integer) As SubdivisionEntity
        Return _legalsProcessor.Value.GetSubdivision(subdivisionId)
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetSurveyNamesForDropDown() As List(Of String)
        Return _legalsProcessor.Value.GetSurveyNamesForDropDown()
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetDocumentLegals(documentId As Long) As List(Of Legal)
        Return _legalsProcessor.Value.GetDocumentLegals(documentId)
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function CorrectLegalSorts(startingDocumentId As Long, endingDocumentId As Long) As Integer
        Return _legalsProcessor.Value.CorrectLegalSorts(startingDocumentId, endingDocumentId)
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetCityId(cityName As String) As Integer
        Return _legalsProcessor.Value.GetCityId(cityName)
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetCityListingInitializatinInfo() As CityListingInitializationInfo
        ' Builds a fresh info object on each call. Only Cities is filled, from the processor's
        ' city grid items.
        Dim cityListingInitializationInfo As New CityListingInitializationInfo()
        cityListingInitializationInfo.Cities = _legalsProcessor.Value.GetCityGridItems()
        Return cityListingInitializationInfo
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetLegalsByDocumentId(criteria As LegalsCriteria) As List(Of Legal)
        Return _legalsProcessor.Value.GetLegalsByDocumentId(criteria)
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetSubdivisionCount() As Integer
        Return _legalsProcessor.Value.GetSubdivisionCount()
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetSubdivisionId(subdivisionName As String, Optional ignoreApostraphes As Boolean = False) As Integer?
        Return _legalsProcessor.Value.GetSubdivisionId(subdivisionName, ignoreApostraphes)
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetSubdivisionIDByCityAndName(cityId As Integer, subdivisionName As String) As Integer
        Return _legalsProcessor.Value.GetSubdivisionIDByCityAndName(cityId, subdivisionName)
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetSubdivisionGridItems(cityId As Integer?) As List(Of SubdivisionEditItem)
        Return _legalsProcessor.Value.GetSubdivisionGridItems(cityId)
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough), System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
    Public Function GetSubdivisionsForDropdown(cityId As Long?, insertInitialItem As Boolean, initialItemText As String) As List(Of StandardComboBoxItem)
        Return _legalsProcessor.Value.GetSubdivisionsForDropdown(cityId, insertInitialItem, initialItemText)
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetSubdivisionIdByCode(fieldValue As String) As Integer?
        Return _legalsProcessor.Value.GetSubdivisionIdByCode(fieldValue)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetSubdivisionListingInitializationInfo() As SubdivisionListingInitializationInfo
        ' Like GetCityListingInitializatinInfo, it wraps one processor list in a new info object
        ' on each call.
        Dim initInfo As New SubdivisionListingInitializationInfo()
        ' Passes Nothing as cityId, the same value a caller of GetSubdivisionGridItems would pass
        ' to give no city.
        initInfo.Subdivisions = _legalsProcessor.Value.GetSubdivisionGridItems(Nothing)
        Return initInfo
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MinimalLogic)>
    Public Function GetTRSInitializationInfo(criteria As TRSCriteria) As TRSManagementInitializationInfo
        Dim trsInitializationInfo As New TRSManagementInitializationInfo
        ' Overwrites the flag on the caller's own criteria object, so the caller sees False
        ' afterwards. It is set before GetTRSGridItems, so the grid query below receives False
        ' regardless of what the caller asked for.
        criteria.UseSectionTownshipRangeOrder = False
        ' Copies the forced value into the result, so the screen receives the order actually used
        ' for the grid.
        trsInitializationInfo.UseSectionTownshipRangeOrder = criteria.UseSectionTownshipRangeOrder
        trsInitializationInfo.GridItems = _legalsProcessor.Value.GetTRSGridItems(criteria)
        ' The township list is narrowed by the range filter and the range list by the township
        ' filter, so each dropdown reflects the other's current selection. True asks for the
        ' initial blank entry, matching includeInitialBlankEntry in GetTownshipsForDropdown.
        trsInitializationInfo.TownshipsList = _legalsProcessor.Value.GetTownshipsForDropdown(True, criteria.RangeFilter)
        ' Uses the same criteria object after the flag change. Only TownshipFilter matters for
        ' this call.
        trsInitializationInfo.RangeList = _legalsProcessor.Value.GetRangesForDropdown(True, criteria.TownshipFilter)
        Return trsInitializationInfo
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetTownshipsForDropdown(includeInitialBlankEntry As Boolean, rangeFilter As String) As List(Of StandardComboBoxItem)
        Return _legalsProcessor.Value.GetTownshipsForDropdown(includeInitialBlankEntry, rangeFilter)
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetTRSGridItems(criteria As TRSCriteria) As List(Of TRSGridItem)
        Return _legalsProcessor.Value.GetTRSGridItems(criteria)
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function ReturnTRSGridTownshipOrRangeSort(initialSortString As String) As String
        Return _legalsProcessor.Value.ReturnTRSGridTownshipOrRangeSort(initialSortString)
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function ReturnTRSGridSectionSort(initialSortString As String) As String
        Return _legalsProcessor.Value.ReturnTRSGridSectionSort(initialSortString)
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Sub LogSubdivisionNameChange(subdivisionChangeArgs As SubdivisionNameChangeArgs)
        _legalsProcessor.Value.LogSubdivisionNameChange(subdivisionChangeArgs)
    End Sub
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function ReturnTRSGridFraction(initialValue As String) As String
        Return _legalsProcessor.Value.ReturnTRSGridFraction(initialValue)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function SaveCity(cityEditItem As CityEditItem, ignoreValidation As Boolean, userID As Integer, workstation As String) As List(Of Common.Core.ValidationItem)
        Return _legalsProcessor.Value.SaveCity(cityEditItem, ignoreValidation, userID, workstation)
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function SaveSubdivision(subdivisionEditItem As SubdivisionEditItem, ignoreValidation As Boolean) As List(Of Common.Core.ValidationItem)
        Return _legalsProcessor.Value.SaveSubdivision(subdivisionEditItem, ignoreValidation)
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Sub SaveTRS(townshipRangeSectionEntity As TownshipRangeSectionEntity)
        _legalsProcessor.Value.SaveTRS(townshipRangeSectionEntity)
    End Sub
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Sub TruncateSubdivisionsTable()
        _legalsProcessor.Value.TruncateSubdivisionsTable()
    End Sub
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function TruncateNotes(notes As String) As String
        Return _legalsProcessor.Value.TruncateNotes(notes)
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Sub UpdateSubdivisionCityAndSubdivisionIds(originalSubdivisionId As Integer, newSubdivisionId As Integer, newCityId As Integer)
        ' All three IDs are forwarded in the order given. Swapping originalSubdivisionId and
        ' newSubdivisionId at a call site would reverse the update.
        _legalsProcessor.Value.UpdateSubdivisionCityAndSubdivisionIds(originalSubdivisionId, newSubdivisionId, newCityId)
    End Sub
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough), System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
    Public Sub UpdateSubdivisionId(existyingId As Integer, newID As Integer)
        _legalsProcessor.Value.UpdateSubdivisionId(existyingId, newID)
    End Sub

End Class
