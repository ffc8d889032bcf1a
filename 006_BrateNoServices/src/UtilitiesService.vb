' Exposes a broad set of utility operations (options, zip codes, export profiles, encryption, page
' ranges, licensing, database migrations) by forwarding each call to a UtilitiesProcessor. A few
' calls also use a SecurityProcessor. Both processors sit behind Lazy wrappers, so neither is
' built until a method first touches its Value, and each is then built from the connection string
' given to the constructor, or with its parameterless constructor when none was given. Most
' methods pass their arguments straight through, some run Argument guard calls first, and
' GetStartPageInitializationInfo combines several option reads and two authorization checks into
' one result with fallback values. A constructor must have run _InitializeProcessors before any
' wrapper is called, because every wrapper dereferences the Lazy fields.
Imports BrateNo.Common
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Core
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.Common.POCO.InitializationInfo
Imports BrateNo.Processors

''' <summary>
''' The only state is the two lazy processors and the read-only connection string, so each wrapper's
''' result comes entirely from the processor it forwards to.
''' </summary>
Public Class UtilitiesService
    ''' <summary>
    ''' Lazy(Of T) built with a factory delegate is thread-safe by default in .NET, so concurrent
    ''' first calls still produce a single UtilitiesProcessor for this service instance, and every
    ''' later call reuses it.
    ''' </summary>
    Private _utilitiesProcessor As Lazy(Of UtilitiesProcessor)
    ''' <summary>
    ''' Only GetStartPageInitializationInfo reads this field, so a SecurityProcessor is created only
    ''' if that method is called.
    ''' </summary>
    Private _securityProcessor As Lazy(Of SecurityProcessor)
    ''' <summary>
    ''' Stays empty when the parameterless constructor is used, and the loaders treat empty or
    ''' whitespace as "no connection string" and fall back to the processors' parameterless
    ''' constructors.
    ''' </summary>
    Private ReadOnly _connectionString As String = String.Empty

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CTOR)>
    Sub New()
        ' Nothing else assigns the Lazy fields, so skipping this call would leave them Nothing and
        ' every wrapper would fail with a NullReferenceException on .Value.
        _InitializeProcessors()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CTOR)>
    Sub New(connectionString As String)
        ' ReadOnly fields can only be assigned in a constructor. The value is not read until a
        ' processor is first needed, and a whitespace-only string is treated the same as no
        ' connection string.
        _connectionString = connectionString
        _InitializeProcessors()
    End Sub

#Region " WRAPPER METHODS "
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Sub AddEventLog(eventLogArgs As EventLogArgs)
        ' The first wrapper call of any kind is what actually constructs the UtilitiesProcessor,
        ' so any connection or setup cost inside its constructor is paid here rather than when the
        ' service is created.
        _utilitiesProcessor.Value.AddEventLog(eventLogArgs)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Function AddZipCode(zipCodeEntity As ZipCodeEntity) As List(Of ValidationItem)
        Return _utilitiesProcessor.Value.AddZipCode(zipCodeEntity)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Sub BackupDatabase(uncInstallPath As String, databaseName As String, bratenoVersion As String)
        _utilitiesProcessor.Value.BackupDatabase(uncInstallPath, databaseName, bratenoVersion)
    End Sub

    Public Function CreateConnectionString(server As String, database As String,
                                           useIntegratedSecurity As Boolean, Optional username As String = "",
                                           Optional password As String = "") As String
        ' username and password default to empty strings and are passed along unchanged even when
        ' useIntegratedSecurity is True; deciding whether to use them is left to the processor.
        Return _utilitiesProcessor.Value.CreateConnectionString(server, database, useIntegratedSecurity, username, password)
    End Function


    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Function CopyExportProfile(copyExportProfileArgs As CopyExportProfileArgs) As Integer
        Return _utilitiesProcessor.Value.CopyExportProfile(copyExportProfileArgs)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Sub DeleteExportProfile(ByVal profileId As Integer)
        _utilitiesProcessor.Value.DeleteExportProfile(profileId)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Sub DeleteZipCode(zipCodeEntity As ZipCodeEntity)
        _utilitiesProcessor.Value.DeleteZipCode(zipCodeEntity)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Function DecryptString(encryptedString As String) As String
        ' The ciphertext is guarded before delegating, whereas EncryptString below forwards its
        ' input with no guard.
        Argument.IsNotNullOrWhiteSpace(encryptedString, NameOf(encryptedString))
        Return _utilitiesProcessor.Value.DecryptString(encryptedString)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Function DecryptString(encryptedString As String, encryptionKey As String) As String
        Argument.IsNotNullOrWhiteSpace(encryptedString, NameOf(encryptedString))
        Argument.IsNotNullOrWhiteSpace(encryptionKey, NameOf(encryptionKey))
        ' Both the ciphertext and the explicit key are guarded, in that order, so a blank
        ' ciphertext is reported before a blank key.
        Return _utilitiesProcessor.Value.DecryptString(encryptedString, encryptionKey)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Function DoesExportProfileExistForWorkstation(profileName As String, workstationName As String) As Boolean
        Return _utilitiesProcessor.Value.DoesExportProfileExistForWorkstation(profileName, workstationName)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Function DoesOptionExist(criteria As OptionCriteria) As Boolean
        Return _utilitiesProcessor.Value.DoesOptionExist(criteria)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Function EditZipCode(zipCodeEntity As ZipCodeEntity) As List(Of ValidationItem)
        Return _utilitiesProcessor.Value.EditZipCode(zipCodeEntity)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Function EncryptString(stringToEncrypt As String) As String
        Return _utilitiesProcessor.Value.EncryptString(stringToEncrypt)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseMigrations)>
    Public Sub FixMigrationNamespaces()
        _utilitiesProcessor.Value.FixMigrationNamespaces()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Function RollDates(days As Integer) As String
        Return _utilitiesProcessor.Value.RollDates(days)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Function GetAvailableMenuItems(userID As Integer, serverName As String, databaseName As String) As List(Of MenuItemShortcut)
        ' Forwards to the processor's GetAvailableMenuItemsText; the names differ, but the
        ' arguments and return type pass through as-is.
        Return _utilitiesProcessor.Value.GetAvailableMenuItemsText(userID, serverName, databaseName)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Function GetBooleanOption(criteria As OptionCriteria) As Boolean
        Argument.IsNotNull(criteria, NameOf(criteria))
        ' criteria is checked first so that reading criteria.OptionKey cannot dereference Nothing;
        ' the key's name is given as a literal string for the guard's report.
        Argument.IsNotNullOrWhiteSpace(criteria.OptionKey, "criteria.optionKey")
        Return _utilitiesProcessor.Value.GetBooleanOption(criteria)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Function GetFeeInputLengths() As List(Of StringIntegerContainer)
        Return _utilitiesProcessor.Value.GetFeeInputLengths()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Function GetPendingDBUpdatesList() As List(Of DBUpdate)
        Return _utilitiesProcessor.Value.GetPendingDBUpdatesList()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Function GetPendingMigrationsCount() As Integer
        Return _utilitiesProcessor.Value.GetPendingMigrationsCount()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Function GetNumberOfMigrationsRan() As Integer
        Return _utilitiesProcessor.Value.GetNumberOfMigrationsRan()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Function GetNumericOption(optionKey As String) As Double
        ' Only a Nothing key is guarded here; unlike GetOption and GetBooleanOption, an empty or
        ' whitespace key still reaches the processor.
        Argument.IsNotNull(optionKey, NameOf(optionKey))
        Return _utilitiesProcessor.Value.GetNumericOption(optionKey)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Function GetOption(criteria As OptionCriteria) As String
        Argument.IsNotNull(criteria, NameOf(criteria))
        Argument.IsNotNullOrWhiteSpace(criteria.OptionKey, "criteria.optionKey")
        Return _utilitiesProcessor.Value.GetOption(criteria)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Function GetFirstNameFromFullNameString(fullName As String, nameFormat As NameFormats) As String
        Return _utilitiesProcessor.Value.GetFirstNameFromFullNameString(fullName, nameFormat)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Function GetLastNameFromFullNameString(fullName As String, nameFormat As NameFormats) As String
        Return _utilitiesProcessor.Value.GetLastNameFromFullNameString(fullName, nameFormat)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Function GetLastExportDateForMarriageLicense(itemId As Integer) As Nullable(Of DateTime)
        Return _utilitiesProcessor.Value.GetLastExportDateForMarriageLicense(itemId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Function GetLicenseKeyForModule(moduleKey As String) As String
        Return _utilitiesProcessor.Value.GetLicenseKeyForModule(moduleKey)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Function GetMenuItemTypeFromDescription(shortcutText As String) As MenuItemTypes
        Return _utilitiesProcessor.Value.GetMenuItemTypeFromDescription(shortcutText)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Function GetMiddleNameFromFullNameString(fullName As String, nameFormat As NameFormats) As String
        Return _utilitiesProcessor.Value.GetMiddleNameFromFullNameString(fullName, nameFormat)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Function GetSuffixFromFullNameString(fullName As String, nameFormat As NameFormats) As String
        Return _utilitiesProcessor.Value.GetSuffixFromFullNameString(fullName, nameFormat)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Function GetGlobalOption(optionKey As String) As String
        Return _utilitiesProcessor.Value.GetGlobalOption(optionKey)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Function GetOverrideDaysRemaining() As Long
        Return _utilitiesProcessor.Value.GetOverrideDaysRemaining()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Function GetPageRangeDisplayString(pages As List(Of Integer)) As String
        Return _utilitiesProcessor.Value.GetPageRangeDisplayString(pages)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Function DoesDatabaseHaveRecordSyncQueueTables() As Boolean
        Return _utilitiesProcessor.Value.DoesDatabaseHaveRecordSyncQueueTables()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Function GetDefaultZoom(zoomType As DefaultZoomTypes, workstation As String) As String
        Return _utilitiesProcessor.Value.GetDefaultZoom(zoomType, workstation)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Function GetCityStateFromZip(zipCode As String) As CityState
        Return _utilitiesProcessor.Value.GetCityStateFromZip(zipCode)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Function GetColumnMetadata(tableName As String, columnNames As List(Of String)) As List(Of ColumnMetadata)
        Return _utilitiesProcessor.Value.GetColumnMetadata(tableName, columnNames)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Function GetExportProfileComboBoxItems(criteria As ExportProfileCriteria) As List(Of StandardComboBoxItem)
        Return _utilitiesProcessor.Value.GetExportProfileComboBoxItems(criteria)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Function GetServerDateAndTime() As DateTime
        Return _utilitiesProcessor.Value.GetServerDateAndTime()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CTOR)>
    Public Function GetStartPageInitializationInfo(userID As Integer) As StartPageInitializationInfo
        Argument.IsNotNullOrWhiteSpace(CStr(userID), "userId")

        ' A single OptionCriteria is reused for every read, and only OptionKey is changed between
        ' calls. Each read must finish before the key is overwritten, and any other criteria
        ' properties keep their default values for all eight reads.
        Dim optionCriteria As New OptionCriteria
        Dim returnValue As New StartPageInitializationInfo

        ' All five text options are fetched into locals first, so the fallback logic below can
        ' test each raw value before assigning it.
        optionCriteria.OptionKey = "assessor_tab_label"
        Dim assessorLabel As String = _utilitiesProcessor.Value.GetOption(optionCriteria)

        optionCriteria.OptionKey = "max_locate_docs"
        Dim maxRecords As String = _utilitiesProcessor.Value.GetOption(optionCriteria)

        optionCriteria.OptionKey = "legal_custom1_label"
        Dim customLegalLabel1 As String = _utilitiesProcessor.Value.GetOption(optionCriteria)

        optionCriteria.OptionKey = "legal_custom2_label"
        Dim customLegalLabel2 As String = _utilitiesProcessor.Value.GetOption(optionCriteria)

        optionCriteria.OptionKey = "legal_custom3_label"
        Dim customLegalLabel3 As String = _utilitiesProcessor.Value.GetOption(optionCriteria)

        ' Two separate permission checks against the same user; this is the first use of
        ' _securityProcessor, so it is constructed here.
        returnValue.CanViewRestrictedDocuments = _securityProcessor.Value.IsUserAuthorized(userID, "view_res")
        returnValue.CanViewNonValidatedDocuments = _securityProcessor.Value.IsUserAuthorized(userID, "view_nonvalidated")
        ' A missing, empty or whitespace option falls back to the label "Assessor Number"; any
        ' other text is used exactly as stored.
        returnValue.AssessorLabel = If(String.IsNullOrWhiteSpace(assessorLabel), "Assessor Number", assessorLabel)
        ' OrElse short-circuits, so CInt is never applied to a blank value. For example, "" gives
        ' 400, "30" gives 400 because 30 < 50, "50" gives 50, and "1200" gives 1200. Text that
        ' CInt cannot convert, such as "abc", raises an InvalidCastException instead of falling
        ' back.
        returnValue.MaxRecords = If(String.IsNullOrWhiteSpace(maxRecords) OrElse CInt(maxRecords) < 50, 400, CInt(maxRecords))
        ' Each custom legal label follows the same rule as the assessor label, falling back to
        ' "Custom 1", "Custom 2" or "Custom 3" respectively when its option is blank.
        returnValue.CustomLegalLabel1 = If(String.IsNullOrWhiteSpace(customLegalLabel1), "Custom 1", customLegalLabel1)
        returnValue.CustomLegalLabel2 = If(String.IsNullOrWhiteSpace(customLegalLabel2), "Custom 2", customLegalLabel2)
        returnValue.CustomLegalLabel3 = If(String.IsNullOrWhiteSpace(customLegalLabel3), "Custom 3", customLegalLabel3)

        ' The three visibility flags use GetBooleanOption on the same reused criteria object, and
        ' no fallback is applied here: each flag is whatever the processor returns for its key.
        optionCriteria.OptionKey = "show_custom1"
        returnValue.ShowCustomLegalLabel1 = _utilitiesProcessor.Value.GetBooleanOption(optionCriteria)

        optionCriteria.OptionKey = "show_custom2"
        returnValue.ShowCustomLegalLabel2 = _utilitiesProcessor.Value.GetBooleanOption(optionCriteria)

        optionCriteria.OptionKey = "show_custom3"
        returnValue.ShowCustomLegalLabel3 = _utilitiesProcessor.Value.GetBooleanOption(optionCriteria)

        Return returnValue
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Function GetStatesForSelection(includeBlankEntry As Boolean) As List(Of StandardComboBoxItem)
        ' includeBlankEntry is forwarded unchanged; whether and where a blank item appears in the
        ' list is decided by the processor.
        Return _utilitiesProcessor.Value.GetStatesForSelection(includeBlankEntry)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Function GetStatesForSelection_AbbreviationAndName(includeBlankEntry As Boolean) As List(Of StateDropDownItem)
        Return _utilitiesProcessor.Value.GetStatesForSelection_AbbreviationAndName(includeBlankEntry)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Function GetWorkstationNames() As List(Of String)
        Return _utilitiesProcessor.Value.GetWorkstationNames()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Function GetZipCodeEntity(zipCode As String) As ZipCodeEntity
        Return _utilitiesProcessor.Value.GetZipCodeEntity(zipCode)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Function GetZipCodes() As List(Of ZipCodeEntity)
        Return _utilitiesProcessor.Value.GetZipCodes()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Function Hash(textToEncrypt As String) As String
        ' The text is forwarded as-is with no guard, so Nothing or an empty string reaches the
        ' processor's Hash.
        Return _utilitiesProcessor.Value.Hash(textToEncrypt)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Function InterpretPageRange(printRange As String, maxPages As Integer) As List(Of Integer)
        ' Returns the page numbers for a range string, bounded by maxPages;
        ' ParsePrintRangeStringIntoPagesToPrint below takes the same two inputs but returns a
        ' ParsePrintRangeResults object instead of a bare list.
        Return _utilitiesProcessor.Value.InterpretPageRange(printRange, maxPages)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Function IsLicensedFor(moduleKey As String, server As String, database As String) As Boolean
        Return _utilitiesProcessor.Value.IsLicensedFor(moduleKey, server, database)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Function ParsePrintRangeStringIntoPagesToPrint(printRange As String, maxPages As Integer) As ParsePrintRangeResults
        Return _utilitiesProcessor.Value.ParsePrintRangeStringIntoPagesToPrint(printRange, maxPages)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Function GetStateEntity(criteria As StateCriteria) As StateEntity
        Return _utilitiesProcessor.Value.GetStateEntity(criteria)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Sub PerformDatabaseMigrations()
        _utilitiesProcessor.Value.PerformDatabaseMigrations()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Sub RebuildDatabaseIndexes()
        _utilitiesProcessor.Value.RebuildDatabaseIndexes()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Sub ResetFormPositions(userID As Long, workstation As String)
        _utilitiesProcessor.Value.ResetFormPositions(userID, workstation)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Sub SaveDefaultZoom(zoomType As DefaultZoomTypes, machineName As String, defaultZoom As String)
        _utilitiesProcessor.Value.SaveDefaultZoom(zoomType, machineName, defaultZoom)
    End Sub


    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Sub SaveZipCode(zipCodeEntity As ZipCodeEntity)
        _utilitiesProcessor.Value.SaveZipCode(zipCodeEntity)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Sub SetOption(criteria As OptionCriteria, Optional auditUser As String = "system")
        Argument.IsNotNull(criteria, NameOf(criteria))
        Argument.IsNotNullOrWhiteSpace(criteria.OptionKey, "criteria.optionKey")
        _utilitiesProcessor.Value.SetOption(criteria, auditUser)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Sub SetAuditingTriggers()
        _utilitiesProcessor.Value.SetAuditingTriggers()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Function TestDatabaseConnection(server As String, [database] As String) As Boolean
        ' The two guards differ: server is only checked for Nothing, while database must also be
        ' non-empty and non-whitespace.
        Argument.IsNotNull(server, NameOf(server))
        Argument.IsNotNullOrWhiteSpace([database], NameOf([database]))
        Return _utilitiesProcessor.Value.TestDatabaseConnection(server, [database])
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Function TestDatabaseConnection(connectionString As String) As Boolean
        ' The guard reports the name "adminConnectionString" rather than this parameter's own
        ' name, and only Nothing is rejected, so an empty string still reaches the processor.
        Argument.IsNotNull(connectionString, "adminConnectionString")
        Return _utilitiesProcessor.Value.TestDatabaseConnection(connectionString)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Sub UpdateBrateNoServerInfo(args As DPServerInfoArgs)
        _utilitiesProcessor.Value.UpdateBrateNoServerInfo(args)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Sub UpdateExportProfileLastExportDateTime(profileId As Integer, dateTime As DateTime)
        _utilitiesProcessor.Value.UpdateExportProfileLastExportDateTime(profileId, dateTime)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Sub UpdateWorkstationDetails(brateNoVersion As String)
        ' The version string must be non-blank; the guard reports it under the name
        ' "BrateNoVersion".
        Argument.IsNotNullOrWhiteSpace(brateNoVersion, "BrateNoVersion")
        _utilitiesProcessor.Value.UpdateWorkstationDetails(brateNoVersion)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Sub UpdateDatabase(targetMigration As String)
        ' targetMigration must be non-blank before the processor is asked to migrate to it; the
        ' guard reports it under the name "TargetMigration".
        Argument.IsNotNullOrWhiteSpace(targetMigration, "TargetMigration")
        _utilitiesProcessor.Value.UpdateDatabase(targetMigration)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Function GetRegistrarOnDate(targetDate As Nullable(Of DateTime)) As String
        ' A Nothing targetDate is passed through unchanged; what it means is decided by the
        ' processor.
        Return _utilitiesProcessor.Value.GetRegistrarOnDate(targetDate)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Function GetSystemUserID() As Integer
        ' Calls GetSystemUserId, which matches despite the different casing because Visual Basic
        ' identifiers are case-insensitive.
        Return _utilitiesProcessor.Value.GetSystemUserId()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Function LoadMelriBexField(existingField As MelriBexField) As MelriBexField
        Return _utilitiesProcessor.Value.LoadMelriBexField(existingField)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Sub UpdateZipCode(zipCodeEntity As ZipCodeEntity)
        _utilitiesProcessor.Value.UpdateZipCode(zipCodeEntity)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicPassthroughFunctionality)>
    Public Function ValidateZipCode(zipCodeEntity As ZipCodeEntity, isEdit As Boolean) As List(Of ValidationItem)
        ' Forwards to ValidateZipCodes; isEdit tells the processor whether the entity is being
        ' edited or newly added.
        Return _utilitiesProcessor.Value.ValidateZipCodes(zipCodeEntity, isEdit)
    End Function
#End Region

#Region " INITIALIZATION "
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CTOR)>
    Private Sub _InitializeProcessors()
        ' The lambdas only capture the instance and run nothing now; each factory runs once, on
        ' the first .Value access of its Lazy. Because _connectionString is ReadOnly, both
        ' factories see the same value whenever they run.
        _utilitiesProcessor = New Lazy(Of UtilitiesProcessor)(Function()
                                                                  Return _LoadUtilitiesProcessor()
                                                              End Function)
        _securityProcessor = New Lazy(Of SecurityProcessor)(Function()
                                                                Return _LoadSecurityProcessor()
                                                            End Function)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CTOR)>
    Private Function _LoadSecurityProcessor() As SecurityProcessor
        Dim returnValue As SecurityProcessor

        ' An empty or whitespace value, e.g. "   ", selects the parameterless constructor, while
        ' any other text is passed through untouched.
        If String.IsNullOrWhiteSpace(_connectionString) Then
            returnValue = New SecurityProcessor()
        Else
            returnValue = New SecurityProcessor(_connectionString)
        End If

        Return returnValue
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CTOR)>
    Private Function _LoadUtilitiesProcessor() As UtilitiesProcessor
        Dim returnValue As UtilitiesProcessor

        ' Uses the same whitespace test as the security loader, so both processors always take the
        ' same constructor path for a given service instance.
        If String.IsNullOrWhiteSpace(_connectionString) Then
            returnValue = New UtilitiesProcessor()
        Else
            returnValue = New UtilitiesProcessor(_connectionString)
        End If

        Return returnValue
    End Function
#End Region
End Class
