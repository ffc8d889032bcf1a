' Reads and writes the application's database through a `BrateNoDataContext` built from one
' connection string that is fixed when the class is constructed. Most public methods open their
' own short-lived context, run one LINQ query, raw SQL statement or save, and dispose the context
' before returning. The data covered includes event log rows, export profiles, zip codes,
' workstation and server information, state and menu lookups, license days, and the registrar on a
' given date. Maintenance SQL covers backups, index rebuilds, trigger switching and migration
' history. `UpdateFileNumberGroup` and `GetFileNumberGroup` alone can take a caller's context, so
' their private helpers run inside the caller's unit of work instead of a fresh one.
Imports System.Data.Entity
Imports System.Data.Entity.Infrastructure
Imports System.Data.SqlClient
Imports BrateNo.Common.POCO.Lookups
Imports System.Linq.Expressions
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.DataAccess.Data
Imports BrateNo.Common
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNoSecUtil
Imports System.Text
Imports System.IO
Namespace DAL

    Partial Public Class UtilitiesDal

#Region "Fields"
        ''' <summary>
        ''' Holds only the connection string, never a live context or connection, so an instance can
        ''' be reused across calls and each method gets its own isolated context from this value.
        ''' </summary>
        ReadOnly _connectionString As String
#End Region

#Region "Constructors"
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.UsesMySettings)>
        Public Sub New()
            ' Default construction reads the primary connection string from the application
            ' settings.
            _connectionString = My.Settings.PrimaryConnectionString
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.UsesMySettings)>
        Public Sub New(connectionString As String)
            ' Lets a caller point every method of this instance at any database, for example a
            ' second server, by passing its connection string directly.
            _connectionString = connectionString
        End Sub

#End Region


#Region "Purely Use Dal - No BLL Method"

        ''' <summary>
        ''' Inserts one event log row. When a user name is given but `UserId` is missing or 0, it
        ''' first looks up the id with a case-insensitive name match and writes the result back into
        ''' the passed args object, so the caller sees the resolved id afterwards. If the name
        ''' matches no user, `UserId` gets the default value of the selected id's type. If two users
        ''' differ only in case, `SingleOrDefault` throws `InvalidOperationException` before
        ''' anything is saved.
        ''' </summary>
        Public Sub AddEventLog(eventLogArgs As EventLogArgs)
            Using context As New BrateNoDataContext(_connectionString)
                'Instantiate our event log entry:
                Dim eventLogEntity As New EventLogEntity()

                'If we have a user name passed in but no userId we are going to try to find it:
                If Not String.IsNullOrWhiteSpace(eventLogArgs.UserName) AndAlso ( _
                    Not eventLogArgs.UserId.HasValue OrElse eventLogArgs.UserId = 0 _
                    ) Then

                    'Determine if we can get the user id:
                    eventLogArgs.UserId = (From user As UserEntity In context.UserEntities
                                           Where user.UserName.ToUpper =
                                               eventLogArgs.UserName.ToUpper
                                           Select user.UserId).SingleOrDefault
                End If

                'Migrate the values to the entity:
                With eventLogEntity
                    .Details = eventLogArgs.Details
                    .DueDateTime = eventLogArgs.DueDateTime
                    .EntryDateTime = eventLogArgs.EntryDateTime
                    ' `EventDateTime` always comes from this machine's clock at insert time, while
                    ' `EntryDateTime` and `DueDateTime` are taken unchanged from the caller.
                    .EventDateTime = Date.Now
                    .ItemId = eventLogArgs.ItemId
                    .ItemType = eventLogArgs.ItemType
                    .Title = eventLogArgs.Title
                    ' May hold the id found by the name lookup above rather than the one the
                    ' caller supplied.
                    .UserId = eventLogArgs.UserId
                    .Workstation = eventLogArgs.Workstation
                    .WorkflowTaskId = eventLogArgs.WorkflowTaskId
                End With

                'Add the new event log entry to the db
                context.EventLogEntities.Add(eventLogEntity)

                'Save the changes:
                context.SaveChanges()
            End Using
        End Sub

        ''' <summary>
        ''' Writes a full SQL Server backup into `uncInstallPath`. The command timeout is raised to
        ''' 360 seconds so large databases can finish. The directory check runs on this machine, but
        ''' the `BACKUP TO DISK` path is opened by the SQL Server service, so the path must be
        ''' reachable from the server as well. That is why a UNC share is expected.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.RequiresConnectionToDatabase)>
        Public Sub BackupDatabase(uncInstallPath As String, databaseName As String, bratenoVersion As String)
            Using context As New BrateNoDataContext(_connectionString)
                'If the path cannot be found we need to create the directory:
                If Not Directory.Exists(uncInstallPath) Then
                    ' `CreateDirectory` also creates any missing parent folders, so a nested path
                    ' needs only this single call.
                    Directory.CreateDirectory(uncInstallPath)
                End If
                'We need to make sure the database backup doesn't time out:
                context.Database.CommandTimeout = 360

                'The name of the database backup file will be databaseName_2_21_xxxxxxxx_TIMESTAMP
                Dim backupFileName As String = $"{databaseName}_{bratenoVersion.Replace(".", "_")}_{Now.ToString("MMddyyyy_HHmm")}"
                ' Dots in the version become underscores and a month-day-year, hour-minute stamp
                ' is appended. For example, database "Main" with version "2.21.5" gives a name of
                ' the form `Main_2_21_5_MMddyyyy_HHmm.bak` inside `uncInstallPath`. Runs of the
                ' same minute produce the same name, and `WITH FORMAT` rewrites that media. The
                ' SQL is sent with `DoNotEnsureTransaction` because SQL Server refuses to run
                ' `BACKUP` inside a user transaction. Database name, file path and backup name all
                ' travel as parameters.
                Dim filePath = Path.Combine(uncInstallPath, $"{backupFileName}.bak").TrimEnd("_"c)

                'The database backup script:
                Dim sqlScript As String = "BACKUP DATABASE @databaseName TO DISK = @filePath WITH FORMAT, " +
                                          "MEDIANAME='BrateNoBackups', NAME = @backupName"

                'Execute the backup script created above:
                context.Database.ExecuteSqlCommand(TransactionalBehavior.DoNotEnsureTransaction, sqlScript,
                                                   New SqlParameter("@databaseName", databaseName),
                                                   New SqlParameter("@filePath", filePath),
                                                   New SqlParameter("@backupName", $"Full backup of {databaseName}"))
            End Using
        End Sub

        ''' <summary>
        ''' Inserts the profile object exactly as passed, with no duplicate check. Use
        ''' `DoesExportProfileExistForWorkstation` first when the name and workstation pair must
        ''' stay unique. Any store-generated key is written back onto the passed instance by
        ''' `SaveChanges`.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseHelpersForUnitTesting)>
        Public Sub AddExportProfile(exportProfileEntity As ExportProfileEntity)
            'Nothing out of the ordinary here:
            Using context As New BrateNoDataContext(_connectionString)
                context.ExportProfileEntities.Add(exportProfileEntity)
                context.SaveChanges()
            End Using
        End Sub

        ''' <summary>
        ''' Adds a new server information row stamped with this machine's current time.
        ''' `UpdateBrateNoServerInfo` edits only the first row a query returns, and
        ''' `DoesServerInfoRecordExists` reports whether any row exists at all. Inserting a second
        ''' row therefore leaves one row that the update method may never touch.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseHelpersForUnitTesting)>
        Public Sub AddBrateNoServerInfo(args As DPServerInfoArgs)
            Using context As New BrateNoDataContext(_connectionString)
                'Create the new server record:
                Dim serverEntity As New ServerInfoEntity With {.DateStamp = Now,
                                                               .BrateNoServerVersion = args.BrateNoServerVersion,
                                                               .OperatingSystem = args.OperatingSystem,
                                                               .SQLServerName = args.SQLServerName,
                                                               .SQLServerVersion = args.SQLServerVersion,
                                                               .CPU = args.CPU,
                                                               .Memory = args.Memory,
                                                               .FreeDiskSpace = args.FreeDiskSpace}

                'Add the serverInfo to the database:
                context.ServerInfoEntities.Add(serverEntity)
                context.SaveChanges()
            End Using
        End Sub

        ''' <summary>
        ''' Inserts the zip code as given. `IsZipCodeInUse` is the separate check for an existing
        ''' row with the same Zip value.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseHelpersForUnitTesting)>
        Public Sub AddZipCode(zipCode As ZipCodeEntity)
            Using context As New BrateNoDataContext(_connectionString)
                context.ZipCodeEntities.Add(zipCode)
                context.SaveChanges()
            End Using
        End Sub

        ''' <summary>
        ''' Copies every field of the passed zip code onto the stored row with the same `ZipCodeId`
        ''' and saves. The id must already exist. With no match, `zipCodeEntityToUpdate` is Nothing
        ''' and the `With` block throws `NullReferenceException` before any save.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.UpdatesDatabaseRecords)>
        Public Sub UpdateZipCode(zipCode As ZipCodeEntity)
            Using context As New BrateNoDataContext(_connectionString)
                Dim zipCodeEntityToUpdate As ZipCodeEntity = (From zipCodeEntity In
                                                                      context.ZipCodeEntities
                                                              Where zipCodeEntity.ZipCodeId = zipCode.ZipCodeId
                                                              Select zipCodeEntity).SingleOrDefault

                'Migrate the changed to the entity:
                With zipCodeEntityToUpdate
                    ' Reassigning the key with the value it was matched on leaves it unchanged, so
                    ' only the other columns can actually differ in the generated UPDATE.
                    .ZipCodeId = zipCode.ZipCodeId
                    .City = zipCode.City
                    .County = zipCode.County
                    .Lat = zipCode.Lat
                    .Lon = zipCode.Lon
                    .State = zipCode.State
                    .Type = zipCode.Type
                    .Zip = zipCode.Zip
                End With

                'Save the changes:
                context.SaveChanges()
            End Using
        End Sub

        ''' <summary>
        ''' Inserts a workstation row. `DateStamp` and `FirstRunDateTime` both come from separate
        ''' reads of `Now`, so they can differ by a few milliseconds. `UpdateWorkstationDetails`
        ''' never assigns `FirstRunDateTime`, so that column keeps this first insert time for the
        ''' life of the row. Note the property name mapping: `MaxDotNet` receives
        ''' `args.MaxDotNetVersion`.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseHelpersForUnitTesting)>
        Public Sub AddWorkstationDetails(args As UpdateWorkstationDetailsArgs)
            Using context As New BrateNoDataContext(_connectionString)
                Dim workstationDetail As New WorkstationDetailEntity With {.CPU = args.CPU,
                                                                           .DateStamp = Now,
                                                                           .BrateNoVersion = args.BrateNoVersion,
                                                                           .FirstRunDateTime = Now,
                                                                           .IsInternetConnected = args.
                                                                               IsInternetConnected,
                                                                           .Memory = args.Memory,
                                                                           .OperatingSystem = args.OperatingSystem,
                                                                           .WindowsUser = args.WindowsUser,
                                                                           .WorkstationName = args.WorkstationName,
                                                                           .Domain = args.Domain,
                                                                           .ScreenResolution = args.ScreenResolution,
                                                                           .ComputerDescription = args.
                                                                               ComputerDescription,
                                                                           .CPUArchitechture = args.CPUArchitechture,
                                                                           .MaxDotNet = args.MaxDotNetVersion,
                                                                           .ShellVersion = args.ShellVersion
                                                                           }

                'Add the workstation details to the database:
                context.WorkstationDetailEntities.Add(workstationDetail)
                context.SaveChanges()
            End Using
        End Sub


        ''' <summary>
        ''' Removes the profile with this id. An unknown id is a silent no-op, because the save only
        ''' runs when the profile was found.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DeletesDatabaseRecords)>
        Public Sub DeleteExportProfile(profileId As Integer)
            Using context As New BrateNoDataContext(_connectionString)
                Dim foundExportProfile As ExportProfileEntity = (From exportProfile In context.ExportProfileEntities
                                                                 Where exportProfile.ProfileID = profileId
                                                                 Select exportProfile).SingleOrDefault

                'Make sure the export profile exists based upon the profileId:
                If foundExportProfile IsNot Nothing Then
                    context.ExportProfileEntities.Remove(foundExportProfile)
                    context.SaveChanges()
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Only `ZipCodeId` of the argument is used, so a detached or partially filled entity is
        ''' enough. The row is reloaded in this context before `Remove`, because EF can only delete
        ''' an entity it is tracking. A missing id does nothing.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseCleanupForUnitTesting)>
        Public Sub DeleteZipCode(zipCodeEntity As ZipCodeEntity)
            Using context As New BrateNoDataContext(_connectionString)
                Dim zipCode As ZipCodeEntity = (From zce In context.ZipCodeEntities
                                                Where zce.ZipCodeId = zipCodeEntity.ZipCodeId
                                                Select zce).FirstOrDefault
                'Make sure the zipCode exists before calling delete method:
                If zipCode IsNot Nothing Then
                    context.ZipCodeEntities.Remove(zipCode)
                    context.SaveChanges()
                End If
            End Using
        End Sub

        ''' <summary>
        ''' True when any profile has exactly this name on exactly this workstation. Both tests must
        ''' hold. The VB `And` is translated to SQL `AND`, and the comparison runs in SQL Server, so
        ''' case sensitivity follows the column collation rather than .NET rules.
        ''' </summary>
        Public Function DoesExportProfileExistForWorkstation(profileName As String, workstationName As String) As Boolean
            Dim doesEpExists As Boolean = False
            Using context As New BrateNoDataContext(_connectionString)
                doesEpExists = context.ExportProfileEntities.Any(Function(entity) entity.Name = profileName _
                                                                             And entity.Workstation = workstationName)
            End Using
            Return doesEpExists
        End Function


        ''' <summary>
        ''' Sets only `LastExport` on an existing profile, so the UPDATE touches that single column.
        ''' An unknown id is ignored without error.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.UpdatesDatabaseRecords)>
        Public Sub UpdateExportProfileLastExportDateTime(profileId As Integer, dateTime As Date)
            Using context As New BrateNoDataContext(_connectionString)
                'Retrieve the export profile to update:
                Dim foundExportProfile As ExportProfileEntity = (From exportProfile In context.ExportProfileEntities
                                                                 Where exportProfile.ProfileID = profileId
                                                                 Select exportProfile).SingleOrDefault
                'Make sure the profile exists before attempting to change/save changes:
                If foundExportProfile IsNot Nothing Then
                    foundExportProfile.LastExport = dateTime
                    context.SaveChanges()
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Saves a detached file number group as fully modified. With no outside context, a private
        ''' context is created and disposed here. With an outside context, `SaveChanges` on it also
        ''' commits every other pending change the caller has made in that context. EF throws if
        ''' that context already tracks a different instance with the same key.
        ''' </summary>
        Public Sub UpdateFileNumberGroup(fileNumberGroup As FileNumberGroupEntity, outsideContext As BrateNoDataContext)
            'No context from the caller so we create our own:
            If outsideContext Is Nothing Then
                Using context As New BrateNoDataContext(_connectionString)
                    _UpdateFileNumberGroup(fileNumberGroup, context)
                End Using
                ' Return is required so the own-context path does not fall through and call the
                ' helper a second time with a Nothing context.
                Return
            End If

            'Use the parent context:
            _UpdateFileNumberGroup(fileNumberGroup, outsideContext)

        End Sub

        ''' <summary>
        ''' True when the server information table has at least one row; its contents are not
        ''' examined.
        ''' </summary>
        Public Function DoesServerInfoRecordExists() As Boolean
            Dim result As Boolean
            Using context As New BrateNoDataContext(_connectionString)
                Dim query As IQueryable(Of ServerInfoEntity) = From workstationDetail As ServerInfoEntity In
                                                                  context.ServerInfoEntities
                                                               Select workstationDetail

                ' `Any` is translated to an `EXISTS` query, so no rows are loaded.
                result = query.Any
            End Using
            Return result
        End Function

        ''' <summary>
        ''' True only when a row matches both the Windows user and the workstation name. The same
        ''' machine used by another user does not count.
        ''' </summary>
        Public Function DoesWorkstationInformationRecordExist(windowsUser As String,
                                                              workstationName As String) As Boolean
            Using context As New BrateNoDataContext(_connectionString)
                Dim query As IQueryable(Of WorkstationDetailEntity) = From workstationDetail As WorkstationDetailEntity In
                                                                      context.WorkstationDetailEntities
                                                                      Where workstationDetail.WindowsUser = windowsUser And
                                                                            workstationDetail.WorkstationName = workstationName

                ' Returning from inside `Using` still disposes the context, and the query has
                ' already run by then because `Any` executes immediately.
                Return query.Any

            End Using
        End Function

        ''' <summary>
        ''' Builds a sorted query and a projection on top of it. Both run as one SQL statement when
        ''' `ToList` executes, producing items with the class name as text and the class id as
        ''' value.
        ''' </summary>
        Public Function GetClassComboBoxItems() As List(Of StandardComboBoxItem)
            Dim classList As List(Of StandardComboBoxItem)
            Using context As New BrateNoDataContext(_connectionString)
                Dim sortedResults = From foundClass As ClassEntity In
                                        context.ClassEntities
                                    Order By foundClass.ClassName

                Dim mappedList = From foundClass As ClassEntity In
                                     sortedResults
                                 Select New StandardComboBoxItem With {.DisplayText = foundClass.ClassName,
                                                                       .Value = foundClass.ClassId}

                ' Materializing here is required: the context is disposed at `End Using`, so a
                ' deferred query returned after that point could no longer run.
                classList = mappedList.ToList
            End Using
            Return classList
        End Function

        ''' <summary>
        ''' Returns the defined length of several text columns, keyed by `FeeInputInternalTypes`
        ''' member name, so input fields can be sized to what the database accepts. `COL_LENGTH`
        ''' reports bytes, not characters. For example, an `nvarchar(40)` column gives 80 and a
        ''' `varchar(40)` column gives 40. Six queries produce seven entries, because one party name
        ''' length serves two keys.
        ''' </summary>
        Public Function GetFeeInputLengths() As List(Of StringIntegerContainer)
            Dim listToReturn As New List(Of StringIntegerContainer)
            Using context As New BrateNoDataContext(_connectionString)
                ' The key text comes from `Enum.GetName`, e.g. "AssessmentNumber", so callers must
                ' match on member names, not numeric values.
                Dim assessorNumbersLength = context.Database.SqlQuery(Of Short)("SELECT COL_LENGTH('dbo.AssessorNumbers', 'AssessorNumber')").SingleOrDefault
                listToReturn.Add(New StringIntegerContainer(
                                 [Enum].GetName(GetType(FeeInputInternalTypes), FeeInputInternalTypes.AssessmentNumber),
                                 assessorNumbersLength))

                Dim instrumentBookLength = context.Database.SqlQuery(Of Short)("SELECT COL_LENGTH('dbo.DocInstruments', 'Book')").SingleOrDefault
                listToReturn.Add(New StringIntegerContainer(
                                 [Enum].GetName(GetType(FeeInputInternalTypes), FeeInputInternalTypes.Book),
                                 instrumentBookLength))

                Dim documentsFileNumberLength = context.Database.SqlQuery(Of Short)("SELECT COL_LENGTH('dbo.Documents', 'FileNumber')").SingleOrDefault
                listToReturn.Add(New StringIntegerContainer(
                                 [Enum].GetName(GetType(FeeInputInternalTypes), FeeInputInternalTypes.FileNumber),
                                 documentsFileNumberLength))

                ' Grantor and grantee names share the single `PartyName` column, so the same
                ' length is reused for both entries below.
                Dim namesLength = context.Database.SqlQuery(Of Short)("SELECT COL_LENGTH('dbo.Parties', 'PartyName')").SingleOrDefault
                listToReturn.Add(New StringIntegerContainer(
                                 [Enum].GetName(GetType(FeeInputInternalTypes), FeeInputInternalTypes.GrantorSigner),
                                 namesLength))
                ' Second entry built from the `namesLength` already read, with no extra query.
                listToReturn.Add(New StringIntegerContainer(
                                 [Enum].GetName(GetType(FeeInputInternalTypes), FeeInputInternalTypes.GranteeReceiver),
                                 namesLength))

                Dim pageLength = context.Database.SqlQuery(Of Short)("SELECT COL_LENGTH('dbo.DocInstruments', 'Page')").SingleOrDefault
                listToReturn.Add(New StringIntegerContainer(
                                 [Enum].GetName(GetType(FeeInputInternalTypes), FeeInputInternalTypes.Page),
                                 pageLength))

                ' Last of the seven entries; the list keeps the insertion order used above.
                Dim certificateNumberLength = context.Database.SqlQuery(Of Short)("SELECT COL_LENGTH('dbo.TorrensCertificates', 'CertificateNumber')").SingleOrDefault
                listToReturn.Add(New StringIntegerContainer(
                                 [Enum].GetName(GetType(FeeInputInternalTypes), FeeInputInternalTypes.TCertificate),
                                 certificateNumberLength))

            End Using
            Return listToReturn
        End Function

        ''' <summary>
        ''' Returns a copy of the field with its identifying properties carried over, plus the SQL
        ''' data type and maximum length read from the system catalog for the given table and
        ''' column. When no column matches, `DataType` and `MaxLength` stay at their defaults and
        ''' the copy is still returned. The passed field itself is never modified.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.RequiresConnectionToDatabase)>
        Public Function LoadMelriBexField(field As MelriBexField) As MelriBexField
            Dim returnField As New MelriBexField
            Dim queryString As New StringBuilder

            returnField.TableName = field.TableName
            returnField.MelriBexFieldName = field.MelriBexFieldName
            returnField.Field = field.Field
            returnField.PropertyFieldName = field.PropertyFieldName
            returnField.AllowMappingFromMultipleSourceFields = field.AllowMappingFromMultipleSourceFields

            queryString.Append("SELECT ")
            queryString.Append("t.name 'DataType', ")
            ' `max_length` is cast to varchar so it maps onto the string `MaxLength` property of
            ' `MelriBexFieldColumns`. It is in bytes, so an `nvarchar(25)` column reads "50".
            queryString.Append("CAST(c.max_length as varchar(15)) 'MaxLength' ")
            queryString.Append("FROM sys.columns c ")
            queryString.Append("INNER JOIN ")
            queryString.Append("sys.types t ON c.user_type_id = t.user_type_id ")
            ' `OBJECT_NAME` ignores the schema. If two schemas contain a table of this name with
            ' the same column, two rows return and `SingleOrDefault` throws.
            queryString.Append("WHERE OBJECT_NAME(c.object_id) = @tableName ")
            queryString.Append("AND c.Name = @fieldName")

            Using context As New BrateNoDataContext(_connectionString)
                ' Null names are replaced by empty strings so each `SqlParameter` has a value to
                ' send. An empty name matches no column, which leads to the defaults-only copy.
                Dim foundField = context.Database.SqlQuery(Of MelriBexFieldColumns)(queryString.ToString,
                                                                                New SqlParameter("@tableName", If(field.TableName, String.Empty)),
                                                                                New SqlParameter("@fieldName", If(field.MelriBexFieldName, String.Empty))).SingleOrDefault
                If foundField IsNot Nothing Then
                    ' Assigned only inside the found branch, so `DataType` and `MaxLength` are
                    ' always both set or both left unset.
                    returnField.DataType = foundField.DataType

                    '-1 means varchar(max) in SQL server so instead just enter MAX:
                    returnField.MaxLength = If(foundField.MaxLength.Equals("-1", StringComparison.OrdinalIgnoreCase),
                                               "MAX",
                                               foundField.MaxLength)

                End If
            End Using
            Return returnField
        End Function

        ''' <summary>
        ''' Finds the file number group linked to one instrument, either in a fresh context or in
        ''' the caller's. Passing the caller's context keeps the returned entity tracked there, so
        ''' it can be changed and saved in the same unit of work.
        ''' </summary>
        Public Function GetFileNumberGroup(autoFileEnabled As Boolean, instrumentId As Integer, outsideContext As BrateNoDataContext) As FileNumberGroupEntity
            'No context from the caller so we create our own:
            If outsideContext Is Nothing Then
                Using context As New BrateNoDataContext(_connectionString)
                    Return _GetFileNumberGroup(autoFileEnabled, instrumentId, context)
                End Using
            End If

            'Use the parent context:
            Return _GetFileNumberGroup(autoFileEnabled, instrumentId, outsideContext)
        End Function


        ''' <summary>
        ''' Loads one export profile by id; returns Nothing when the id does not exist.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.RequiresConnectionToDatabase)>
        Public Function GetEpxortProfile(profileIdToCopy As Integer) As ExportProfileEntity
            Using context As New BrateNoDataContext(_connectionString)
                Dim foundExportProfile As ExportProfileEntity = (From exportProfileEntity In
                                                                     context.ExportProfileEntities
                                                                 Where exportProfileEntity.ProfileID = profileIdToCopy
                                                                 Select exportProfileEntity).SingleOrDefault
                ' The entity is returned after its context is disposed, so it is no longer tracked
                ' by any context.
                Return foundExportProfile
            End Using
        End Function

        ''' <summary>
        ''' Builds combo box items from export profiles. Up to two workstation filters narrow the
        ''' query. Text and value are projected in SQL, and the sort happens in memory. If
        ''' `WorkstationFilter` equals `ExcludedWorkstation`, both filters apply and the list is
        ''' always empty.
        ''' </summary>
        Public Function GetExportProfileComboBoxItems(criteria As ExportProfileCriteria) As List(Of StandardComboBoxItem)
            Using context As New BrateNoDataContext(_connectionString)
                Dim exportProfiles As IQueryable(Of ExportProfileEntity) = From exportProfileEntity In
                                                                               context.ExportProfileEntities
                                                                           Select exportProfileEntity

                'Due to the way the export profiles are displayed on the screen we need to apply specific
                'filters to the query:

                '1) Remove the current workstation name from the results:
                If Not String.IsNullOrWhiteSpace(criteria.ExcludedWorkstation) Then
                    ' Composes onto the existing query rather than running it, so both optional
                    ' filters end up in one SQL `WHERE` clause.
                    exportProfiles = From entity As ExportProfileEntity In exportProfiles
                                     Where entity.Workstation <> criteria.ExcludedWorkstation
                End If

                '2) If we have a specific workstation name filter apply that here:
                If Not String.IsNullOrWhiteSpace(criteria.WorkstationFilter) Then
                    exportProfiles = From entity As ExportProfileEntity In exportProfiles
                                     Where entity.Workstation = criteria.WorkstationFilter
                End If

                '3) Re-query the data and convert into a list of standardComboBoxItems:
                Dim exportProfileResults = (From entity As ExportProfileEntity In exportProfiles
                                            Select New StandardComboBoxItem With {
                                                .DisplayText =
                                                    entity.Name & (If(criteria.IncludeWorkstationNameInListItemText,
                                                                      " - " & entity.Workstation, String.Empty)),
                                                .Value = entity.ProfileID
                                                }).ToList

                'Here we do the ordering and return this value since this it is becoming complex:
                Return ((From result In exportProfileResults
                         Order By result.DisplayText).ToList())

            End Using
        End Function

        ''' <summary>
        ''' Returns days left on a module license. A positive override is returned at once without
        ''' touching the database. Otherwise the stored key is decrypted and read as a
        ''' fixed-position record. The expiry yields the day count, clamped at 0. A hash slice must
        ''' match a hash of "server-database", or the result is forced to 0.
        ''' </summary>
        Public Function GetLicenseDaysRemaining(moduleKey As String, overrideDaysRemaining As Integer, server As String, database As String) As Integer

            'Here we will pass in zero most times unless the caller falls back to older methods of getting the license:
            Dim licenseDaysRemaining As Integer = overrideDaysRemaining

            ' Only a zero or negative override leads to the database path. If the key parses but
            ' the expiry text is not a date, the result stays at this override value, which may be
            ' zero or negative.
            If licenseDaysRemaining <= 0 Then
                Using context As New BrateNoDataContext(_connectionString)
                    Dim security As New Security()
                    Dim keyDecrypted As String = String.Empty
                    Dim expireDate As String = String.Empty
                    Dim dirtyServerAndDB As String = String.Empty
                    Dim key As String
                    Dim serverNameIsValid = False
                    'Retrieve the encrypted license key from the database:
                    key = (From licenseKey In context.LicenseKeyEntities
                           Where licenseKey.ModuleKey = moduleKey
                           Select foundKey = licenseKey.Key).SingleOrDefault

                    'Ensure we have a key to decrypt in the database:
                    If key IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(key) Then
                        ' Decryption uses a fixed passphrase; the key stays encrypted at rest and
                        ' is only ever decrypted here, in memory.
                        keyDecrypted = security.Decrypt(key, "<LICENSE_KEY_PASSPHRASE>")
                        ' Texts shorter than 50 characters are not parsed. `expireDate` and
                        ' `dirtyServerAndDB` then stay empty, so no day count is computed and the
                        ' server check below cannot pass.
                        If keyDecrypted.Length >= 50 Then
                            'The license expire date:
                            expireDate = keyDecrypted.Substring(7, 2) & "/" & keyDecrypted.Substring(9, 2) & "/" &
                                         keyDecrypted.Substring(3, 4)

                            'Get the server name and database name:
                            dirtyServerAndDB = keyDecrypted.Substring(21, 24)
                        End If

                        'Calculate the number of days between the expire date and today:
                        If IsDate(expireDate) Then
                            ' Whole days from today to the expiry. An expiry 10 days ahead gives
                            ' 10, and one 3 days past gives -3, which the next step clamps to 0.
                            licenseDaysRemaining = CInt(DateDiff(DateInterval.Day, Today(), DateValue(expireDate)))

                            'If we have expired then set the value to zero:
                            If licenseDaysRemaining < 0 Then
                                licenseDaysRemaining = 0
                            End If
                        End If

                        'Validate the SQL Server name and the database name:
                        Dim hashedServerAndDb = security.GetHash(server & "-" & database)
                        If dirtyServerAndDB = hashedServerAndDb Then
                            serverNameIsValid = True
                        End If
                    End If

                    'If the SQL information is not correct then licenseDaysRemaining = 0
                    If Not serverNameIsValid Then
                        licenseDaysRemaining = 0
                    End If
                End Using
            End If
            Return licenseDaysRemaining
        End Function

        ''' <summary>
        ''' Returns the still-encrypted key for a module, or Nothing when none exists. Both sides
        ''' are trimmed and lowercased, so " Fees " matches a stored "fees". Two rows that collapse
        ''' to the same text make `SingleOrDefault` throw.
        ''' </summary>
        Public Function GetLicenseKeyForModule(moduleKey As String) As String
            Using context As New BrateNoDataContext(_connectionString)
                Dim encryptedKey As String = (From lk As LicenseKeyEntity In
                                                  context.LicenseKeyEntities
                                              Where lk.ModuleKey.Trim.ToLower = moduleKey.Trim.ToLower
                                              Select lk.Key).SingleOrDefault

                Return encryptedKey
            End Using
        End Function

        ''' <summary>
        ''' Maps a menu item's exact display text to its type. With no match, `SingleOrDefault`
        ''' yields the Integer default 0, which is cast to the enum as whatever value 0 represents,
        ''' not Nothing. Duplicate display texts throw.
        ''' </summary>
        Public Function GetMenuItemTypeFromDescription(shortcutText As String) As MenuItemTypes
            Using context As New BrateNoDataContext(_connectionString)
                Dim typeId As Integer = (From mie As MenuItemEntity In context.MenuItemEntities
                                         Where mie.DisplayText = shortcutText
                                         Select mie.MenuItemTypeID).SingleOrDefault

                Return CType(typeId, MenuItemTypes)
            End Using
        End Function

        ''' <summary>
        ''' Each supplied criterion narrows the same query. Abbreviation, id and name combine with
        ''' AND, so conflicting criteria return Nothing. With no criteria at all, the query covers
        ''' every state and `SingleOrDefault` throws if more than one row exists.
        ''' </summary>
        Public Function GetStateEntity(criteria As StateCriteria) As StateEntity
            Using context As New BrateNoDataContext(_connectionString)
                Dim stateQuery As IQueryable(Of StateEntity) = From stateEntity In
                                                                   context.StateEntities
                                                               Select stateEntity

                If Not String.IsNullOrWhiteSpace(criteria.StateAbbreviation) Then
                    stateQuery = From item As StateEntity In stateQuery
                                 Where item.Abbreviation = criteria.StateAbbreviation
                End If

                ' Only applied when `StateId` has a value; a Nothing id leaves the query
                ' unfiltered on this column.
                If criteria.StateId.HasValue Then
                    stateQuery = From item As StateEntity In stateQuery
                                 Where item.StateID = criteria.StateId
                End If

                If Not String.IsNullOrWhiteSpace(criteria.StateName) Then
                    stateQuery = From s As StateEntity In stateQuery
                                 Where s.Name.Equals(criteria.StateName, StringComparison.OrdinalIgnoreCase)
                End If


                'Finally return the single result:
                Return stateQuery.SingleOrDefault

            End Using
        End Function

        ''' <summary>
        ''' Lists every state sorted by abbreviation, using the abbreviation as display text and the
        ''' state id as value.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.RequiresConnectionToDatabase)>
        Public Function GetStatesForSelection() As List(Of StandardComboBoxItem)
            Using context As New BrateNoDataContext(_connectionString)
                Dim stateEntities = (From stateEntity In
                                         context.StateEntities
                                     Order By stateEntity.Abbreviation
                                     Select New StandardComboBoxItem With {.DisplayText = stateEntity.Abbreviation,
                                                                           .Value = stateEntity.StateID}).ToList
                Return stateEntities
            End Using
        End Function

        ''' <summary>
        ''' Produces richer state items sorted by abbreviation. The combined text uses two spaces
        ''' before the dash, e.g. "FL  - Florida", and an uppercase variant "FL  - FLORIDA". The
        ''' concatenation and uppercasing are translated to SQL.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.RequiresConnectionToDatabase)>
        Public Function GetStatesForSelection_AbbreviationAndName() As List(Of StateDropDownItem)
            Using context As New BrateNoDataContext(_connectionString)
                Dim stateEntities = (From stateEntity In
                                         context.StateEntities
                                     Order By stateEntity.Abbreviation
                                     Select New StateDropDownItem With {
                                         .Abbreviation = stateEntity.Abbreviation,
                                         .AbbreviationAndName = stateEntity.Abbreviation & "  - " & stateEntity.Name,
                                         .AbbreviationAndNameCaps =
                                             stateEntity.Abbreviation & "  - " & stateEntity.Name.ToUpper,
                                         .EntryText = stateEntity.Entry,
                                         .Name = stateEntity.Name,
                                         .StateId = stateEntity.StateID}).ToList
                Return stateEntities
            End Using
        End Function

        ''' <summary>
        ''' Loads every menu item entity, sorted by display text, as full entities detached once the
        ''' context closes.
        ''' </summary>
        Public Function GetMenuItemEntities() As List(Of MenuItemEntity)
            Using context As New BrateNoDataContext(_connectionString)
                Dim menuItemEntities = (From mie In
                                            context.MenuItemEntities
                                        Select mie
                                        Order By mie.DisplayText).ToList
                Return menuItemEntities
            End Using
        End Function

        ''' <summary>
        ''' Counts rows in the EF migrations history table. The script first checks that
        ''' `dbo.__MigrationHistory` exists, so a database that never ran migrations returns 0
        ''' instead of failing on a missing table.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ExecutesRawSqlScript)>
        Public Function GetNumberOfMigrationsRan() As Integer
            Dim result As Integer = 0
            Dim query As String = "IF (EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_SCHEMA = 'dbo' AND  TABLE_NAME = '__MigrationHistory')) BEGIN " +
                                  "SELECT COUNT([MigrationId]) FROM [__MigrationHistory] END ELSE BEGIN SELECT 0 END"
            Using context As New BrateNoDataContext(_connectionString)
                result = context.Database.SqlQuery(Of Integer)(query).SingleOrDefault
            End Using
            Return result
        End Function

        ''' <summary>
        ''' Returns the recorder name in office on a date. A Nothing date, or a date with no
        ''' qualifying term record, falls back to the "clerk_name" option value, which itself may be
        ''' Nothing.
        ''' </summary>
        Public Function GetRegistrarOnDate(targetDate As Nullable(Of DateTime)) As String
            Using context As New BrateNoDataContext(_connectionString)
                'If the argument provided isn’t a date, the system date is used.
                If Not targetDate.HasValue Then
                    Return _GetDefaultRegistrar(context)
                End If

                'Add 1 day otherwise you get off by one.
                Dim dayAfterTargetDate As Date = targetDate.Value.AddDays(1)
                ' `FirstOrDefault` runs with no `Order By`. When several term records qualify,
                ' which one returns depends on the order the database produces.
                Dim recorderHistoryRecord As RecorderTermHistoryEntity = (From recorderHistory In context.RecorderTermHistoryEntities
                                                                          Where recorderHistory.TermStart < dayAfterTargetDate AndAlso
                                                                  (recorderHistory.TermEnd = Nothing OrElse
                                                                   recorderHistory.TermEnd >= targetDate)).FirstOrDefault


                'If no Recorder records exists or the term hasn’t started, then, the default registrar from the Options table is used.
                If recorderHistoryRecord Is Nothing Then
                    Return _GetDefaultRegistrar(context)
                End If

                'Finally if we have a result return the name value:
                Return recorderHistoryRecord.Name
            End Using
        End Function

        ''' <summary>
        ''' Reads `GETDATE()` from SQL Server. This is the server's local clock, which can differ
        ''' from the client `Now` used when stamping rows elsewhere in this class.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.RequiresConnectionToDatabase)>
        Public Function GetServerDateAndTime() As DateTime
            Dim result As DateTime
            Using context As New BrateNoDataContext(_connectionString)
                Dim rawQuery As DbRawSqlQuery(Of DateTime) = context.Database.SqlQuery(Of DateTime)("SELECT getdate()")
                ' With no row, `FirstOrDefault` gives `DateTime.MinValue` rather than an error.
                result = rawQuery.AsEnumerable().FirstOrDefault()
            End Using
            Return result
        End Function

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.RequiresConnectionToDatabase)>
        Public Function GetSqlServerVersionInfo() As String
            Dim result As String = String.Empty
            Using context As New BrateNoDataContext(_connectionString)
                ' `@@VERSION` returns the full multi-line description text of the SQL Server build
                ' and platform.
                result = context.Database.SqlQuery(Of String)("SELECT @@Version").SingleOrDefault
            End Using
            Return result
        End Function

        ''' <summary>
        ''' Id of a user flagged as the system user; 0 when none exists. With no ordering, if
        ''' several users carry the flag the one returned is whichever the database yields first.
        ''' </summary>
        Public Function GetSystemUserId() As Integer
            Using context As New BrateNoDataContext(_connectionString)
                Dim userId As Integer = (From userEntity In context.UserEntities
                                         Where userEntity.SystemUser
                                         Select foundUserId = userEntity.UserId).FirstOrDefault
                Return userId
            End Using
        End Function

        Public Function GetWorkstationNames() As List(Of String)
            Using context As New BrateNoDataContext(_connectionString)
                ' Excludes null and whitespace-only names. Duplicates are kept, because rows exist
                ' per user and workstation: two users on "WS1" put "WS1" in the list twice.
                Dim allWorkstationNames = (From wde In
                                               context.WorkstationDetailEntities
                                           Where wde.WorkstationName IsNot Nothing AndAlso
                                                 wde.WorkstationName.Trim <> String.Empty
                                           Order By wde.WorkstationName
                                           Select wde.WorkstationName).ToList
                Return allWorkstationNames
            End Using
        End Function

        ''' <summary>
        ''' First zip code row whose Zip equals the text exactly, or Nothing. Unlike
        ''' `GetCityStateFromZip`, no ZIP+4 suffix is stripped here.
        ''' </summary>
        Public Function GetZipCodeEntity(zipCode As String) As ZipCodeEntity
            Using context As New BrateNoDataContext(_connectionString)
                Dim entity As ZipCodeEntity = (From zce In context.ZipCodeEntities
                                               Where zce.Zip = zipCode
                                               Select zce).FirstOrDefault

                Return entity
            End Using
        End Function

        ''' <summary>
        ''' Loads the entire zip code table into memory, unfiltered and unsorted.
        ''' </summary>
        Public Function GetZipCodes() As List(Of ZipCodeEntity)
            Using context As New BrateNoDataContext(_connectionString)
                Dim allZipCodes = From zce In
                                      context.ZipCodeEntities
                                  Select zce

                Return allZipCodes.ToList
            End Using
        End Function

        ''' <summary>
        ''' True when another row already uses the same Zip value. When editing, pass the edited
        ''' row's id so it does not count against itself. For example, saving id 7 with Zip "32769"
        ''' is blocked only if some other row has "32769". The default of -1 excludes no row unless
        ''' one has that id.
        ''' </summary>
        Public Function IsZipCodeInUse(zipCode As ZipCodeEntity, Optional idToExclude As Integer = -1) As Boolean
            Using context As New BrateNoDataContext(_connectionString)
                Dim results = From zce In context.ZipCodeEntities
                              Where zce.Zip = zipCode.Zip And
                                    Not zce.ZipCodeId = idToExclude
                              Select zce

                Return results.Any
            End Using
        End Function

        ''' <summary>
        ''' Rebuilds every index on every base table through a cursor over
        ''' `information_schema.tables`. The blank index name passed to `DBCC DBREINDEX` means all
        ''' indexes on the table, and 90 sets a 90 percent fill factor. The timeout is raised to 600
        ''' seconds because a full rebuild can run long.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.RequiresConnectionToDatabase)>
        Public Sub RebuildDatabaseIndexes()
            Using context As New BrateNoDataContext(_connectionString)
                'Create a script to be ran that will loop through every table and rebuild the indexes:
                Dim script As New StringBuilder()
                script.AppendLine("DECLARE @TableName varchar(255) ")
                script.AppendLine("DECLARE TableCursor CURSOR FOR ")
                script.AppendLine("SELECT table_name FROM information_schema.tables ")
                script.AppendLine("WHERE table_type = 'base table' ")
                script.AppendLine("OPEN TableCursor ")
                script.AppendLine("FETCH NEXT FROM TableCursor INTO @TableName ")
                script.AppendLine("WHILE @@FETCH_STATUS = 0 ")
                script.AppendLine("BEGIN ")
                ' Runs once per table inside the `@@FETCH_STATUS` loop. The cursor is closed and
                ' deallocated after the loop, so the script leaves no open cursor.
                script.AppendLine("DBCC DBREINDEX(@TableName,' ',90) ")
                script.AppendLine("FETCH NEXT FROM TableCursor INTO @TableName ")
                script.AppendLine("END ")
                script.AppendLine("CLOSE TableCursor ")
                script.AppendLine("DEALLOCATE TableCursor ")

                'Increase the alloted timeout time on the db call:
                context.Database.CommandTimeout = 600

                'Execute the script:
                context.Database.ExecuteSqlCommand(script.ToString)
            End Using
        End Sub

        ''' <summary>
        ''' Switches the trigger named `tr_` plus the table name on the same table. For example,
        ''' "Documents" with enabled set runs `ENABLE TRIGGER tr_Documents ON Documents;`. Enabling
        ''' returns early, so each call sends exactly one statement.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ExecutesRawSqlScript)>
        Public Sub SetAuditingTrigger(table As String, enabled As Boolean)
            Dim script As String
            If enabled Then
                'enable the trigger for the passed in table:
                script = String.Format("ENABLE TRIGGER tr_{0} ON {0};", table)
                Using context As New BrateNoDataContext(_connectionString)
                    context.Database.ExecuteSqlCommand(script)
                End Using
                Return
            End If
            'disable the trigger for the passed in table:
            script = String.Format("DISABLE TRIGGER tr_{0} ON {0};", table)
            Using context As New BrateNoDataContext(_connectionString)
                context.Database.ExecuteSqlCommand(script)
            End Using
        End Sub

        ''' <summary>
        ''' Overwrites the first server information row with the passed values and the current time.
        ''' Nothing happens when no row exists, so `AddBrateNoServerInfo` has to create one first.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.UpdatesDatabaseRecords)>
        Public Sub UpdateBrateNoServerInfo(args As DPServerInfoArgs)
            Using context As New BrateNoDataContext(_connectionString)
                Dim serverInfoEntity As New ServerInfoEntity
                Dim results As IQueryable(Of ServerInfoEntity) = From serverInfo In context.ServerInfoEntities
                                                                 Select serverInfo
                ' No `Order By`, so with several rows the one edited is whichever the database
                ' returns first.
                serverInfoEntity = results.FirstOrDefault

                'If we found a server record make changes and save:
                If Not serverInfoEntity Is Nothing Then
                    serverInfoEntity.DateStamp = Now
                    serverInfoEntity.BrateNoServerVersion = args.BrateNoServerVersion
                    serverInfoEntity.OperatingSystem = args.OperatingSystem
                    serverInfoEntity.SQLServerName = args.SQLServerName
                    serverInfoEntity.SQLServerVersion = args.SQLServerVersion
                    serverInfoEntity.CPU = args.CPU
                    serverInfoEntity.Memory = args.Memory
                    serverInfoEntity.FreeDiskSpace = args.FreeDiskSpace

                    'Save the changes:
                    context.SaveChanges()
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Updates the row for this Windows user and workstation pair. A missing row is ignored,
        ''' and two rows for the same pair make `SingleOrDefault` throw. `FirstRunDateTime` is
        ''' deliberately not assigned, so the original first-run time survives every update.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.UpdatesDatabaseRecords)>
        Public Sub UpdateWorkstationDetails(args As UpdateWorkstationDetailsArgs)
            Using context As New BrateNoDataContext(_connectionString)
                'Get the workstation record that matches the name and user:
                Dim results As IQueryable(Of WorkstationDetailEntity) = From workstationDetail As WorkstationDetailEntity In
                                                                      context.WorkstationDetailEntities
                                                                        Where
                                                                      workstationDetail.WindowsUser = args.WindowsUser And
                                                                      workstationDetail.WorkstationName = args.WorkstationName

                Dim workstationDetailEntity As WorkstationDetailEntity = results.SingleOrDefault

                'If we have an existing workstation record lets update it:
                If Not workstationDetailEntity Is Nothing Then
                    workstationDetailEntity.CPU = args.CPU
                    workstationDetailEntity.BrateNoVersion = args.BrateNoVersion
                    workstationDetailEntity.IsInternetConnected = args.IsInternetConnected
                    workstationDetailEntity.MaxDotNet = args.MaxDotNetVersion
                    workstationDetailEntity.Memory = args.Memory
                    workstationDetailEntity.OperatingSystem = args.OperatingSystem
                    workstationDetailEntity.ShellVersion = args.ShellVersion
                    ' User and workstation are reassigned with the same values they were matched
                    ' on, so they never actually change here.
                    workstationDetailEntity.WindowsUser = args.WindowsUser
                    workstationDetailEntity.WorkstationName = args.WorkstationName
                    workstationDetailEntity.CPUArchitechture = args.CPUArchitechture
                    workstationDetailEntity.Domain = args.Domain
                    workstationDetailEntity.ScreenResolution = args.ScreenResolution
                    workstationDetailEntity.ComputerDescription = args.ComputerDescription
                    workstationDetailEntity.DateStamp = Now

                    'Save the changes:
                    context.SaveChanges()
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Rewrites the migrations configuration key so history rows recorded under the older type
        ''' name are recognized under the current namespace. EF looks up migration history by this
        ''' key. A second run matches no rows and changes nothing.
        ''' </summary>
        Public Sub FixMigrationNamespaces()
            Using context As New BrateNoDataContext(_connectionString)
                Dim query = "UPDATE __MigrationHistory SET ContextKey = 'BrateNo.DataAccess.Migrations.Configuration' WHERE ContextKey = 'BrateNoDataAccess.Migrations.Configuration'"
                context.Database.ExecuteSqlCommand(query)
            End Using
        End Sub

        ''' <summary>
        ''' Looks up city and state for a 5-digit zip or a ZIP+4. "32769-0000" is cut to "32769"
        ''' because its hyphen sits at index 5. "327690000" has no hyphen and is searched as is. A
        ''' Nothing zip throws at `Length`. Returns Nothing when no row matches.
        ''' </summary>
        Public Function GetCityStateFromZip(zipCode As String) As CityState
            'Could be 32769 or 32769-0000 we do not need the 0000 if it is present so we will strip it out:
            Dim foundCityState As CityState
            Dim dbZip As String = zipCode
            If zipCode.Length > 5 AndAlso
                  zipCode.IndexOf("-", 0) = 5 _
            Then
                dbZip = zipCode.Substring(0, 5)
            End If

            'Start our database context and run the linq query to get the results:
            Using context As New BrateNoDataContext(_connectionString)
                ' Projects only City and State in SQL, so the full zip code entity is never
                ' loaded.
                Dim results As IQueryable(Of CityState) = From zc As ZipCodeEntity In context.ZipCodeEntities
                                                          Where zc.Zip = dbZip
                                                          Select New CityState With {.City = zc.City, .State = zc.State}

                foundCityState = results.FirstOrDefault

            End Using
            Return foundCityState
        End Function

#End Region

#Region "Private Helper Methods"
        ''' <summary>
        ''' Joins file number groups to instruments that have a group id, keeps the requested
        ''' instrument, and returns its group or Nothing. When `autoFileEnabled` is True, a group
        ''' without auto-filing also returns Nothing. When it is False, no filter applies and any
        ''' linked group is returned, not only disabled ones.
        ''' </summary>
        Private Function _GetFileNumberGroup(autoFileEnabled As Boolean, instrumentId As Integer, dbContext As BrateNoDataContext) As FileNumberGroupEntity
            Dim foundFileNumberGroup As FileNumberGroupEntity
            Dim fileNumberGroupQuery As IQueryable(Of FileNumberGroupEntity) = From fileNumberGroup In
                                                                                    dbContext.FileNumberGroupEntities
                                                                                Join instrument In
                                                                                    dbContext.InstrumentEntities.Where _
                                                                                    (Function(i) i.FileNumberGroupId.HasValue) _
                                                                                    On fileNumberGroup.Id Equals instrument.FileNumberGroupId.Value
                                                                                Where instrument.InstrumentId = instrumentId
                                                                                Select fileNumberGroup

            If autoFileEnabled Then
                fileNumberGroupQuery = From fileNumberGroup In fileNumberGroupQuery
                                       Where fileNumberGroup.AutoFileEnabled
            End If

            ' Runs the query against whichever context was passed, so the returned group is
            ' tracked by that context.
            foundFileNumberGroup = fileNumberGroupQuery.SingleOrDefault
            Return foundFileNumberGroup
        End Function


        ''' <summary>
        ''' Reads the "clerk_name" option through the caller's context, so no second connection is
        ''' opened; returns Nothing when the option row is absent.
        ''' </summary>
        Private Function _GetDefaultRegistrar(context As BrateNoDataContext) As String
            'foundRecord is the user name of the Registrar.
            Dim foundRecord As String = (From options In context.OptionEntities
                                         Where options.OptionKey = "clerk_name"
                                         Select options.OptionValue).FirstOrDefault

            'If found return name else no Registrar name is in the DB:
            Return foundRecord
        End Function

        ''' <summary>
        ''' Attaching and then marking the entity `Modified` sends an UPDATE of every mapped column
        ''' from the passed object without reading the row first. Stale or blank property values
        ''' therefore overwrite stored ones. If no row has the key, `SaveChanges` affects zero rows
        ''' and EF throws a concurrency exception.
        ''' </summary>
        Private Sub _UpdateFileNumberGroup(fileNumberGroup As FileNumberGroupEntity, dbContext As BrateNoDataContext)
            dbContext.FileNumberGroupEntities.Attach(fileNumberGroup)
            dbContext.Entry(fileNumberGroup).State = EntityState.Modified
            dbContext.SaveChanges()
        End Sub
#End Region

    End Class

End Namespace
