' Records sync runs and their per-document and per-image history, updates alert e-mail totals, and
' reads and writes product utilization rows with Entity Framework. Each method opens its own
' PriteVikDataContext from _connectionString in a Using block, so no tracked state carries from
' one call to the next. The run-level save methods are upserts: a key of zero inserts the passed
' object, any other key loads the stored row and copies selected fields onto it. The key such an
' insert returns is what the document and image history rows carry in iDocSyncHistoryId.
Imports System.Data.Entity
Imports System.ServiceModel
Imports BrateNo.Common.Entities.PriteVik
Imports BrateNo.Common.Entities.Extensions
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Helpers
Imports BrateNo.Common.POCO.PriteVik
Imports BrateNo.DataAccess.Data
Imports BrateNo.Security.Utilities
Imports MoreLinq.Extensions
Namespace DAL
   Partial Public Class PriteVikDal

      ''' <summary>
      ''' Returns the notification's key, or -1 when a non-zero Id matches no stored row.
      ''' StartDateTime is set only on insert; an update never changes it.
      ''' </summary>
      Public Function SaveiDocExportNotification(ByVal entity As IDocSyncNotificationEntity) As Long
         Dim iDocNotificationId As Long = -1

         Using  context As PriteVikDataContext = New PriteVikDataContext(_connectionString)

            If entity.Id <> 0 Then
               ' FirstOrDefault yields Nothing when the Id is unknown, and the method then saves
               ' nothing.
               Dim notification As IDocSyncNotificationEntity = (From notificationEntity As IDocSyncNotificationEntity In _
                                                               context.IDocSyncNotificationEntities.Where(Function(notificationEntity As IDocSyncNotificationEntity) _
                                                                                                             notificationEntity.Id = entity.Id) _
               Select notificationEntity).FirstOrDefault()

               If notification IsNot Nothing Then


                  notification.CustomerId = entity.CustomerId
                  ' EndDateTime is nullable, so it is converted to UTC only when it has a value;
                  ' otherwise Nothing is stored. A value of Local or Unspecified kind is shifted
                  ' by the machine's offset: 14:00 at UTC+2 is stored as 12:00.
                  notification.EndDateTime = If(entity.EndDateTime.HasValue, entity.EndDateTime.Value.ToUniversalTime(), entity.EndDateTime)
                  notification.Message = entity.Message
                  notification.Success = entity.Success
                  notification.RanFromScheduler = entity.RanFromScheduler
                  notification.RecordCount = entity.RecordCount
                  ' Only the copied properties are marked changed on the tracked row, so fields
                  ' not listed here keep their stored values.
                  context.SaveChanges()
                  iDocNotificationId = notification.Id
               End If
            Else
               'new entity
               entity.StartDateTime = entity.StartDateTime.ToUniversalTime()
               ' The caller's own object is converted to UTC, added and saved, so the caller sees
               ' the changed StartDateTime afterward.
               context.IDocSyncNotificationEntities.Add(entity)
               context.SaveChanges()
               ' The key is read after SaveChanges, when Entity Framework has written any
               ' store-generated key back into the object.
               iDocNotificationId = entity.Id
            End If
         End Using

         Return iDocNotificationId
      End Function

      ''' <summary>
      ''' Upserts a sync run in the same way as SaveiDocExportNotification. It returns the run's
      ''' key, or -1 when a non-zero key is not found. StartTime is written only on insert.
      ''' </summary>
      Public Function SaveiDocSyncHistory(ByVal historyItem As iDocSyncHistoryEntity) As Integer
         Dim history_iDocSyncHistoryID As Integer = -1

         Using  context As PriteVikDataContext = New PriteVikDataContext(_connectionString)

            If historyItem.iDocSyncHistoryID <> 0 Then
               ' The lookup is by iDocSyncHistoryID alone, so CustomerID is overwritten on
               ' whatever row has that key.
               Dim history As iDocSyncHistoryEntity = (From historyEntity As iDocSyncHistoryEntity In context.IDocSyncHistoryEntities.Where(Function(historyEntity As iDocSyncHistoryEntity) _
                                                                                                                                              historyEntity.iDocSyncHistoryID = historyItem.iDocSyncHistoryID) _
                                                                                                             Select historyEntity).FirstOrDefault()

               If history IsNot Nothing Then
                  history.Completed = historyItem.Completed
                  history.CustomerID = historyItem.CustomerID
                  history.DocsAdded = historyItem.DocsAdded
                  history.DocsDeleted = historyItem.DocsDeleted
                  history.DocsUpdated = historyItem.DocsUpdated
                  history.EndTime = historyItem.EndTime
                  history.Errors = historyItem.Errors
                  history.GeneralErrorMessage = historyItem.GeneralErrorMessage
                  history.ImagesAdded = historyItem.ImagesAdded
                  history.ImagesDeleted = historyItem.ImagesDeleted
                  history.ImagesUpdated = historyItem.ImagesUpdated
                  history.Manual = historyItem.Manual
                  ' This second assignment replaces the raw EndTime copied a few lines above with
                  ' its UTC form, or with Nothing when it has no value.
                  history.EndTime = If(historyItem.EndTime.HasValue, historyItem.EndTime.Value.ToUniversalTime(), historyItem.EndTime)
                  context.SaveChanges()
                  history_iDocSyncHistoryID = history.iDocSyncHistoryID
               End If
            Else
               'new entity
               historyItem.StartTime = historyItem.StartTime.ToUniversalTime()
               ' On insert, EndTime and the counters are saved exactly as passed; only StartTime
               ' is normalized to UTC.
               context.IDocSyncHistoryEntities.Add(historyItem)
               context.SaveChanges()
               history_iDocSyncHistoryID = historyItem.iDocSyncHistoryID
            End If
         End Using

         Return history_iDocSyncHistoryID
      End Function

      ''' <summary>
      ''' Always inserts a new row, since no key is checked. It returns an empty string on success
      ''' and the exception message on failure. Only errors inside the Try become a message; an
      ''' error while creating the context still propagates.
      ''' </summary>
      Public Function SaveiDocSyncDocumentHistoryItem(ByVal historyItem As iDocSyncDocumentHistoryItem) As String
         Dim RetVal As String = ""

         Using  context As PriteVikDataContext = New PriteVikDataContext(_connectionString)

            Try
               ' The history item is copied into a fresh entity rather than attached, so the
               ' caller's object is never tracked or changed.
               Dim newEntity As IDocSyncDocumentHistoryEntity = New IDocSyncDocumentHistoryEntity With _
                                                                {
                                                                    .ActionType = historyItem.ActionType,
                                                                    .CountyKey = historyItem.CountyKey,
                                                                    .DocumentId = historyItem.DocumentId,
                                                                    .DocumentNumber = historyItem.DocumentNumber,
                                                                    .iDocSyncHistoryId = historyItem.iDocSyncHistoryId
                                                                }

               context.IDocSyncDocumentHistoryEntities.Add(newEntity)
               context.SaveChanges()
            Catch ex As Exception
               RetVal = ex.Message
            End Try
         End Using

         Return RetVal
      End Function

      ''' <summary>
      ''' Same insert as the document version plus FileName, but success returns "Added" instead of
      ''' an empty string. Callers must test for each method's own success value.
      ''' </summary>
      Public Function SaveiDocSyncImageHistoryItem(ByVal historyItem As iDocSyncImageHistoryItem) As String
         Dim RetVal As String = ""

         Using  context As PriteVikDataContext = New PriteVikDataContext(_connectionString)

            Try
               Dim newEntity As IDocSyncImageHistoryEntity = New IDocSyncImageHistoryEntity With _
                                                             {
                                                                 .ActionType = historyItem.ActionType,
                                                                 .CountyKey = historyItem.CountyKey,
                                                                 .DocumentId = historyItem.DocumentId,
                                                                 .DocumentNumber = historyItem.DocumentNumber,
                                                                 .FileName = historyItem.FileName,
                                                                 .iDocSyncHistoryId = historyItem.iDocSyncHistoryId
                                                             }

               context.IDocSyncImageHistoryEntities.Add(newEntity)
               context.SaveChanges()
               ' Set only after SaveChanges completes, so a failed save returns the exception
               ' message instead.
               RetVal="Added"
            Catch ex As Exception
               RetVal = ex.Message
            End Try
         End Using

         Return RetVal
      End Function

      ''' <summary>
      ''' Upserts a historical index sync run with the same rules as SaveiDocSyncHistory: zero
      ''' inserts, any other key updates, and -1 means the key was not found.
      ''' </summary>
      Public Function SaveHistoricalIndexSyncHistory(ByVal historyItem As HistoricalIndexSyncHistoryEntity) As Integer
         Dim history_HistoricalIndexSyncHistoryID As Integer = -1

         Using  context As PriteVikDataContext = New PriteVikDataContext(_connectionString)

            If historyItem.HistoricalIndexSyncHistoryID <> 0 Then
               Dim history As HistoricalIndexSyncHistoryEntity = (From historyEntity As HistoricalIndexSyncHistoryEntity In context.HistoricalIndexSyncHistoryEntities.Where(Function(historyEntity As HistoricalIndexSyncHistoryEntity) historyEntity.HistoricalIndexSyncHistoryID = historyItem.HistoricalIndexSyncHistoryID) Select historyEntity).FirstOrDefault()

               If history IsNot Nothing Then
                  history.Completed = historyItem.Completed
                  history.CustomerID = historyItem.CustomerID
                  history.RecordsAdded = historyItem.RecordsAdded
                  history.RecordsDeleted = historyItem.RecordsDeleted
                  history.RecordsUpdated = historyItem.RecordsUpdated
                  history.EndTime = historyItem.EndTime
                  history.Errors = historyItem.Errors
                  history.GeneralErrorMessage = historyItem.GeneralErrorMessage
                  history.ImagesAdded = historyItem.ImagesAdded
                  history.ImagesDeleted = historyItem.ImagesDeleted
                  history.ImagesUpdated = historyItem.ImagesUpdated
                  history.Manual = historyItem.Manual
                  ' This overrides the plain EndTime assignment above, so the stored end time is
                  ' UTC when present.
                  history.EndTime = If(historyItem.EndTime.HasValue, historyItem.EndTime.Value.ToUniversalTime(), historyItem.EndTime)
                  context.SaveChanges()
                  history_HistoricalIndexSyncHistoryID = history.HistoricalIndexSyncHistoryID
               End If
            Else
               'new entity
               historyItem.StartTime = historyItem.StartTime.ToUniversalTime()
               ' The passed entity itself is added, so after the save its key property holds the
               ' new key that is returned.
               context.HistoricalIndexSyncHistoryEntities.Add(historyItem)
               context.SaveChanges()
               history_HistoricalIndexSyncHistoryID = historyItem.HistoricalIndexSyncHistoryID
            End If
         End Using

         Return history_HistoricalIndexSyncHistoryID
      End Function

#Region "Document Alert Notification"

      ''' <summary>
      ''' Finds the notification whose DocumentAlertEmailHistoryID equals notificationId, then
      ''' stamps the current UTC time as its end time and stores the e-mail count. SingleOrDefault
      ''' throws if more than one row matches.
      ''' </summary>
      Public Sub UpdateDocumentAlertNotification(
        ByVal notificationId As Integer,
        ByVal numberOfEmailsSent As Integer
        )
         Using  context As PriteVikDataContext = New PriteVikDataContext(_connectionString)


            Dim item = (From em As DocumentAlertNotificationEntity In _
                            context.DocumentAlertNotificationEntities.Where(Function(em As DocumentAlertNotificationEntity) _
                                                                                em.DocumentAlertEmailHistoryID = notificationId) _
                                                             ).SingleOrDefault()

            ' When no row matches, nothing is tracked as changed, and the SaveChanges below writes
            ' nothing.
            If Not item Is Nothing Then
               item.EndTime = Now.ToUniversalTime()
               item.NumberOfEmailsSent = numberOfEmailsSent

            End If

            context.SaveChanges()

         End Using
      End Sub

#End Region

#Region "Get Idoc Product Utilization"

      ''' <summary>
      ''' Returns the one utilization row for this customer, product and source, or Nothing when
      ''' there is none. It throws if several rows match. The context is disposed on return, so the
      ''' entity comes back untracked.
      ''' </summary>
      Function GetIdocProductUtilizationByCustomerId(ByVal customerId As Long, ByVal productId As iDocProducts, ByVal source As IDocProductUtilizationSources) As IDocProductUtilizationEntity
         Using  context As PriteVikDataContext = New PriteVikDataContext(_connectionString)


            Dim result = (From pu As IDocProductUtilizationEntity In _
                                            context.IDocProductUtilizationEntities _
                                                            .Where(Function(pu As IDocProductUtilizationEntity) _
                                                                                                       pu.CustomerId.HasValue AndAlso _
                                                                                                   pu.CustomerId.Value = customerId And _
                                                                                                      pu.iDocProductId = productId And _
                                                                                                 pu.SourceId = source) _
                                                        Select pu).SingleOrDefault()

            Return result
         End Using
      End Function

      ''' <summary>
      ''' Matches on IDMCustomerKey rather than CustomerId. Both sides are lowered, so "ABC1" and
      ''' "abc1" match. Like the customer lookup, it returns Nothing for no match and throws for
      ''' several.
      ''' </summary>
      Function GetIdocProductUtilizationByIDMCountyKey(ByVal idmCountyKey As String, ByVal productId As iDocProducts, ByVal source As IDocProductUtilizationSources) As IDocProductUtilizationEntity
         Using  context As PriteVikDataContext = New PriteVikDataContext(_connectionString)

            Return (From pu As IDocProductUtilizationEntity In _
                                            context.IDocProductUtilizationEntities _
                                                            .Where(Function(pu As IDocProductUtilizationEntity) _
                                                                                                       pu.IDMCustomerKey.ToLower() = idmCountyKey.ToLower() And _
                                                                                                      pu.iDocProductId = productId And _
                                                                                                 pu.SourceId = source) _
                                                        Select pu).SingleOrDefault()
         End Using
      End Function

#End Region

#Region "Save"

      ''' <summary>
      ''' Saves an entity obtained from an earlier, already disposed context, such as one returned
      ''' by the lookups above. Its key must be set, and it must not be tracked by another context.
      ''' </summary>
      Sub UpdateIDocProductUtilization(ByVal existingEntity As IDocProductUtilizationEntity)
         Using  context As PriteVikDataContext = New PriteVikDataContext(_connectionString)
            context.IDocProductUtilizationEntities.Attach(existingEntity)
            ' Marking the whole entry Modified makes SaveChanges write every mapped column from
            ' the passed object, not only the ones that changed.
            context.Entry(existingEntity).State = EntityState.Modified
            context.SaveChanges()
         End Using
      End Sub

      ''' <summary>
      ''' Inserts the entity as passed. After SaveChanges, any store-generated key is set on the
      ''' caller's object.
      ''' </summary>
      Sub AddIDocProductUtilization(ByVal newEntity As IDocProductUtilizationEntity)
         Using  context As PriteVikDataContext = New PriteVikDataContext(_connectionString)
            context.IDocProductUtilizationEntities.Add(newEntity)
            context.SaveChanges()
         End Using
      End Sub

#End Region

   End Class
End Namespace
