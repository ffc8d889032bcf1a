' Reads and writes customer product versions, workstation and server inventory rows, and
' notification history rows through PriteVikDataContext. Each method opens its own context from
' the class's _connectionString and disposes it at End Using, so no tracked entities survive
' between calls. The update methods find one row by a natural key and save only when it exists,
' doing nothing on a miss. The two Save methods choose insert or update from whether the entity's
' key is zero, and return the resulting key or -1.
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities.PriteVik
Imports BrateNo.Common.Enums
Imports BrateNo.DataAccess.DAL
Imports BrateNo.DataAccess.Data

Imports MoreLinq

Namespace DAL
    Partial Public Class PriteVikDal

        ''' <summary>
        ''' Returns the Id of the version row that matches both the product and the exact version
        ''' text. SingleOrDefault yields 0 when nothing matches, so callers must treat 0 as not
        ''' found. It throws InvalidOperationException when two or more rows match.
        ''' </summary>
        Public Function GetVersionId(pluginId As Integer, version As String) As Integer
            Using ctx As New PriteVikDataContext(_connectionString)
                Dim versionId = (From pve In ctx.ProductVersionEntities
                                Where pve.ProductId = pluginId And pve.Version = version
                                Select pve.Id).SingleOrDefault()
                Return versionId
            End Using
        End Function

        Public Sub UpdateCustomerActualProductVersion(customerId As Integer, pluginId As Integer, actualVersionId As Integer)
            Using ctx As New PriteVikDataContext(_connectionString)
                Dim customerProduct As CustomerProductEntity
                ' Customer and product together must identify at most one row, or SingleOrDefault
                ' throws.
                customerProduct = (From ce In ctx.CustomerProductEntities
                                   Where ce.CustomerId = customerId And ce.ProductId = pluginId
                                   Select ce).SingleOrDefault()
                ' A missing row means nothing is written and no error is raised. actualVersionId
                ' is not validated, so a 0 would be stored as given.
                If customerProduct IsNot Nothing Then
                    customerProduct.ActualVersionId = actualVersionId
                    ctx.SaveChanges()
                End If

            End Using
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseAccess)>
        Public Sub UpdateWorkstationDetails(args As UpdateWorkstationDetailsArgs)
            Using ctx As New PriteVikDataContext(_connectionString)
                Dim details As CountyWorkstationDetailEntity
                ' Workstations are keyed by Windows user plus workstation name. A duplicate pair
                ' makes SingleOrDefault throw. An unknown pair leaves the table unchanged, because
                ' this method never inserts.
                details = (From workstationDetail As CountyWorkstationDetailEntity In ctx.CountyWorkstationDetailEntities
                          Where workstationDetail.WindowsUser = args.WindowsUser And
                                workstationDetail.WorkstationName = args.WorkstationName).SingleOrDefault()

                If (details IsNot Nothing) Then
                    details.CPU = args.CPU
                    details.DPVersion = args.BrateNoVersion
                    details.IsInternetConnected = CBool(args.IsInternetConnected)
                    details.MaxDotNet = args.MaxDotNetVersion
                    details.Memory = args.Memory
                    details.OS = args.OperatingSystem
                    details.ShellVersion = args.ShellVersion
                    details.WindowsUser = args.WindowsUser
                    details.WorkstationName = args.WorkstationName
                    details.CPUArchitechture = args.CPUArchitechture
                    details.Domain = args.Domain
                    details.ScreenResolution = args.ScreenResolution
                    details.ComputerDescription = args.ComputerDescription
                    ' LastRunDateTime is local server time, unlike the UTC times that
                    ' SaveDocumentAlertNotification stores.
                    details.LastRunDateTime = DateAndTime.Now
                    ctx.SaveChanges()
                End If
            End Using
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseAccess)>
        Public Sub UpdateBrateNoServerInfo(args As DPServerInfoArgs)
            Using ctx As New PriteVikDataContext(_connectionString)
                ' No ordering is applied, so when several rows share a server name and county,
                ' which one FirstOrDefault refreshes is not fixed by this query.
                Dim serverInfoEntity As CountyServerInfoEntity = (From serverInfo As CountyServerInfoEntity In ctx.CountyServerInfoEntities
                                                                 Where serverInfo.ServerName = args.ServerName And
                                                                       serverInfo.CountyId = args.CountyID
                                                                 Select serverInfo).FirstOrDefault()
                ' ServerIP and ServerName are never refreshed here. A missing row must be created
                ' with AddBrateNoServerInfo.
                If serverInfoEntity IsNot Nothing Then
                    serverInfoEntity.LastRunDateTime = DateAndTime.Now
                    serverInfoEntity.DPServerVersion = args.BrateNoServerVersion
                    serverInfoEntity.OS = args.OperatingSystem
                    serverInfoEntity.SQLServerName = args.SQLServerName
                    serverInfoEntity.SQLServerVersion = args.SQLServerVersion
                    serverInfoEntity.CPU = args.CPU
                    serverInfoEntity.Memory = args.Memory
                    serverInfoEntity.FreeDiskSpace = args.FreeDiskSpace
                    ctx.SaveChanges()
                End If
            End Using
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseAccess)>
        Public Sub AddBrateNoServerInfo(args As DPServerInfoArgs)
            Using ctx As New PriteVikDataContext(_connectionString)
                ' Always inserts without checking for an existing row, so calling this twice
                ' creates duplicates, which UpdateBrateNoServerInfo then partly ignores.
                Dim serverInfoEntity = New CountyServerInfoEntity()
                ' The first eight assignments repeat the update path's field list; the identifying
                ' fields are added after them. A new column usually has to be added in both
                ' places.
                serverInfoEntity.LastRunDateTime = DateAndTime.Now
                serverInfoEntity.DPServerVersion = args.BrateNoServerVersion
                serverInfoEntity.OS = args.OperatingSystem
                serverInfoEntity.SQLServerName = args.SQLServerName
                serverInfoEntity.SQLServerVersion = args.SQLServerVersion
                serverInfoEntity.CPU = args.CPU
                serverInfoEntity.Memory = args.Memory
                serverInfoEntity.FreeDiskSpace = args.FreeDiskSpace
                serverInfoEntity.ServerName = args.ServerName
                serverInfoEntity.ServerIP = args.ServerIPAddress
                serverInfoEntity.CountyId = args.CountyID
                ctx.CountyServerInfoEntities.Add(serverInfoEntity)
                ctx.SaveChanges()
            End Using
        End Sub

        Public Function SaveDocumentAlertNotification(entity As DocumentAlertNotificationEntity) As Integer
            ' -1 is returned only when a nonzero history id has no matching row, so callers can
            ' tell a missed update from a saved one.
            Dim historyId As Integer = -1
            Using ctx As New PriteVikDataContext(_connectionString)
                ' If historyId Is available then that record should be updated; otherwise, a new record should be added
                If entity.DocumentAlertEmailHistoryID <> 0 Then
                    Dim existingEntity As DocumentAlertNotificationEntity = (From historyEntity In ctx.DocumentAlertNotificationEntities
                                                    Where historyEntity.DocumentAlertEmailHistoryID = entity.DocumentAlertEmailHistoryID
                                                    Select historyEntity).FirstOrDefault()
                    If existingEntity IsNot Nothing Then
                        ' The update copies only these five fields. StartTime and any other stored
                        ' columns keep their inserted values, and the passed entity itself is
                        ' never attached.
                        existingEntity.CustomerKey = entity.CustomerKey
                        ' ToUniversalTime converts Local and Unspecified kinds using the machine's
                        ' time zone and leaves Utc values unchanged. A missing EndTime stays
                        ' Nothing. Example: on a UTC+2 machine, an Unspecified 14:00 end is stored
                        ' as 12:00.
                        existingEntity.EndTime = If(entity.EndTime IsNot Nothing, entity.EndTime.Value.ToUniversalTime(), entity.EndTime)
                        existingEntity.NumberOfEmailsSent = entity.NumberOfEmailsSent
                        existingEntity.Message = entity.Message
                        existingEntity.Success = entity.Success

                        ctx.SaveChanges()
                        historyId = existingEntity.DocumentAlertEmailHistoryID
                    End If

                Else
                    ' On insert, the caller's own entity is converted and attached, so its
                    ' StartTime is changed in place and it is tracked by this context until
                    ' disposal.
                    entity.StartTime = entity.StartTime.ToUniversalTime()
                    ctx.DocumentAlertNotificationEntities.Add(entity)
                    ctx.SaveChanges()
                    ' The key is read after SaveChanges because Entity Framework writes the
                    ' store-generated id back into the entity during the insert; before that it is
                    ' still 0. Example: a first call with id 0 might return 57, and a later call
                    ' carrying 57 updates that row and returns 57 again.
                    historyId = entity.DocumentAlertEmailHistoryID
                End If
            End Using
            Return historyId
        End Function

        ''' <summary>
        ''' Follows the same insert-or-update flow as SaveDocumentAlertNotification, keyed by Id and
        ''' returning Long. No times are converted to UTC here, so EndDateTime and StartDateTime are
        ''' stored as supplied.
        ''' </summary>
        Public Function SaveMelriBexExportNotification(entity As MelriBexExportNotificationEntity) As Long
            Dim historyId As Long = -1
            Using ctx As New PriteVikDataContext(_connectionString)
                ' If historyId Is available then that record should be updated; otherwise, a new record should be added
                If entity.Id <> 0 Then
                    Dim existingEntity As MelriBexExportNotificationEntity = (From exportEntity In ctx.MelriBexExportNotificationEntities
                                                    Where exportEntity.Id = entity.Id
                                                    Select exportEntity).FirstOrDefault()
                    ' If the id is nonzero but no row matches, nothing is saved and the -1 set
                    ' above is returned.
                    If existingEntity IsNot Nothing Then
                        existingEntity.CustomerId = entity.CustomerId
                        existingEntity.EndDateTime = entity.EndDateTime
                        existingEntity.Message = entity.Message
                        existingEntity.Success = entity.Success
                        ' These five fields overwrite the stored row. StartDateTime keeps the
                        ' value written at insert time.
                        existingEntity.RecordCount = entity.RecordCount

                        ctx.SaveChanges()
                        historyId = existingEntity.Id
                    End If

                Else
                    entity.StartDateTime = entity.StartDateTime
                    ctx.MelriBexExportNotificationEntities.Add(entity)
                    ctx.SaveChanges()
                    ' As on the alert path, the generated Id is only available after SaveChanges
                    ' completes the insert.
                    historyId = entity.Id
                End If
            End Using
            Return historyId
        End Function

    End Class
End Namespace
