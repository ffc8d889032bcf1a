' Sits between callers and the data-access classes: most public methods pass work to one of three
' lazily built DAL objects, while others add validation, option defaults and encryption,
' page-range parsing, name splitting, licence checks and machine inventory. Option values flow
' through GetOption and SetOption, which decrypt or encrypt a value whose key is a member name of
' EncryptedOptions and write a default back when the stored value is blank. Schema work builds an
' Entity Framework DbMigrator over the same connection string to count, list, apply or check
' migrations. The DALs, and every method that uses them, share the connection string given at
' construction; without one, each DAL is built with its parameterless constructor.
Imports System.IO
Imports System.Management
Imports System.Net
Imports System.Net.Sockets
Imports System.Runtime.InteropServices
Imports System.Transactions
Imports BrateNo.Common
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Keys
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.DataAccess.Data
Imports BrateNo.DataAccess.DAL
Imports BrateNo.DataAccess.Migrations
Imports System.Data.Entity.Migrations
Imports System.Data.Entity.Migrations.Infrastructure
Imports System.Data.Entity.Infrastructure
Imports System.Data.Entity
Imports System.Reflection
Imports BrateNo.Common.Core.Attributes
Imports Microsoft.Win32
Imports System.Data.SqlClient
Imports NetworkTime

Public Class UtilitiesProcessor
  ''' <summary>
  ''' Set only by the string constructor and read when each DAL is first built; after the
  ''' parameterless constructor it is Nothing, so the _Load*Dal helpers take their parameterless
  ''' branch.
  ''' </summary>
  Private ReadOnly _connectionString As String
  ''' <summary>
  ''' Key handed to the security library by the one-argument DecryptString, by EncryptString, and by
  ''' the second decryption attempt in _DecryptString.
  ''' </summary>
  Private Const encryption_key As String = "ENCRYPTION_KEY_PLACEHOLDER"
  ''' <summary>
  ''' Migration identifier that DoesDatabaseHaveRecordSyncQueueTables looks for among the migrations
  ''' already applied to the target database.
  ''' </summary>
  Private Const record_sync_queue_migration As String = "201903070004529_2019_2_6_1"
  ''' <summary>
  ''' Sequential layout keeps the eight UInt16 fields in the order and packing of the Win32
  ''' SYSTEMTIME structure, which the kernel32 declarations below pass by reference.
  ''' </summary>
  <StructLayout(LayoutKind.Sequential)>
  Private Structure SYSTEMTIME
    Public wYear As UInt16
    Public wMonth As UInt16
    Public wDayOfWeek As UInt16
    Public wDay As UInt16
    Public wHour As UInt16
    Public wMinute As UInt16
    Public wSecond As UInt16
    Public wMilliseconds As UInt16
  End Structure

  ''' <summary>
  ''' Each DAL is wrapped in Lazy so it is created on the first read of .Value rather than in the
  ''' constructor; see _InitializeDals.
  ''' </summary>
  Private _eventLogDal As Lazy(Of EventLogDal)
  Private _optionsDal As Lazy(Of OptionsDal)
  Private _utilitiesDal As Lazy(Of UtilitiesDal)
  ''' <summary>
  ''' Byte count of the last time-server reply read by GetNetworkTime; as a field rather than a
  ''' local it keeps its value between calls.
  ''' </summary>
  Private nSize As Integer

  ''' <summary>
  ''' Win32 GetSystemTime fills the structure with the current UTC time.
  ''' </summary>
  <DllImport("kernel32.dll")>
  Private Shared Sub GetSystemTime(ByRef lpSystemTime As SYSTEMTIME)
  End Sub

  ''' <summary>
  ''' Win32 SetSystemTime sets the system clock from a UTC SYSTEMTIME and returns nonzero on
  ''' success; the process needs the privilege to change the system time.
  ''' </summary>
  <DllImport("kernel32.dll")>
  Private Shared Function SetSystemTime(ByRef lpSystemTime As SYSTEMTIME) As UInt32
  End Function

#Region "Constructors"

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CallsToOutsideLibraries)>
  Public Sub New()
    _InitializeDals()
  End Sub

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CallsToOutsideLibraries)>
  Public Sub New(connectionString As String)
    ' Stored before _InitializeDals; the lazy factories and the migration methods all read this
    ' field.
    _connectionString = connectionString
    _InitializeDals()
  End Sub

#End Region

#Region "Public Methods"

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ThinWrapper)>
  Public Sub AddEventLog(eventLogArgs As EventLogArgs)
    _utilitiesDal.Value.AddEventLog(eventLogArgs)
  End Sub

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ThinWrapper)>
  Public Sub AddEventLogEntities(eventLogs As List(Of EventLogEntity))
    _eventLogDal.Value.AddEventLogEntities(eventLogs)
  End Sub

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ThinWrapper)>
  Public Function AddZipCode(zipCodeEntity As ZipCodeEntity) As List(Of Core.ValidationItem)
    Dim validationResults As List(Of Core.ValidationItem) = ValidateZipCodes(zipCodeEntity, False)

    If Not validationResults.Any() Then
      _utilitiesDal.Value.AddZipCode(zipCodeEntity)
    End If

    Return validationResults
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ThinWrapper)>
  Public Function EditZipCode(zipCodeEntity As ZipCodeEntity) As List(Of Core.ValidationItem)
    ' True makes ValidateZipCodes pass this record's own ZipCodeId to the in-use check as the id
    ' to exclude.
    Dim validationResults As List(Of Core.ValidationItem) = ValidateZipCodes(zipCodeEntity, True)

    If Not validationResults.Any() Then
      _utilitiesDal.Value.UpdateZipCode(zipCodeEntity)
    End If

    Return validationResults
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ThinWrapper)>
  Public Sub UpdateZipCode(zipCodeEntity As ZipCodeEntity)
    ' Writes straight to the DAL without running ValidateZipCodes, unlike EditZipCode.
    _utilitiesDal.Value.UpdateZipCode(zipCodeEntity)
  End Sub

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ThinWrapper)>
  Public Sub BackupDatabase(uncInstallPath As String, databaseName As String, bratenoVersion As String)
    _utilitiesDal.Value.BackupDatabase(uncInstallPath, databaseName, bratenoVersion)
  End Sub

  ''' <summary>
  ''' Copies the filters, control state and last-export time from the source profile, taking the new
  ''' name and workstation from the arguments. The id returned is read from newProfile after
  ''' AddExportProfile, so it depends on that call filling it in; when the source id is not found
  ''' nothing is saved and the default ProfileID of a fresh entity is returned.
  ''' </summary>
  Public Function CopyExportProfile(copyExportProfileArgs As CopyExportProfileArgs) As Integer
    Dim profileToCopy As ExportProfileEntity = _utilitiesDal.Value.GetEpxortProfile(copyExportProfileArgs.ProfileIdToCopy)
    Dim newProfile As New ExportProfileEntity

    If profileToCopy IsNot Nothing Then
      newProfile.Name = copyExportProfileArgs.NewProfileName
      newProfile.ClassFilterList = profileToCopy.ClassFilterList
      newProfile.ControlState = profileToCopy.ControlState
      newProfile.Workstation = copyExportProfileArgs.WorkstationName
      newProfile.DeptFilterList = profileToCopy.DeptFilterList
      newProfile.LastExport = profileToCopy.LastExport

      _utilitiesDal.Value.AddExportProfile(newProfile)
    End If

    Return newProfile.ProfileID
  End Function

  Public Function DecryptString(encryptedString As String) As String
    ' Decrypts with the class key, then drops every control character (NUL, tab, CR, LF and so on)
    ' from the result; Nothing, empty or whitespace input returns an empty string without calling
    ' the library.
    Dim security As New BrateNoSecUtil.Security
    Dim decryptedString As String = String.Empty

    If Not String.IsNullOrWhiteSpace(encryptedString) Then
      Dim cleanedString As String = security.Decrypt(encryptedString, encryption_key)

      For Each c As Char In cleanedString
        If Not Char.IsControl(c) Then
          decryptedString &= c
        End If
      Next
    End If

    Return decryptedString
  End Function

  ''' <summary>
  ''' Decrypt a given string with the provided key.
  ''' </summary>
  ''' <param name="encryptedString">The string to decrypt.</param>
  ''' <param name="encryptionKey">The key used to decrypt the string.</param>
  ''' <returns>The decrypted string.</returns>
  Public Function DecryptString(encryptedString As String, encryptionKey As String) As String
    ' Same control-character filtering and blank-input rule as the one-argument overload, using
    ' the caller's key.
    Dim security As New BrateNoSecUtil.Security
    Dim decryptedString As String = String.Empty

    If Not String.IsNullOrWhiteSpace(encryptedString) Then
      Dim cleanedString As String = security.Decrypt(encryptedString, encryptionKey)

      For Each c As Char In cleanedString
        If Not Char.IsControl(c) Then
          decryptedString &= c
        End If
      Next
    End If

    Return decryptedString
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ThinWrapper)>
  Public Sub DeleteExportProfile(profileId As Integer)
    _utilitiesDal.Value.DeleteExportProfile(profileId)
  End Sub

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ThinWrapper)>
  Public Sub DeleteZipCode(zipCodeEntity As ZipCodeEntity)
    _utilitiesDal.Value.DeleteZipCode(zipCodeEntity)
  End Sub

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CallsToOutsideLibraries)>
  Public Function DoesDatabaseHaveRecordSyncQueueTables() As Boolean
    ' GetDatabaseMigrations lists migrations already applied to the database, not pending ones, so
    ' this is True once that migration has run; the match ignores case.
    Dim configuration As New Configuration()
    configuration.TargetDatabase = New DbConnectionInfo(_connectionString, "System.Data.SqlClient")
    Dim migrator As New DbMigrator(configuration)
    Dim pending As IEnumerable(Of String) = migrator.GetDatabaseMigrations()
    Return pending.Any(Function(item) item.Equals(record_sync_queue_migration, StringComparison.OrdinalIgnoreCase))
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ThinWrapper)>
  Public Function DoesExportProfileExistForWorkstation(profileName As String, workstationName As String) As Boolean
    Return _utilitiesDal.Value.DoesExportProfileExistForWorkstation(profileName, workstationName)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ThinWrapper)>
  Public Function DoesOptionExist(criteria As OptionCriteria) As Boolean
    Return _optionsDal.Value.DoesOptionExist(criteria)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ThinWrapper)>
  Public Function GetCityStateFromZip(zipCode As String) As CityState
    Return _utilitiesDal.Value.GetCityStateFromZip(zipCode)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ThinWrapper)>
  Public Function GetClassComboBoxItems() As List(Of StandardComboBoxItem)
    Return _utilitiesDal.Value.GetClassComboBoxItems()
  End Function

  ''' <summary>
  ''' Each zoom type has its own option key scoped to the workstation, read through GetOption so
  ''' defaults and decryption rules apply; a zoom type with no Case returns the empty string.
  ''' </summary>
  Public Function GetDefaultZoom(zoomType As DefaultZoomTypes, workstation As String) As String
    Dim defaultZoom As String = String.Empty

    Select Case zoomType
      Case DefaultZoomTypes.Default
        defaultZoom = GetOption(New OptionCriteria("default_zoom") With {.WorkstationName = workstation})
      Case DefaultZoomTypes.BirthVault
        defaultZoom = GetOption(New OptionCriteria("default_zoom_bv") With {.WorkstationName = workstation})
      Case DefaultZoomTypes.HighImage
        defaultZoom = GetOption(New OptionCriteria("default_zoom_hi") With {.WorkstationName = workstation})
    End Select

    Return defaultZoom
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ThinWrapper)>
  Public Function GetExportProfileComboBoxItems(criteria As ExportProfileCriteria) As List(Of StandardComboBoxItem)
    Return _utilitiesDal.Value.GetExportProfileComboBoxItems(criteria)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ThinWrapper)>
  Public Function GetFeeInputLengths() As List(Of StringIntegerContainer)
    Return _utilitiesDal.Value.GetFeeInputLengths()
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CallsToOutsideLibraries)>
  Public Function GetGlobalOption(optionKey As String) As String
    ' Only OptionKey is set, so the lookup carries no workstation or user scope.
    Dim optionCriteria As New OptionCriteria With {
      .OptionKey = optionKey
    }
    Return GetOption(optionCriteria)
  End Function

  ''' <summary>
  ''' Only the LastFirstMiddleSuffix format is handled; any other format returns an empty string.
  ''' The trimmed name is split on single spaces and part 1 is the first name, with a trailing comma
  ''' removed, e.g. "Doe, Jane A Jr" gives "Jane". Two spaces in a row create an empty part, so
  ''' "Doe,  Jane" gives "".
  ''' </summary>
  Public Function GetFirstNameFromFullNameString(fullName As String, nameFormat As NameFormats) As String
    Dim firstName As String = String.Empty

    If fullName IsNot Nothing Then
      Dim nameParts As String() = fullName.Trim().Split(" "c)

      If nameFormat = NameFormats.LastFirstMiddleSuffix Then
        If nameParts.Length > 1 Then
          firstName = nameParts(1).TrimEnd(",").Trim()
        End If
      End If
    End If

    Return firstName
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ThinWrapper)>
  Public Function GetLastExportDateForMarriageLicense(itemId As Integer) As DateTime?
    Return _eventLogDal.Value.GetLastExportDateForMarriageLicense(itemId)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ThinWrapper)>
  Public Function GetMenuItemTypeFromDescription(shortcutText As String) As MenuItemTypes
    Return _utilitiesDal.Value.GetMenuItemTypeFromDescription(shortcutText)
  End Function

  ''' <summary>
  ''' Part 2 of the space-split name, needing at least three parts, e.g. "Doe, Jane A" gives "A".
  ''' </summary>
  Public Function GetMiddleNameFromFullNameString(fullName As String, nameFormat As NameFormats) As String
    Dim middleName As String = String.Empty

    If fullName IsNot Nothing Then
      Dim nameParts As String() = fullName.Trim().Split(" "c)

      If nameFormat = NameFormats.LastFirstMiddleSuffix Then
        If nameParts.Length > 2 Then
          middleName = nameParts(2).TrimEnd(",").Trim()
        End If
      End If
    End If

    Return middleName
  End Function

  ''' <summary>
  ''' Part 0 of the space-split name with its trailing comma removed, e.g. "Doe, Jane" gives "Doe";
  ''' a whitespace-only name splits to one empty part and returns "".
  ''' </summary>
  Public Function GetLastNameFromFullNameString(fullName As String, nameFormat As NameFormats) As String
    Dim lastName As String = String.Empty

    If fullName IsNot Nothing Then
      Dim nameParts As String() = fullName.Trim().Split(" "c)

      If nameFormat = NameFormats.LastFirstMiddleSuffix Then
        If nameParts.Length > 0 Then
          lastName = nameParts(0).TrimEnd(",").Trim()
        End If
      End If
    End If

    Return lastName
  End Function

#Region "Network Time / SetSystemTime"
  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.OpeningBrace)>
  Public Function GetNetworkTime() As DateTime

    ' Sizes timeServers and AttemptOrder, and the loop runs from 0 to this value minus one, giving
    ' 13 attempts.
    Dim quantityOfTimeServers As Integer = 13
    Dim timeServers(quantityOfTimeServers, 1) As String
    Dim AttemptOrder(quantityOfTimeServers) As Integer
    ' This array literal replaces the array just declared; each entry is a row index into
    ' timeServers, tried left to right.
    AttemptOrder = {1, 2, 4, 8, 9, 6, 11, 5, 10, 0, 3, 7, 12}

    ' Column 0 holds a host name and column 1 an address; only column 1 is used to connect.
    timeServers(0, 0) = "time.windows.com"
    timeServers(0, 1) = "129.6.15.28" 'time.nist.gov
    timeServers(1, 0) = "time-b.nist.gov"
    timeServers(1, 1) = "129.6.15.29"
    timeServers(2, 0) = "time-a.timefreq.bldrdoc.gov"
    timeServers(2, 1) = "132.163.4.101"
    timeServers(3, 0) = "time-b.timefreq.bldrdoc.gov"
    timeServers(3, 1) = "132.163.4.102"
    timeServers(4, 0) = "time-c.timefreq.bldrdoc.gov"
    timeServers(4, 1) = "132.163.4.103"
    timeServers(5, 0) = "utcnist.colorado.edu"
    timeServers(5, 1) = "128.138.140.44"
    timeServers(6, 0) = "time.nist.gov"
    timeServers(6, 1) = "192.43.244.18"
    timeServers(7, 0) = "time-nw.nist.gov"
    timeServers(7, 1) = "131.107.1.10"
    timeServers(8, 0) = "nist1.symmetricom.com"
    timeServers(8, 1) = "69.25.96.13"
    timeServers(9, 0) = "nist1-dc.glassey.com"
    timeServers(9, 1) = "216.200.93.8"
    timeServers(10, 0) = "nist1-ny.glassey.com"
    timeServers(10, 1) = "208.184.49.9"
    timeServers(11, 0) = "nist1-sj.glassey.com"
    timeServers(11, 1) = "207.126.98.204"
    timeServers(12, 0) = "nist1.aol-ca.truetime.com"
    timeServers(12, 1) = "207.200.81.113"
    timeServers(13, 0) = "nist1.aol-va.truetime.com"
    timeServers(13, 1) = "64.236.96.53"
    Dim dDate As Date = Nothing
    Dim utcDate As Date = Nothing
    Dim bytes(1023) As Byte 'Empty Time Response data bytes
    bytes.Initialize()
    Dim sDate As String

    Dim ii As Integer = Nothing
    ' A connect or receive exception moves on to the next server; the first attempt that completes
    ' leaves the loop through Exit For.
    For ii = 0 To quantityOfTimeServers - 1
      sDate = timeServers(AttemptOrder(ii), 1)
      Dim IpEnd As New IPEndPoint(IPAddress.Parse(sDate), 37) 'Port 37 = Time Services (RFC 868).
      Dim s As New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.IP)

      Try

        s.Connect(IpEnd)
        ' Receive returns how many bytes were placed in the buffer, which decides below whether
        ' the reply is converted.
        nSize = s.Receive(bytes)
        s.Close()
      Catch ex As Exception
        Continue For
      End Try

      Exit For
    Next
    'Convert The Time Response Bytes To A Date.
    If nSize = 4 Then
      ' Only a reply of exactly four bytes is converted: the protocol sends one big-endian 32-bit
      ' count of seconds since 1900.
      Try
        ' BitConverter reads the bytes in machine order, little-endian on x86 and x64, so
        ' NetworkToHostOrder restores the big-endian value the server sent.
        Dim t As Int32 = BitConverter.ToInt32(bytes, 0)
        t = IPAddress.NetworkToHostOrder(t)
        ' Seconds since 1900 passed Int32.MaxValue in 1968, so t is usually negative; its hex text
        ' is the eight-digit two's-complement pattern, and parsing that in base 16 recovers the
        ' unsigned count, e.g. -1 gives FFFFFFFF and then 4294967295.
        Dim td As UInt32 = Convert.ToUInt64(t.ToString("X"), 16) 'Convert Hex to Unsigned Int 32.
        'Time from the Server is Kept As Secords Since 1900.  Seed Time Object With 1900 So We Can Add Total ElapsedTime Later
        dDate = Date.Parse("1900-01-01 00:00:00")
        dDate = dDate.AddSeconds(td - 8)  'Does Not Take Into Account Leap Seconds.
      Catch ex As Exception
        Dim svUtcDate As Date = GetNetworkTime() 'recursive
      End Try

    End If
    ' If no four-byte reply was converted, dDate still holds the default Date value when it
    ' reaches this conversion.
    utcDate = dDate.ToLocalTime
    Return utcDate
  End Function

#End Region

  ''' <summary>
  ''' Part 3 of the space-split name, needing at least four parts, e.g. "Doe, Jane A Jr" gives "Jr";
  ''' only the LastFirstMiddleSuffix format is handled.
  ''' </summary>
  Public Function GetSuffixFromFullNameString(fullName As String, nameFormat As NameFormats) As String
    Dim suffix As String = String.Empty

    If fullName IsNot Nothing Then
      Dim nameParts As String() = fullName.Trim().Split(" "c)

      If nameFormat = NameFormats.LastFirstMiddleSuffix Then
        If nameParts.Length > 3 Then
          suffix = nameParts(3).TrimEnd(",").Trim()
        End If
      End If
    End If

    Return suffix
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CallsToOutsideLibraries)>
  Public Function EncryptString(stringToEncrypt As String) As String
    Dim security As New BrateNoSecUtil.Security()

    Return security.Encrypt(stringToEncrypt, encryption_key)
  End Function

  ''' <summary>
  ''' Filters the menu items from the DAL through up to three checks in order: the office state, a
  ''' licence check for two-character module keys, then the user's authorization for items that
  ''' carry a security key. Items that pass get display text from their lookup template when it
  ''' yields text, and their plain DisplayText otherwise.
  ''' </summary>
  Public Function GetAvailableMenuItemsText(userID As Integer, serverName As String, databaseName As String) As List(Of MenuItemShortcut)
    Dim menuItemEntities As List(Of MenuItemEntity) = _utilitiesDal.Value.GetMenuItemEntities()
    Dim menuItems As New List(Of MenuItemShortcut)
    Dim userDal As New UserDal(_connectionString)
    ' Read once, raw through the DAL rather than through GetOption, and compared
    ' case-insensitively with each entity's OfficeState.
    Dim officeState = _optionsDal.Value.GetOptionValue(New OptionCriteria("office_state"))
    Dim isAuthorized As Boolean = True
    For Each entity As MenuItemEntity In menuItemEntities
      ' Reset for each entity so a failed check on one item does not carry over to the next.
      isAuthorized = True
      If Not String.IsNullOrWhiteSpace(entity.OfficeState) Then
        If Not officeState.Equals(entity.OfficeState, StringComparison.OrdinalIgnoreCase) Then
          isAuthorized = False
        End If
      End If

      If isAuthorized Then
        ' A module key of exactly two characters triggers IsLicensedFor; items with a key of any
        ' other length skip the licence check.
        If Not String.IsNullOrWhiteSpace(entity.ModuleKey) AndAlso entity.ModuleKey.Length = 2 Then
          isAuthorized = IsLicensedFor(entity.ModuleKey, serverName, databaseName)
        End If

        If isAuthorized Then
          Dim displayText As String = entity.DisplayText
          ' A template that resolves to blank, because one of its placeholders has no option
          ' value, falls back to the entity's plain DisplayText.
          If Not String.IsNullOrWhiteSpace(entity.LookupDisplayText) Then
            displayText = _GetMenuItemDisplayText(entity.LookupDisplayText)
            If String.IsNullOrWhiteSpace(displayText) Then
              displayText = entity.DisplayText
            End If
          End If

          ' Items with no security key are added without an authorization query; the others cost
          ' one IsUserAuthorized call each.
          If String.IsNullOrWhiteSpace(entity.SecurityKey) Then
            menuItems.Add(
                      New MenuItemShortcut With {
                        .DisplayText = displayText,
                        .MenuItemID = entity.MenuItemID,
                        .MenuItemTypeID = entity.MenuItemTypeID,
                        .SecurityKey = entity.SecurityKey
                      })
          Else
            isAuthorized = userDal.IsUserAuthorized(userID, entity.SecurityKey)


            If isAuthorized Then
              menuItems.Add(
                      New MenuItemShortcut With {
                        .DisplayText = displayText,
                        .MenuItemID = entity.MenuItemID,
                        .MenuItemTypeID = entity.MenuItemTypeID,
                        .SecurityKey = entity.SecurityKey
                      })
            End If
          End If
        End If

      End If

    Next

    Return menuItems
  End Function

  ''' <summary>
  ''' A blank stored value with a DefaultBooleanValue returns that default and saves it through
  ''' SetOption; otherwise only "yes" or "true", in any case, count as True.
  ''' </summary>
  Public Function GetBooleanOption(criteria As OptionCriteria) As Boolean
    Dim booleanValue As Boolean
    Dim optionValue As String = _optionsDal.Value.GetOptionValue(criteria)

    If String.IsNullOrWhiteSpace(optionValue) AndAlso criteria.DefaultBooleanValue IsNot Nothing Then
      booleanValue = criteria.DefaultBooleanValue.Value
      ' Boolean.ToString stores "True" or "False", which the "true" comparison below reads back as
      ' the same value on later calls.
      criteria.OptionValue = criteria.DefaultBooleanValue.Value.ToString()
      SetOption(criteria)
    Else
      booleanValue = String.Equals(optionValue, "yes", StringComparison.OrdinalIgnoreCase) OrElse optionValue.Equals("true", StringComparison.OrdinalIgnoreCase)
    End If

    Return booleanValue
  End Function

  ''' <summary>
  ''' Reads the raw value, decrypts it when the key is an EncryptedOptions member, and when the
  ''' result is blank substitutes a default and saves it through SetOption. DefaultStringValue wins
  ''' over DefaultIntegerValue when both are set.
  ''' </summary>
  Public Function GetOption(criteria As OptionCriteria) As String
    Dim optionValue As String = _optionsDal.Value.GetOptionValue(criteria)

    ' Enum.IsDefined with a string compares member names case-sensitively, so only keys spelled
    ' exactly like an EncryptedOptions member are decrypted.
    If System.Enum.IsDefined(GetType(EncryptedOptions), criteria.OptionKey) Then
      optionValue = _DecryptString(optionValue, criteria.BypassBase64DecodingOfEncryptedOption)
    End If

    If String.IsNullOrWhiteSpace(optionValue) AndAlso Not String.IsNullOrWhiteSpace(criteria.DefaultStringValue) Then
      optionValue = criteria.DefaultStringValue
      criteria.OptionValue = optionValue
      ' SetOption may replace criteria.OptionValue with its encrypted form, but optionValue
      ' already holds the plain default returned to the caller.
      SetOption(criteria)
    ElseIf String.IsNullOrWhiteSpace(optionValue) AndAlso criteria.DefaultIntegerValue IsNot Nothing Then
      ' The integer default becomes text by implicit conversion, e.g. 5 becomes "5".
      optionValue = criteria.DefaultIntegerValue.Value
      criteria.OptionValue = optionValue
      SetOption(criteria)
    End If

    Return optionValue
  End Function

  ''' <summary>
  ''' Reads an encrypted date from a file in the user's Documents folder and returns the whole days
  ''' from today until it; a missing or empty file, text that is not a date, or a past date all give
  ''' 0.
  ''' </summary>
  Public Function GetOverrideDaysRemaining() As Integer
    Dim Security As New BrateNoSecUtil.Security
    Dim strFileName As String
    Dim strFileNameIn As String
    Dim objFileIn As StreamReader
    Dim datExp As Date
    Dim intRemDays As Integer = 0
    'If CSA key section is in place.
    strFileName = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\CSAKey.dpl"
    If File.Exists(strFileName) Then
      objFileIn = New StreamReader(strFileName)
      strFileNameIn = objFileIn.ReadToEnd()
      objFileIn.Close()
      objFileIn.Dispose()
      If strFileNameIn.Length > 0 Then
        strFileNameIn = Security.Decrypt(strFileNameIn, "OVERRIDE_KEY_PLACEHOLDER")
        If IsDate(strFileNameIn) Then
          datExp = DateValue(strFileNameIn)
          ' DateDiff by day counts calendar-day boundaries, e.g. an expiry three days ahead gives
          ' 3 and yesterday gives -1, which is clamped to 0 below.
          intRemDays = DateDiff(DateInterval.Day, Today, datExp)
        End If
      End If
    End If
    If intRemDays < 0 Then intRemDays = 0
    Return intRemDays
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DynamicCodeUsed)>
  Public Function GetPendingDBUpdatesList() As List(Of DBUpdate)
    Dim configuration As New Configuration()
    Dim pendingUpdates As New List(Of DBUpdate)
    configuration.TargetDatabase = New DbConnectionInfo(_connectionString, "System.Data.SqlClient")
    Dim migrator As New DbMigrator(configuration)
    Dim pendingMigrations As IEnumerable(Of String) = migrator.GetPendingMigrations()
    For Each migration As String In pendingMigrations
      ' Substring starts at the first underscore and keeps it, e.g. "201903070004529_2019_2_6_1"
      ' gives "BrateNo.DataAccess.Migrations._2019_2_6_1".
      Dim index As Integer = migration.IndexOf("_")
      Dim migrationClass As String = String.Format("BrateNo.DataAccess.Migrations.{0}", migration.Substring(index, migration.Length - index))
      ' For class names containing "initial" every underscore is removed, e.g. a hypothetical
      ' "123_InitialCreate" gives "BrateNo.DataAccess.Migrations.InitialCreate".
      If migrationClass.ToLower.Contains("initial") Then
        migrationClass = migrationClass.Replace("_", String.Empty)
      End If
      ' Loaded again on each pass; GetType returns Nothing for a name that does not exist in the
      ' assembly, and that migration is skipped.
      Dim assembly As Assembly = Assembly.LoadWithPartialName("BrateNo.DataAccess")
      Dim migrationType As Type = assembly.GetType(migrationClass)

      If migrationType IsNot Nothing Then
        '' VB.Net cannot execute methods in migration class files
        '' so we must use reflection to create an instance of the class.
        Dim migrationInstance = Activator.CreateInstance(assembly.GetType(migrationClass))

        '' Use reflection to read the UpdateDescriptions property defined
        '' within this migration class.
        Dim updateProperty As PropertyInfo = migrationInstance.GetType().GetProperty("UpdateDescriptions")
        If updateProperty IsNot Nothing Then
          ' The property value goes to AddRange unchanged, so it must be an enumerable of
          ' DBUpdate.
          pendingUpdates.AddRange(updateProperty.GetValue(migrationInstance, Nothing))
        End If
      End If
    Next
    Return pendingUpdates
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DynamicCodeUsed)>
  Public Function GetPendingMigrationsCount() As Integer
    ' Runs before the migrator reads the migration history, so whatever FixMigrationNamespaces
    ' changes is already in place when pending migrations are counted.
    FixMigrationNamespaces()

    Dim configuration As New Configuration()
    configuration.TargetDatabase = New DbConnectionInfo(_connectionString, "System.Data.SqlClient")
    Dim migrator As New DbMigrator(configuration)
    Dim pending As IEnumerable(Of String) = migrator.GetPendingMigrations()

    Return pending.Count()
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DynamicCodeUsed)>
  Public Sub FixMigrationNamespaces()
    _utilitiesDal.Value.FixMigrationNamespaces()
  End Sub

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ThinWrapper)>
  Public Function GetNumberOfMigrationsRan() As Integer
    Return _utilitiesDal.Value.GetNumberOfMigrationsRan()
  End Function

  Public Function GetNumericOption(optionKey As String) As Double
    ' Reads the raw value through the DAL rather than GetOption, so there is no decryption and no
    ' default; a value IsNumeric rejects, including blank, returns 0.
    Dim numericValue As Double
    Dim criteria As New OptionCriteria()
    criteria.OptionKey = optionKey
    Dim optionValue As String = _optionsDal.Value.GetOptionValue(criteria)
    If IsNumeric(optionValue) Then
      numericValue = CDbl(optionValue)
    End If

    Return numericValue
  End Function

  ''' <summary>
  ''' Collapses consecutive pages into ranges, e.g. {1, 2, 3, 5}: 1 writes ", 1", 2 and 3 continue
  ''' the run, 5 closes it with "-3" and writes ", 5", giving ", 1-3, 5" and then "1-3, 5" once the
  ''' leading separator is cut. The pages must arrive ascending for runs to be found; an empty list
  ''' returns "".
  ''' </summary>
  Public Function GetPageRangeDisplayString(pages As List(Of Integer)) As String
    Dim displayString As String = String.Empty
    Dim lastPage As Integer = -1
    Dim inRange As Boolean

    For Each pageNumber As Integer In pages
      ' A page exactly one above the previous continues the run without writing anything; the
      ' run's end is written only when it breaks or the list ends.
      If pageNumber = lastPage + 1 Then
        inRange = True
      Else
        If inRange Then
          displayString &= "-" & CStr(lastPage)
          inRange = False
          displayString &= ", " & pageNumber
        Else
          displayString &= ", " & pageNumber
        End If
      End If
      lastPage = pageNumber
    Next

    If inRange Then
      displayString &= "-" & CStr(lastPage)
    End If

    ' Every written page is preceded by ", ", so the first two characters are dropped.
    If displayString IsNot Nothing AndAlso displayString.StartsWith(", ") Then
      displayString = displayString.Substring(2)
    End If

    Return displayString
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ThinWrapper)>
  Public Function GetServerDateAndTime() As DateTime
    Return _utilitiesDal.Value.GetServerDateAndTime()
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ThinWrapper)>
  Public Function GetStateEntity(stateCriteria As StateCriteria) As StateEntity
    Return _utilitiesDal.Value.GetStateEntity(stateCriteria)
  End Function

  Public Function GetStatesForSelection(includeBlankEntry As Boolean) As List(Of StandardComboBoxItem)
    ' The list from the DAL is modified in place; the blank entry has id 0 and is placed first.
    Dim states As List(Of StandardComboBoxItem) = _utilitiesDal.Value.GetStatesForSelection()

    If includeBlankEntry Then
      states.Insert(0, New StandardComboBoxItem(0, String.Empty))
    End If

    Return states
  End Function

  Public Function GetStatesForSelection_AbbreviationAndName(includeBlankEntry As Boolean) As List(Of StateDropDownItem)
    ' Same as GetStatesForSelection but with abbreviation and name; the blank entry has StateId 0
    ' and empty texts.
    Dim states As List(Of StateDropDownItem) = _utilitiesDal.Value.GetStatesForSelection_AbbreviationAndName()

    If includeBlankEntry Then
      states.Insert(0, New StateDropDownItem With {.StateId = 0, .Abbreviation = String.Empty, .Name = String.Empty})
    End If

    Return states
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ThinWrapper)>
  Public Function GetSystemUserId() As Integer
    Return _utilitiesDal.Value.GetSystemUserId()
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ThinWrapper)>
  Public Function GetZipCodeEntity(zipCode As String) As ZipCodeEntity
    Return _utilitiesDal.Value.GetZipCodeEntity(zipCode)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ThinWrapper)>
  Public Function GetZipCodes() As List(Of ZipCodeEntity)
    Return _utilitiesDal.Value.GetZipCodes()
  End Function
  ''' <summary>
  ''' Returns the MD5 digest of the text, encoded with the system's default ANSI code page, as 32
  ''' lowercase hex characters; Nothing or empty input returns an empty string.
  ''' </summary>
  Public Function Hash(textToEncrypt As String) As String
    If Not String.IsNullOrEmpty(textToEncrypt) Then
      Dim hashString As New Text.StringBuilder
      Dim md5 As New System.Security.Cryptography.MD5CryptoServiceProvider
      Dim arrayOfBytes As Byte()
      arrayOfBytes = md5.ComputeHash(Text.Encoding.Default.GetBytes(textToEncrypt))

      For Each arryOfByte As Byte In arrayOfBytes
        hashString.Append(arryOfByte.ToString("x2"))
      Next

      Return hashString.ToString()
    Else
      Return String.Empty
    End If
  End Function

  ''' <summary>
  ''' Splits the input on commas and turns each section into pages: "a-b" becomes every page from a
  ''' to b and a plain number becomes one page, with duplicates dropped and the result sorted. E.g.
  ''' "1-3,5,2" gives 1, 2, 3, 5. printRange must not be Nothing, since Split is called on it
  ''' directly.
  ''' </summary>
  Public Function InterpretPageRange(printRange As String, maxPages As Integer) As List(Of Integer)
    Dim pagesToPrint As New List(Of Integer)
    Dim singlePageNumber As Integer 'Holds a page number from the user input
    Dim upperPage As String = String.Empty 'Holds the end number of a range of pages
    Dim lowerPage As String = String.Empty  'Holds the first number of a range of pages
    Dim curRange As String()
    Dim dashPosition As Integer

    curRange = printRange.Split(","c)

    For Each [section] As String In curRange
      If [section].Contains("-") Then
        dashPosition = [section].IndexOf("-", StringComparison.Ordinal)

        ' lowerPage and upperPage are declared outside the loop, so a side missing from one
        ' section keeps whatever an earlier section set.
        If dashPosition > 0 Then lowerPage = [section].Substring(0, dashPosition)
        If dashPosition < [section].Length - 1 Then upperPage = [section].Substring(dashPosition + 1)

        ' Val returns 0 for text with no leading number, so a missing or zero start becomes page
        ' 1, e.g. "-3" as the first section gives 1 to 3.
        If Val(lowerPage) < 1 Then lowerPage = 1.ToString

        ' Only range ends are clamped to maxPages; a single page above maxPages is still added,
        ' and ParsePrintRangeStringIntoPagesToPrint filters those out.
        If Val(upperPage) > maxPages Then upperPage = maxPages.ToString
        If Val(lowerPage) <= Val(upperPage) Then
          For i As Integer = CInt(Val(lowerPage)) To CInt(Val(upperPage))
            If Not pagesToPrint.Contains(i) Then pagesToPrint.Add(i)
          Next
        End If
      Else
        ' Val reads a leading number, so "4a" gives 4, while non-numeric text gives 0 and is
        ' dropped by the > 0 test.
        singlePageNumber = CInt(Val([section]))
        If singlePageNumber > 0 AndAlso (Not pagesToPrint.Contains(singlePageNumber)) Then
          pagesToPrint.Add(singlePageNumber)
        End If
      End If
    Next

    ' Sorting after collecting makes the output ascending whatever order the sections came in,
    ' e.g. "5,1-3" gives 1, 2, 3, 5.
    pagesToPrint.Sort()

    Return pagesToPrint
  End Function

  ''' <summary>
  ''' Passes the override file's remaining days to the DAL together with the module, server and
  ''' database; the module is licensed when the DAL reports more than zero days.
  ''' </summary>
  Public Function IsLicensedFor(moduleKey As String, server As String, database As String) As Boolean
    Dim count As Integer = GetOverrideDaysRemaining()
    Return _utilitiesDal.Value.GetLicenseDaysRemaining(moduleKey, count, server, database) > 0
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ThinWrapper)>
  Public Function GetLicenseKeyForModule(moduleKey As String) As String
    Return _utilitiesDal.Value.GetLicenseKeyForModule(moduleKey)
  End Function

  ''' <summary>
  ''' Builds both the page list and its display text from InterpretPageRange, keeping only pages up
  ''' to maxPages. E.g. "2-3,7" with maxPages 4: pages 2 and 3 are kept, 7 is skipped, the text ",
  ''' 2-3" becomes "2-3" and PagesToPrint holds 2 and 3.
  ''' </summary>
  Public Function ParsePrintRangeStringIntoPagesToPrint(printRange As String, maxPages As Integer) As ParsePrintRangeResults
    Dim results As New ParsePrintRangeResults()
    Dim initialList As List(Of Integer) = InterpretPageRange(printRange, maxPages)
    Dim output As String = String.Empty
    Dim lastPage As Integer = -1
    Dim inRange As Boolean

    results.PagesToPrint = New List(Of Integer)

    ' When the range resolves to one page and the whole input reads as a number above maxPages,
    ' e.g. "9" with maxPages 4, DisplayString is empty and PagesToPrint stays empty.
    If initialList.Count = 1 AndAlso Val(printRange) > maxPages Then
      results.DisplayString = String.Empty
    Else
      For Each pageNumber As Integer In initialList
        If pageNumber <= maxPages Then
          If pageNumber = lastPage + 1 Then
            inRange = True
          Else
            If inRange Then
              output &= "-" & CStr(lastPage)
              inRange = False
              output &= ", " & pageNumber
            Else
              output &= ", " & pageNumber
            End If
          End If
          results.PagesToPrint.Add(pageNumber)
          lastPage = pageNumber
        End If
      Next

      If inRange Then
        output &= "-" & CStr(If(lastPage <= maxPages, lastPage, maxPages))
      End If

      If output IsNot Nothing AndAlso output.StartsWith(", ") Then
        ' TrimStart removes only the comma, leaving a leading space that the final Trim removes.
        output = output.TrimStart(","c)
      End If

      results.DisplayString = output.TrimStart(String.Empty).Trim()
    End If

    Return results
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CallsToOutsideLibraries)>
  Public Sub PerformDatabaseMigrations()
    ' Applies every pending migration in order up to the latest, against the connection string
    ' given at construction.
    Dim configuration As New Configuration()
    configuration.TargetDatabase = New DbConnectionInfo(_connectionString, "System.Data.SqlClient")
    Dim migrator As New DbMigrator(configuration)
    migrator.Update()
  End Sub

  Public Sub SetOption(criteria As OptionCriteria)
    ' Existence is checked first, so the choice between update and add does not depend on the
    ' value being written.
    Dim recordNeedsUpdate As Boolean = _optionsDal.Value.DoesOptionExist(criteria)

    If String.IsNullOrWhiteSpace(criteria.OptionValue) AndAlso Not String.IsNullOrWhiteSpace(criteria.DefaultStringValue) Then
      criteria.OptionValue = criteria.DefaultStringValue
    ElseIf String.IsNullOrWhiteSpace(criteria.OptionValue) AndAlso criteria.DefaultIntegerValue IsNot Nothing Then
      criteria.OptionValue = criteria.DefaultIntegerValue.Value
    End If

    ' Encryption replaces criteria.OptionValue in place, so after this call the caller's criteria
    ' holds the stored ciphertext, not the plain value.
    If System.Enum.IsDefined(GetType(EncryptedOptions), criteria.OptionKey) Then
      criteria.OptionValue = _EncryptString(criteria.OptionValue)
    End If

    If recordNeedsUpdate Then
      _optionsDal.Value.SetOption(criteria)
    Else
      _optionsDal.Value.AddOption(criteria)
    End If
  End Sub

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ThinWrapper)>
  Public Sub SetAuditingTriggers()
    ' Reads the option with no default, then switches the auditing trigger on the Options table to
    ' match.
    Dim auditingOptionValue As Boolean = GetBooleanOption(New OptionCriteria("audit_trigger_options"))
    _utilitiesDal.Value.SetAuditingTrigger("Options", auditingOptionValue)
  End Sub

  Public Function TestDatabaseConnection(connectionString As String) As Boolean
    ' Any exception from Open counts as failure; the Using block disposes the connection either
    ' way.
    Dim isSuccessful As Boolean

    Using conn As New SqlConnection(connectionString)
      Try
        conn.Open()
        isSuccessful = True
      Catch ex As Exception
        isSuccessful = False
      End Try
    End Using

    Return isSuccessful
  End Function

  Public Function TestDatabaseConnection(server As String, database As String) As Boolean
    ' Always uses Windows integrated security; no user name or password can be supplied.
    Dim connectionStringBuilder As New SqlConnectionStringBuilder
    Dim isSuccessful As Boolean

    connectionStringBuilder.DataSource = server
    connectionStringBuilder.IntegratedSecurity = True
    connectionStringBuilder.InitialCatalog = database

    Using conn As New SqlConnection(connectionStringBuilder.ConnectionString)
      Try
        conn.Open()
        isSuccessful = True
      Catch ex As Exception
        isSuccessful = False
      End Try
    End Using

    Return isSuccessful
  End Function

  Public Function CreateConnectionString(server As String, database As String, useIntegratedSecurity As Boolean, Optional username As String = "", Optional password As String = "") As String
    Dim connectionStringBuilder As New SqlConnectionStringBuilder
    connectionStringBuilder.DataSource = server
    connectionStringBuilder.IntegratedSecurity = useIntegratedSecurity
    connectionStringBuilder.InitialCatalog = database
    ' DBMSSOCN selects the TCP/IP network library.
    connectionStringBuilder.NetworkLibrary = "DBMSSOCN"

    ' Credentials are written only for SQL authentication, and only when both user name and
    ' password are present.
    If Not useIntegratedSecurity AndAlso Not String.IsNullOrWhiteSpace(username) AndAlso Not String.IsNullOrWhiteSpace(password) Then
      connectionStringBuilder.UserID = username
      connectionStringBuilder.Password = password
    End If

    Return connectionStringBuilder.ConnectionString
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CallsToOutsideLibraries)>
  Public Sub UpdateDatabase(targetMigration As String)
    ' Migrates to the named migration; Entity Framework also moves downward when the target is
    ' older than the database's current state.
    Dim configuration As New Configuration()
    configuration.TargetDatabase = New DbConnectionInfo(_connectionString, "System.Data.SqlClient")
    Dim migrator As New DbMigrator(configuration)
    migrator.Update(targetMigration)
  End Sub

  Public Sub UpdateBrateNoServerInfo(args As DPServerInfoArgs)
    ' A blank SQL Server version is filled from the server before the record is added or updated.
    If String.IsNullOrWhiteSpace(args.SQLServerVersion) Then
      args.SQLServerVersion = _utilitiesDal.Value.GetSqlServerVersionInfo()
    End If
    If _utilitiesDal.Value.DoesServerInfoRecordExists() Then
      _utilitiesDal.Value.UpdateBrateNoServerInfo(args)
    Else
      _utilitiesDal.Value.AddBrateNoServerInfo(args)
    End If

  End Sub
  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ThinWrapper)>
  Public Sub UpdateExportProfileLastExportDateTime(profileId As Integer, dateTime As DateTime)
    _utilitiesDal.Value.UpdateExportProfileLastExportDateTime(profileId, dateTime)
  End Sub

  Public Sub UpdateWorkstationDetails(brateNoVersion As String)
    ' Collects hardware, OS, user and application details for this machine and saves them,
    ' updating the record for this Windows user and machine name if one exists or adding one
    ' otherwise.
    Dim workstationDetails As New UpdateWorkstationDetailsArgs()

    workstationDetails.CPU = _GetCPUInformation()
    workstationDetails.BrateNoVersion = brateNoVersion
    workstationDetails.IsInternetConnected = _IsInternetConnected().ToString()
    ' Bytes are divided by 1,048,576 and rounded, e.g. 8,589,934,592 bytes gives "8,192 MB", with
    ' the group separator from the current culture.
    workstationDetails.Memory = String.Format("{0} MB", Math.Round(My.Computer.Info.TotalPhysicalMemory / (1024 * 1024)).ToString("N0"), 2).ToString()
    workstationDetails.OperatingSystem = String.Format("{0} {1}", My.Computer.Info.OSFullName.ToString(), System.Environment.OSVersion.ServicePack.ToString()).Trim()
    workstationDetails.WindowsUser = System.Environment.UserName
    workstationDetails.WorkstationName = System.Environment.MachineName
    workstationDetails.CPUArchitechture = If(Environment.Is64BitOperatingSystem, "x64", "x86")
    workstationDetails.Domain = Environment.UserDomainName
    workstationDetails.ComputerDescription = _GetComputerDescription()
    workstationDetails.ScreenResolution = _GetScreenResolution()
    workstationDetails.MaxDotNetVersion = _GetMaxDotNetVersion()
    workstationDetails.ShellVersion = _GetShellVersion()

    ' The record is keyed on both Windows user and machine name, so two users on one workstation
    ' get separate records.
    If _utilitiesDal.Value.DoesWorkstationInformationRecordExist(workstationDetails.WindowsUser, workstationDetails.WorkstationName) Then
      _utilitiesDal.Value.UpdateWorkstationDetails(workstationDetails)
    Else
      _utilitiesDal.Value.AddWorkstationDetails(workstationDetails)
    End If
  End Sub

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ThinWrapper)>
  Public Sub RebuildDatabaseIndexes()
    _utilitiesDal.Value.RebuildDatabaseIndexes()
  End Sub

  ''' <summary>
  ''' Resets every saved window position to 50, first for this workstation and then for the given
  ''' user.
  ''' </summary>
  Public Sub ResetFormPositions(userID As Long, workstation As String)
    Dim fields() As FieldInfo
    Dim type As Type = GetType(WorkStationWindowSettingsKeys)

    fields = type.GetFields(BindingFlags.Public Or BindingFlags.Static Or BindingFlags.FlattenHierarchy)

    ' Reads the value of each public shared field of WorkStationWindowSettingsKeys, inherited ones
    ' included through FlattenHierarchy, and uses its text as a workstation-scoped option key.
    For Each fieldName In fields.Select(Function(fieldInfo) fieldInfo.GetValue(Nothing))
      SetOption(New OptionCriteria With {
                .OptionKey = fieldName.ToString,
                .WorkstationName = workstation,
                .OptionValue = "50"
      })
    Next

    ' These eight keys are scoped by user rather than workstation; CInt throws OverflowException
    ' when userID is outside the Integer range.
    Dim userCriteria As New OptionCriteria
    userCriteria.OptionKey = "customer_grid_location_x"
    userCriteria.UserId = CInt(userID)
    userCriteria.OptionValue = "50"
    SetOption(userCriteria)

    userCriteria = New OptionCriteria
    userCriteria.OptionKey = "customer_grid_location_y"
    userCriteria.UserId = CInt(userID)
    userCriteria.OptionValue = "50"
    SetOption(userCriteria)

    userCriteria = New OptionCriteria
    userCriteria.OptionKey = "fullcommunitynewsfeed_location_x"
    userCriteria.UserId = CInt(userID)
    userCriteria.OptionValue = "50"
    SetOption(userCriteria)

    userCriteria = New OptionCriteria
    userCriteria.OptionKey = "fullcommunitynewsfeed_location_y"
    userCriteria.UserId = CInt(userID)
    userCriteria.OptionValue = "50"
    SetOption(userCriteria)

    userCriteria = New OptionCriteria
    userCriteria.OptionKey = "titleEdit_grid_location_x"
    userCriteria.UserId = CInt(userID)
    userCriteria.OptionValue = "50"
    SetOption(userCriteria)

    userCriteria = New OptionCriteria
    userCriteria.OptionKey = "titleEdit_grid_location_y"
    userCriteria.UserId = CInt(userID)
    userCriteria.OptionValue = "50"
    SetOption(userCriteria)

    userCriteria = New OptionCriteria
    userCriteria.OptionKey = "instrument_grid_location_x"
    userCriteria.UserId = CInt(userID)
    userCriteria.OptionValue = "50"
    SetOption(userCriteria)

    userCriteria = New OptionCriteria
    userCriteria.OptionKey = "instrument_grid_location_y"
    userCriteria.UserId = CInt(userID)
    userCriteria.OptionValue = "50"
    SetOption(userCriteria)
  End Sub

  ''' <summary>
  ''' Uses the same key for each zoom type as GetDefaultZoom; the two Select blocks must stay in
  ''' step or saved zooms will not be read back.
  ''' </summary>
  Public Sub SaveDefaultZoom(zoomType As DefaultZoomTypes, machineName As String, defaultZoom As String)
    Select Case zoomType
      Case DefaultZoomTypes.Default
        SetOption(New OptionCriteria("default_zoom") With {.WorkstationName = machineName, .OptionValue = defaultZoom})
      Case DefaultZoomTypes.BirthVault
        SetOption(New OptionCriteria("default_zoom_bv") With {.WorkstationName = machineName, .OptionValue = defaultZoom})
      Case DefaultZoomTypes.HighImage
        SetOption(New OptionCriteria("default_zoom_hi") With {.WorkstationName = machineName, .OptionValue = defaultZoom})
    End Select
  End Sub

  Public Sub SaveZipCode(zipCode As ZipCodeEntity)
    ' ZipCodeId 0 marks a new record; neither branch runs ValidateZipCodes.
    If zipCode.ZipCodeId = 0 Then
      _utilitiesDal.Value.AddZipCode(zipCode)
    Else
      _utilitiesDal.Value.UpdateZipCode(zipCode)
    End If
  End Sub

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ThinWrapper)>
  Public Function GetRegistrarOnDate(targetDate As DateTime?) As String
    Return _utilitiesDal.Value.GetRegistrarOnDate(targetDate)
  End Function
  ''' <summary>
  ''' Runs all three checks and collects every failure instead of stopping at the first, so a blank
  ''' city and a duplicate code give two items.
  ''' </summary>
  Public Function ValidateZipCodes(zipCode As ZipCodeEntity, isEdit As Boolean) As List(Of Core.ValidationItem)
    Dim validationResults As New List(Of Core.ValidationItem)
    Dim idToExclude As Integer

    If String.IsNullOrWhiteSpace(zipCode.City) Then
      validationResults.Add(New Core.ValidationItem("Zip code must have a City.", ErrorSeverity.Error, 0))
    End If

    If String.IsNullOrWhiteSpace(zipCode.State) Then
      validationResults.Add(New Core.ValidationItem("Zip code must have a State.", ErrorSeverity.Error, 0))
    End If

    ' When adding, -1 is passed as the id to exclude.
    idToExclude = If(isEdit, zipCode.ZipCodeId, -1)
    If _utilitiesDal.Value.IsZipCodeInUse(zipCode, idToExclude) Then
      validationResults.Add(New Core.ValidationItem("Code is already in use.", ErrorSeverity.Error, 0))
    End If

    Return validationResults
  End Function


#End Region

#Region "Private Methods"

  ''' <summary>
  ''' Converts the text to UTF-8 bytes, Base64-encodes them and encrypts that with the option key,
  ''' the form _DecryptString expects by default; blank input is returned unchanged.
  ''' </summary>
  Private Function _EncryptString(inValue As String) As String
    Dim outValue As String = inValue
    Dim security As BrateNoSecUtil.Security

    If Not String.IsNullOrWhiteSpace(inValue) Then
      Dim byteValue() As Byte
      Dim reJoined As String
      byteValue = System.Text.Encoding.UTF8.GetBytes(inValue)
      reJoined = Convert.ToBase64String(byteValue)

      security = New BrateNoSecUtil.Security()
      outValue = security.Encrypt(reJoined, "OPTION_KEY_PLACEHOLDER")
    End If
    Return outValue
  End Function
  ''' <summary>
  ''' Reverses _EncryptString by decrypting and then Base64-decoding to UTF-8 text, unless the
  ''' caller asks to skip decoding. When decoding fails the decrypted text itself is returned, for
  ''' values stored before Base64 was used; when decryption fails it retries with the class key and
  ''' then repeats the first call. If every attempt throws CryptographicException the stored value
  ''' comes back unchanged.
  ''' </summary>
  Private Function _DecryptString(optionValue As String, Optional bypassBase64DecodingOfEncryptedOption As Boolean = False) As String
    Dim outValue As String = optionValue
    Dim security As BrateNoSecUtil.Security
    Dim byteValue, byteValue0 As Byte()
    Dim reJoined As String

    If Not String.IsNullOrWhiteSpace(optionValue) Then
      security = New BrateNoSecUtil.Security()
      Try
        reJoined = security.Decrypt(optionValue, "")
        If bypassBase64DecodingOfEncryptedOption Then
          outValue = reJoined
        Else
          ' NUL characters are removed before decoding because FromBase64String rejects them.
          reJoined = reJoined.Replace(System.Convert.ToChar(&H0), "")
          reJoined = reJoined.Replace(System.Convert.ToChar(&H0), "")
          Try
            byteValue = System.Convert.FromBase64String(reJoined)
            outValue = System.Text.Encoding.UTF8.GetString(byteValue)
          Catch ex As FormatException
            'Old Data - Migrate at first occurrence to Encrypted Base64
            outValue = reJoined
          End Try
        End If
      Catch ex As System.FormatException
        'Old Data - Migrate at first occurrence to Encrypted Base64
        outValue = optionValue
      Catch ex As System.Security.Cryptography.CryptographicException
        'Old Base64 data needs to be migrated or possible different key exists.
        Try
          ' Second attempt with the class key, applying the same bypass and Base64 rules as the
          ' first.
          reJoined = security.Decrypt(optionValue, encryption_key)
          If bypassBase64DecodingOfEncryptedOption Then
            outValue = reJoined
          Else
            reJoined = reJoined.Replace(System.Convert.ToChar(&H0), "")
            Try
              byteValue = System.Convert.FromBase64String(reJoined)
              outValue = System.Text.Encoding.UTF8.GetString(byteValue)
            Catch formatEx As FormatException
              'Old Data - Migrate at first occurrence to Encrypted Base64
              outValue = reJoined
            End Try
          End If
        Catch ex2 As System.Security.Cryptography.CryptographicException
          'Data might have been corrupted during Base64 migration.  Try again with different key
          Try
            ' Repeats the first decryption call; a CryptographicException here returns the stored
            ' value unchanged.
            reJoined = security.Decrypt(optionValue, "")
            If bypassBase64DecodingOfEncryptedOption Then
              outValue = reJoined
            Else
              reJoined = reJoined.Replace(System.Convert.ToChar(&H0), "")
              Try
                byteValue0 = System.Convert.FromBase64String(reJoined)
                outValue = System.Text.Encoding.UTF8.GetString(byteValue0)
              Catch formatEx2 As FormatException
                'Old Data - Migrate at first occurrence to Encrypted Base64
                outValue = reJoined
              End Try
            End If
          Catch ex3 As System.Security.Cryptography.CryptographicException
            'do not change old data.  Return Original
            outValue = optionValue
          End Try
        End Try
      End Try
    End If
    Return outValue
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Exception)>
  Private Function _GetComputerDescription() As String
    Dim computerDescription As String = String.Empty

    Try
      Dim registryKey As String = "HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Services\lanmanserver\parameters"
      Dim result As Object = Registry.GetValue(registryKey, "srvcomment", Nothing)

      If result IsNot Nothing Then
        computerDescription = DirectCast(result, String)
      End If
    Catch ex As Exception
      computerDescription = "Unable to obtain"
    End Try

    Return computerDescription
  End Function

  ''' <summary>
  ''' Queries WMI for each processor and joins "Name - MaxClockSpeed" entries, e.g. "CPU A - 3400,
  ''' CPU B - 3400"; Trim and then TrimEnd remove the trailing ", ".
  ''' </summary>
  Private Function _GetCPUInformation() As String
    Dim cpuInfo As New System.Text.StringBuilder
    Dim cpuQuery As String = "Select * from Win32_Processor"
    Dim cpuSearcher As New ManagementObjectSearcher(cpuQuery)
    Dim cpuCollection As ManagementObjectCollection = cpuSearcher.Get()

    For Each processor As ManagementObject In cpuCollection
      cpuInfo.AppendFormat("{0} - {1}, ", processor("Name"), processor("MaxClockSpeed"))
    Next

    Return cpuInfo.ToString().Trim().TrimEnd(","c)
  End Function

  ''' <summary>
  ''' Reads the Release value from the 32-bit registry view; a missing key or value returns an empty
  ''' string, which makes _GetMaxDotNetVersion use the older scan.
  ''' </summary>
  Private Function _Get45PlusFromRegistry() As String
    Dim from45PlusVersion As String = String.Empty

    Using key As RegistryKey = RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, RegistryView.Registry32).OpenSubKey("SOFTWARE\Microsoft\NET Framework Setup\NDP\v4\Full\")
      If key IsNot Nothing AndAlso key.GetValue("Release") IsNot Nothing Then
        from45PlusVersion = _GetDotNetVersionFromRelease(CInt(key.GetValue("Release")))
      End If
    End Using

    Return from45PlusVersion
  End Function

  ''' <summary>
  ''' Maps a Release number to a framework label by descending thresholds, e.g. 394806 gives "4.6.2"
  ''' and 461814 gives "&gt; 4.7.2"; anything below 378389 returns an empty string.
  ''' </summary>
  Private Function _GetDotNetVersionFromRelease(releaseKey As Integer) As String
    Dim dotNetRelease As String = String.Empty

    ' Checking the version using >= enables forward compatibility.
    If releaseKey > 461808 Then
      dotNetRelease = "> 4.7.2"
    ElseIf releaseKey = 461808 Then
      dotNetRelease = "4.7.2"
    ElseIf releaseKey >= 461308 Then
      dotNetRelease = "4.7.1"
    ElseIf releaseKey >= 460798 Then
      dotNetRelease = "4.7"
    ElseIf releaseKey >= 394802 Then
      dotNetRelease = "4.6.2"
    ElseIf releaseKey >= 394254 Then
      dotNetRelease = "4.6.1"
    ElseIf releaseKey >= 393295 Then
      dotNetRelease = "4.6"
    ElseIf releaseKey >= 379893 Then
      dotNetRelease = "4.5.2"
    ElseIf releaseKey >= 378675 Then
      dotNetRelease = "4.5.1"
    ElseIf releaseKey >= 378389 Then
      dotNetRelease = "4.5"
    End If

    Return dotNetRelease
  End Function

  Private Function _GetMaxDotNetVersion() As String
    ' The 4.5-and-later check runs first, and the subkey scan is used only when it yields nothing.
    Dim maxDotNetVersion As String = _Get45PlusFromRegistry()

    If String.IsNullOrWhiteSpace(maxDotNetVersion) Then
      maxDotNetVersion = _GetUpTo4FromRegistry()
    End If

    Return maxDotNetVersion
  End Function

  ''' <summary>
  ''' Walks the "v"-prefixed subkeys under NDP, reading Version from each key or, when that key has
  ''' none, from each of its subkeys. versionNumber is overwritten on every visit, so the value
  ''' returned comes from the last key visited in enumeration order.
  ''' </summary>
  Private Function _GetUpTo4FromRegistry() As String
    Dim versionNumber As String = String.Empty

    Using ndpKey As RegistryKey = RegistryKey.OpenRemoteBaseKey(RegistryHive.LocalMachine, "").OpenSubKey("SOFTWARE\Microsoft\NET Framework Setup\NDP\")
      Dim versions() As String = ndpKey.GetSubKeyNames()

      For Each version As String In versions
        If version.StartsWith("v", StringComparison.OrdinalIgnoreCase) Then
          Dim versionKey As RegistryKey = ndpKey.OpenSubKey(version)
          versionNumber = CStr(versionKey.GetValue("Version", ""))
          Dim sp As String = versionKey.GetValue("SP", "").ToString()
          Dim install As String = versionKey.GetValue("Install", "").ToString()

          If Not String.IsNullOrWhiteSpace(versionNumber) Then
            Continue For
          End If

          Dim subKeys() As String = versionKey.GetSubKeyNames

          For Each subKey As String In subKeys
            Dim keySubVersion As RegistryKey = versionKey.OpenSubKey(subKey)
            versionNumber = CStr(keySubVersion.GetValue("Version", ""))

            If versionNumber <> "" Then
              sp = keySubVersion.GetValue("SP", "").ToString()
            End If

            install = keySubVersion.GetValue("Install", "").ToString()
          Next
        End If
      Next
    End Using

    Return versionNumber
  End Function

  ''' <summary>
  ''' Splits the template on spaces and replaces each token containing "{" with the option value
  ''' named by the token minus its braces, e.g. "Print {x} Report" with option x = "Deeds" gives
  ''' "Print Deeds Report". Punctuation next to a placeholder becomes part of the option key, and
  ''' any placeholder that resolves to blank makes the whole result empty.
  ''' </summary>
  Private Function _GetMenuItemDisplayText(formatString As String) As String
    Dim parts As String() = formatString.Split(" "c)
    Dim output As String = String.Empty
    Dim functionName As String = String.Empty
    Dim replaceValue As String = String.Empty

    For Each part As String In parts
      If part.Contains("{") Then
        functionName = part.Replace("{", String.Empty).Replace("}", String.Empty)
        replaceValue = _optionsDal.Value.GetOptionValue(New OptionCriteria(functionName))

        ' For the pay_order_inst option a numeric value is an instrument id, replaced by that
        ' instrument's name in proper case.
        If IsNumeric(replaceValue) AndAlso functionName.Equals("pay_order_inst", StringComparison.OrdinalIgnoreCase) Then
          Dim instrumentDal = New InstrumentDal(_connectionString)
          Dim instrumentEntity = instrumentDal.GetInstrumentEntity(CInt(replaceValue), False)
          replaceValue = StrConv(instrumentEntity.Name, VbStrConv.ProperCase)
        End If

        If String.IsNullOrWhiteSpace(replaceValue) Then
          output = String.Empty
          Return output
        End If

        ' Each piece is appended after a space, so the result starts with one that the final Trim
        ' removes.
        output = String.Format("{0} {1}", output, replaceValue)
      Else
        output = String.Format("{0} {1}", output, part)
      End If
    Next

    Return output.Trim()
  End Function

  Private Function _GetShellVersion() As String
    ' Reads the file version of the shell executable in the application's base directory; an empty
    ' string when the file is absent.
    Dim version As String = String.Empty
    Dim exeLocation As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "BrateNoShell.exe")

    If IO.File.Exists(exeLocation) Then
      Dim fileVersion = FileVersionInfo.GetVersionInfo(exeLocation)
      version = fileVersion.FileVersion
    End If

    Return version
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.UnhandledExceptions)>
  Private Function _GetScreenResolution() As String
    Dim resolutions As String = String.Empty

    Try
      Dim dispDeviceName As String
      Dim sDeviceName As String

      For Each scr As System.Windows.Forms.Screen In System.Windows.Forms.Screen.AllScreens
        dispDeviceName = scr.DeviceName

        If dispDeviceName.IndexOf(CChar("" & Chr(0))) = -1 Then
          sDeviceName = dispDeviceName
        Else
          sDeviceName = Left(dispDeviceName, dispDeviceName.IndexOf(CChar("" & Chr(0))))
        End If

        resolutions &= String.Format("{0} - {1}x{2}; ", sDeviceName, scr.Bounds.Width, scr.Bounds.Height)
      Next
    Catch ex As Exception
      resolutions = "Unable to obtain"
    End Try

    Return resolutions
  End Function

  Private Function _IsInternetConnected() As Boolean
    ' Pings a fixed public host name; False unless the ping succeeds.
    Dim isConnected As Boolean

    Try
      If My.Computer.Network.Ping("www.Google.com") Then
        isConnected = True
      End If
    Catch ex As Exception
      ' With no network or no name resolution Ping throws instead of returning False.
    End Try

    Return isConnected
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CallsToOutsideLibraries)>
  Private Function _LoadEventLogDal() As EventLogDal
    If String.IsNullOrWhiteSpace(_connectionString) Then
      Return New EventLogDal()
    Else
      Return New EventLogDal(_connectionString)
    End If
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CallsToOutsideLibraries)>
  Private Function _LoadOptionsDal() As OptionsDal
    If String.IsNullOrWhiteSpace(_connectionString) Then
      Return New OptionsDal()
    Else
      Return New OptionsDal(_connectionString)
    End If
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CallsToOutsideLibraries)>
  Private Function _LoadUtilitiesDal() As UtilitiesDal
    If String.IsNullOrWhiteSpace(_connectionString) Then
      Return New UtilitiesDal()
    Else
      Return New UtilitiesDal(_connectionString)
    End If
  End Function

#End Region

#Region "Helper Methods"

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ThinWrapper)>
  Public Function GetWorkstationNames() As List(Of String)
    Return _utilitiesDal.Value.GetWorkstationNames()
  End Function
  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CallsToOutsideLibraries)>
  Private Sub _InitializeDals()
    _eventLogDal = New Lazy(Of EventLogDal)(
      Function()
        Return _LoadEventLogDal()
      End Function)
    _utilitiesDal = New Lazy(Of UtilitiesDal)(
      Function()
        Return _LoadUtilitiesDal()
      End Function)
    _optionsDal = New Lazy(Of OptionsDal)(
      Function()
        Return _LoadOptionsDal()
      End Function)
  End Sub

#End Region

End Class
