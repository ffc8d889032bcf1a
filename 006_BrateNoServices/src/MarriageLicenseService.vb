' Exposes marriage-license lookups and settings as a service, and forwards each call to one
' MarriageLicenseProcessor that is built lazily on first use. The processor setup follows the same
' connection-string rule as the other services: a blank string means the parameterless processor.
' Several lookup methods validate their criteria with Argument checks before touching .Value, so
' the processor is created only after those checks have run. One method combines two processor
' calls into an initialization object for the field-validation settings screen.
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Core
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Entities
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.InitializationInfo
Imports BrateNo.Processors

Public Class MarriageLicenseService
    'Lazy instantiation of Processors
    Private _marriageLicenseProcessor As Lazy(Of MarriageLicenseProcessor)
    ''' <summary>
    ''' Set only by the string constructor. Read once, when the lazy factory first runs.
    ''' </summary>
    Private ReadOnly _connectionString As String = String.Empty
#Region "Initialization"

    ''' <summary>Default constructor, for creating in tests or where stipulating _connectionString could cause a second connection to be created in a test.</summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MinimalLogic)>
    Public Sub New()
        _InitializeProcessors()
    End Sub

    ''' <summary>Constructor that stipulates the _connectionString.  Used in the UI.</summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MinimalLogic)>
    Public Sub New(connectionString As String)
        _connectionString = connectionString
        _InitializeProcessors()
    End Sub

    ''' <summary>Sets all processors which could be loaded but to lazy load so they aren't for every item (e.g. At class ctor level if used for lookup items in a credit card system)</summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MinimalLogic)>
    Private Sub _InitializeProcessors()
        ' The Lazy runs _LoadMarriageLicenseProcessor once per service instance. Every method
        ' below shares that instance.
        _marriageLicenseProcessor = New Lazy(Of MarriageLicenseProcessor)(Function() _LoadMarriageLicenseProcessor())
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MinimalLogic)>
    Private Function _LoadMarriageLicenseProcessor() As MarriageLicenseProcessor
        ' Nothing, empty or whitespace-only text selects the parameterless processor. For example,
        ' "  " behaves like the default constructor.
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New MarriageLicenseProcessor()
        End If
        Return New MarriageLicenseProcessor(_connectionString)
    End Function

#End Region
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetGenderEntities() As List(Of MarriageGenderEntity)
        Return _marriageLicenseProcessor.Value.GetGenderEntities()
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetMarriageFieldsForState(marriageState As MarriageStates, context As FieldValidationContexts) As List(Of Common.Entities.MarriageStateFieldEntity)
        Return _marriageLicenseProcessor.Value.GetMarriageFieldsForState(marriageState, context)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MinimalLogic)>
    Public Function GetMarriageFieldValidationSettingsInitializationInfo(marriageState As MarriageStates) As MarriageFieldValidationInitializationInfo
        Dim marriageFieldValidationInitializationInfo As New MarriageFieldValidationInitializationInfo()
        ' Field types and fields come from two separate processor calls made on the same processor
        ' instance.
        marriageFieldValidationInitializationInfo.MarriageFieldTypes = _marriageLicenseProcessor.Value.GetMarriageFieldTypes()
        ' Passing FieldValidationContexts.MarriageField here fixes the context.
        ' GetMarriageFieldsForState instead lets the caller choose it.
        marriageFieldValidationInitializationInfo.MarriageFields = _marriageLicenseProcessor.Value.GetMarriageFieldsForState(marriageState, FieldValidationContexts.MarriageField) 'Get just the marriage license fields
        Return marriageFieldValidationInitializationInfo
    End Function

    Public Function GetMarriageEndReasonEntity(criteria As MarriageEndReasonCriteria) As MarriageEndReasonEntity
        ' Selects which criteria value is checked. When the description is blank (Nothing, "" or
        ' spaces), EndReasonId goes to the numeric, greater-than-zero check.
        If String.IsNullOrWhiteSpace(criteria.EndReasonDescription) Then
            Argument.IsNumericAndGreaterThanZero(criteria.EndReasonId, "criteria.EndReasonId")
        Else
            ' Reached only when the description has text. The description check below therefore
            ' runs on a non-blank value, and EndReasonId is not checked on this path.
            If criteria.EndReasonId.HasValue = False Then
                Argument.IsNotNullOrWhiteSpace(criteria.EndReasonDescription, "criteria.EndReasonDescription")
            End If
        End If
        Return _marriageLicenseProcessor.Value.GetMarriageEndReasonEntity(criteria)
    End Function

    Public Function GetMarriageStateEntity(criteria As StateCriteria) As MarriageStateEntity
        ' Follows the same rule as GetMarriageEndReasonEntity. A blank StateAbbreviation sends
        ' StateId to the greater-than-zero check.
        If String.IsNullOrWhiteSpace(criteria.StateAbbreviation) Then
            Argument.IsNumericAndGreaterThanZero(criteria.StateId, "criteria.StateId")
        Else
            ' Reached only with non-blank StateAbbreviation text, so StateId is not checked on
            ' this branch.
            If criteria.StateId.HasValue = False Then
                Argument.IsNotNullOrWhiteSpace(criteria.StateAbbreviation, "criteria.StateAbbreviation")         'StateAbbreviation will actually contain either the state abbreviation (MN) or the state name (Minnesota)
            End If
        End If
        Return _marriageLicenseProcessor.Value.GetMarriageStateEntity(criteria)
    End Function
    Public Function GetMarriageRaceEntity(criteria As MarriageRaceCriteria) As MarriageRaceEntity
        ' Follows the same rule again. For example, RaceDescription "" and MarriageRaceId 5 sends
        ' 5 to the greater-than-zero check. A non-blank description skips the id check.
        If String.IsNullOrWhiteSpace(criteria.RaceDescription) Then
            Argument.IsNumericAndGreaterThanZero(criteria.MarriageRaceId, "criteria.MarriageRaceId")
        Else
            If criteria.MarriageRaceId.HasValue = False Then
                Argument.IsNotNullOrWhiteSpace(criteria.RaceDescription, "criteria.RaceDescription")
            End If
        End If
        Return _marriageLicenseProcessor.Value.GetMarriageRaceEntity(criteria)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MinimalLogic)>
    Public Function GetMarriageStateFromString(stateString As String) As MarriageStates
        ' The check runs before .Value is read, so the processor is first created only after the
        ' string has been checked.
        Argument.IsNotNullOrWhiteSpace(stateString, "stateString")
        Return _marriageLicenseProcessor.Value.GetMarriageStateFromString(stateString)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MinimalLogic)>
    Public Function GetMinimalMarriageInfo(licenseId As Integer) As MarriageInfoMinimal
        Argument.IsNotNullOrWhiteSpace(licenseId, "licenseId")
        Return _marriageLicenseProcessor.Value.GetMinimalMarriageInfo(licenseId)
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetRaces(onlyRacesWithExportValue As Boolean, includeInactive As Boolean) As List(Of MarriageRaceEntity)
        Return _marriageLicenseProcessor.Value.GetRaces(onlyRacesWithExportValue, includeInactive)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetRaceExportValue(raceID As Integer) As String
        Return _marriageLicenseProcessor.Value.GetRaceExportValue(raceID)
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetRecordedImageInfo(licenseId As Integer) As List(Of MarriageExportImageInfo)
        Return _marriageLicenseProcessor.Value.GetRecordedImageInfo(licenseId)
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function IsLicenseNumberUsed(licenseNumberToCheck As String, licenseIdToIgnore As Integer) As Boolean
        Argument.IsNotNullOrWhiteSpace(licenseNumberToCheck, "licenseNumberToCheck")                             'Check we have a value
        Return _marriageLicenseProcessor.Value.IsLicenseNumberUsed(licenseNumberToCheck, licenseIdToIgnore)
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function IsMasterControlNumberUsed(masterControlNumber As String) As Boolean
        ' The number is checked for blank text before the processor is touched.
        Argument.IsNotNullOrWhiteSpace(masterControlNumber, "masterControlNumber")
        Return _marriageLicenseProcessor.Value.IsMasterControlNumberUsed(masterControlNumber)
    End Function
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Sub UpdateMarriageLicenseSettings(marriageStateFieldEntities As List(Of Common.Entities.MarriageStateFieldEntity))
        ' The whole list is forwarded as given. No per-entity checks happen at this layer.
        _marriageLicenseProcessor.Value.UpdateMarriageLicenseSettings(marriageStateFieldEntities)
    End Sub

End Class
