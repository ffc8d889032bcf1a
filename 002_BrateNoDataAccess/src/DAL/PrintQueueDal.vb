' Reads and writes print queues and their items through BrateNoDataContext. Each call opens a new
' context with the connection string chosen at construction and disposes it before returning, so
' no entity handed back is still tracked. Callers change detached queues and items in memory,
' optionally with AddItemToPrintQueue and RemoveItemFromPrintQueue, then save them through an
' Update or Delete method, which reloads the stored row and copies values onto it. The two queue
' update methods reconcile child items by ID: ID 0 means add, a stored ID missing from the input
' means delete, and a shared ID means copy values across. GetPrintQueues maps queues to POCOs with
' user and receipt details joined in.
Imports System.Data.Entity
Imports BrateNo.Common.Entities
Imports BrateNo.DataAccess.Data
Imports MoreLinq

Namespace DAL
    Public Class PrintQueueDal
        ''' <summary>
        ''' Chosen once by a constructor; every method opens its own context with it, so no context
        ''' outlives a single call.
        ''' </summary>
        Private ReadOnly _connectionString As String

        <Common.Core.Attributes.ExcludeFromCodeCoverage()> _
        Public Sub New()
            ' The parameterless form takes the connection string from the project settings; the
            ' other constructor lets the caller supply one.
            _connectionString = My.Settings.PrimaryConnectionString
        End Sub

        <Common.Core.Attributes.ExcludeFromCodeCoverage()> _
        Public Sub New(connectionString As String)
            _connectionString = connectionString
        End Sub

        ''' <summary>
        ''' Only changes the in-memory collection; nothing is saved here. The item is written when
        ''' its queue is saved through a context that tracks the queue, as the two queue update
        ''' methods do, or when a new queue is passed to AddPrintQueueEntity.
        ''' </summary>
        Public Sub AddItemToPrintQueue(entityToAddTo As PrintQueueEntity, itemToAdd As PrintQueueItemEntity)
            entityToAddTo.PrintQueueItems.Add(itemToAdd)
        End Sub

        <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.DatabaseInsert)> _
        Public Sub AddPrintQueueEntity(newPrintQueueEntity As PrintQueueEntity)
            Using dbContext = New BrateNoDataContext(_connectionString)
                ' Add marks the queue and any new items in its PrintQueueItems as Added, so one
                ' SaveChanges inserts the whole graph.
                dbContext.PrintQueueEntities.Add(newPrintQueueEntity)

                dbContext.SaveChanges()
            End Using
        End Sub

        ''' <summary>
        ''' Deletes a queue and its items in one SaveChanges; an ID with no matching queue does
        ''' nothing, and SingleOrDefault throws if more than one queue carries the ID.
        ''' </summary>
        Public Sub DeletePrintQueue(printQueueId As Long)
            Using dbContext = New BrateNoDataContext(_connectionString)
                Dim queueEntityToRemove = dbContext.PrintQueueEntities _
                    .Where(Function(printQueueEntity) printQueueEntity.PrintQueueID = printQueueId) _
                    .Select(Function(printQueueEntity) printQueueEntity) _
                    .Include(Function(result) result.PrintQueueItems) _
                    .SingleOrDefault

                If queueEntityToRemove IsNot Nothing Then
                    ' The Include above loads the items so they can be marked Deleted here, in the
                    ' same save as the queue.
                    If queueEntityToRemove.PrintQueueItems.Any Then
                        dbContext.PrintQueueItemEntities.RemoveRange(queueEntityToRemove.PrintQueueItems)
                    End If

                    If queueEntityToRemove IsNot Nothing Then
                        dbContext.PrintQueueEntities.Remove(queueEntityToRemove)
                    End If

                    dbContext.SaveChanges()
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Deletes by key without reading first: the passed item is attached to a fresh context and
        ''' marked Deleted, so only its PrintQueueItemID matters. If no row has that ID, SaveChanges
        ''' sees zero rows affected and Entity Framework throws a concurrency exception.
        ''' </summary>
        <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.DatabaseDelete)> _
        Public Sub DeletePrintQueueItem(printQueueItem As PrintQueueItemEntity)
            Using dbContext = New BrateNoDataContext(_connectionString)
                dbContext.PrintQueueItemEntities.Attach(printQueueItem)
                dbContext.Entry(printQueueItem).State = EntityState.Deleted
                dbContext.SaveChanges()
            End Using
        End Sub


        Public Sub DeletePrintQueueItemById(printQueueItemId As Integer)
            Using dbContext = New BrateNoDataContext(_connectionString)

                Dim sql As String = "DELETE FROM PrintQueueItems where PrintQueueItemID = @p0"
                dbContext.Database.ExecuteSqlCommand(sql, printQueueItemId)
            End Using
        End Sub

        ''' <summary>
        ''' Finds the queue for this user and workstation whose status ID is 1, with its items, or
        ''' Nothing. SingleOrDefault throws if more than one such queue exists, so the data must
        ''' hold at most one per user and workstation in that status.
        ''' </summary>
        Public Function GetOpenPrintQueueEntity(userId As Integer, workstation As String) As PrintQueueEntity
            Dim statusId As Integer = 1
            Using dbContext = New BrateNoDataContext(_connectionString)
                Return dbContext.PrintQueueEntities _
                    .Where(Function(printQueueEntity) printQueueEntity.Workstation = workstation And _
                                                      printQueueEntity.UserID = userId And _
                                                      printQueueEntity.PrintQueueStatusID = statusId) _
                    .Select(Function(printQueueEntity) printQueueEntity) _
                    .Include(Function(result) result.PrintQueueItems) _
                    .SingleOrDefault
            End Using
        End Function

        ''' <summary>
        ''' Returns the queue with its items, or Nothing; FirstOrDefault takes the first match
        ''' without checking for duplicates.
        ''' </summary>
        <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.DatabaseRead)> _
        Public Function GetPrintQueue(printQueueId As Long) As PrintQueueEntity
            Using dbContext = New BrateNoDataContext(_connectionString)
                Return dbContext.PrintQueueEntities _
                    .Where(Function(printQueueEntity) printQueueEntity.PrintQueueID = printQueueId) _
                    .Include(Function(result) result.PrintQueueItems) _
                    .FirstOrDefault
            End Using
        End Function

        ''' <summary>
        ''' Sum over the nullable Amount yields Nothing when no items match, so an empty or unknown
        ''' queue totals 0 rather than throwing. Items whose Amount is Nothing add nothing: items of
        ''' 2.50, 1.25 and Nothing total 3.75.
        ''' </summary>
        Public Function GetPrintQueueTotal(printQueueId As Long) As Decimal
            Using dbContext = New BrateNoDataContext(_connectionString)
                Dim total = dbContext.PrintQueueItemEntities _
                    .Where(Function(printQueueItemEntity) printQueueItemEntity.PrintQueueID = printQueueId) _
                    .Sum(Function(result) result.Amount)

                Return total.GetValueOrDefault(0D)
            End Using
        End Function

        ''' <summary>
        ''' Items come back detached, without their queue loaded; an unknown ID gives an empty list.
        ''' </summary>
        Public Function GetPrintQueueItems(printQueueId As Long) As List(Of PrintQueueItemEntity)
            Using dbContext = New BrateNoDataContext(_connectionString)
                Return dbContext.PrintQueueItemEntities _
                    .Where(Function(printQueueItemEntity) printQueueItemEntity.PrintQueueID = printQueueId) _
                    .ToList
            End Using
        End Function

        Public Function GetPrintQueueItemsRelatedToDocument(documentId As Integer) _
        As List(Of PrintQueueItemEntity)
            Using dbContext = New BrateNoDataContext(_connectionString)
                Dim printQueueItemEntities = dbContext.PrintQueueItemEntities _
                    .Where(Function(printQueueItemEntity) printQueueItemEntity.ItemID = documentId) _
                    .Select(Function(printQueueItemEntity) printQueueItemEntity)

                ' DistinctBy is a MoreLinq extension on IEnumerable, so the matching rows are
                ' fetched first and duplicates by PrintQueueItemID are dropped in memory, keeping
                ' the first of each.
                Return printQueueItemEntities.DistinctBy(Function(item) item.PrintQueueItemID).ToList
            End Using
        End Function

        ''' <summary>
        ''' Matches by PrintQueueItemID rather than by reference, so a copy carrying the same ID
        ''' works. No match does nothing, and two items with that ID in the collection make
        ''' SingleOrDefault throw.
        ''' </summary>
        Public Sub RemoveItemFromPrintQueue(entityToRemoveFrom As PrintQueueEntity, itemToRemove As PrintQueueItemEntity)
            Dim itemEntityToRemove = entityToRemoveFrom.PrintQueueItems _
                .SingleOrDefault(Function(item) item.PrintQueueItemID = itemToRemove.PrintQueueItemID)

            If itemEntityToRemove IsNot Nothing Then
                entityToRemoveFrom.PrintQueueItems.Remove(itemEntityToRemove)
            End If
        End Sub

        ''' <summary>
        ''' Copies nine values onto a tracked entity, so SaveChanges writes only the properties
        ''' whose values differ. The key and PrintQueueID are left alone, so an item never moves to
        ''' another queue here.
        ''' </summary>
        Public Sub SyncPrintQueueItemEntities(itemEntityToUpdate As PrintQueueItemEntity, entityToUpdateFrom As PrintQueueItemEntity)
            itemEntityToUpdate.Amount = entityToUpdateFrom.Amount
            itemEntityToUpdate.ItemID = entityToUpdateFrom.ItemID
            itemEntityToUpdate.Pages = entityToUpdateFrom.Pages
            itemEntityToUpdate.NumberOfPages = entityToUpdateFrom.NumberOfPages
            itemEntityToUpdate.RequiresCertification = entityToUpdateFrom.RequiresCertification
            itemEntityToUpdate.Description = entityToUpdateFrom.Description
            itemEntityToUpdate.DateStamp = entityToUpdateFrom.DateStamp
            itemEntityToUpdate.Printed = entityToUpdateFrom.Printed
            itemEntityToUpdate.ItemTypeId = entityToUpdateFrom.ItemTypeId
        End Sub

        ''' <summary>
        ''' Brings the stored queue in line with a POCO: scalar values are copied and items are
        ''' reconciled by ID. SelfCheckout is not among the copied values, unlike in
        ''' UpdatePrintQueueEntity. A queue ID with no stored row does nothing.
        ''' </summary>
        Public Sub UpdatePrintQueue(queueItem As Common.POCO.PrintQueue)
            Using dbContext = New BrateNoDataContext(_connectionString)
                Dim queueEntity = dbContext.PrintQueueEntities _
                    .Where(Function(printQueueEntity) printQueueEntity.PrintQueueID = queueItem.PrintQueueID) _
                    .Select(Function(printQueueEntity) printQueueEntity) _
                    .Include(Function(queue) queue.PrintQueueItems) _
                    .SingleOrDefault

                If queueEntity IsNot Nothing Then
                    queueEntity.PrintQueueStatusID = queueItem.PrintQueueStatusID
                    queueEntity.Workstation = queueItem.Workstation
                    queueEntity.ConfirmationName = queueItem.ConfirmationName
                    queueEntity.Notes = queueItem.Notes
                    queueEntity.ReceiptID = queueItem.ReceiptID
                    queueEntity.SubmittedByID = queueItem.SubmittedByID
                    queueEntity.SubmittedDate = queueItem.SubmittedDate
                    queueEntity.UserID = queueItem.UserID

                    ' All four lists are built with ToList before any change, so the loops below
                    ' never enumerate a collection they modify. Example: stored items 5 and 7,
                    ' POCO items 5 and 0; the ID 0 item is added, 7 is deleted and 5 is updated. A
                    ' POCO item with a nonzero ID that isn't stored, such as 9, is ignored.
                    Dim existingChildPocoItemIds = queueItem.PrintQueueItems.Select(Function(item) item.PrintQueueItemID).ToList
                    Dim newPocoItems = queueItem.PrintQueueItems.Where(Function(item) item.PrintQueueItemID = 0).ToList
                    Dim itemEntitiesToRemove = queueEntity.PrintQueueItems.Where(Function(entity) Not queueItem.PrintQueueItems.Any(Function(item) item.PrintQueueItemID = entity.PrintQueueItemID)).ToList
                    Dim itemEntitiesToUpdate = queueEntity.PrintQueueItems.Where(Function(item) existingChildPocoItemIds.Contains(item.PrintQueueItemID)).ToList

                    ' New items join the tracked collection, so SaveChanges inserts them under
                    ' this queue.
                    For Each itemToAdd As Common.POCO.PrintQueueItem In newPocoItems
                        Dim itemEntity = _TranslatePrintQueueItemToEntity(itemToAdd)
                        AddItemToPrintQueue(queueEntity, itemEntity)
                    Next

                    For Each itemToRemove In itemEntitiesToRemove
                        ' This takes the item out of the queue's collection and marks it Deleted,
                        ' so SaveChanges removes its row.
                        RemoveItemFromPrintQueue(queueEntity, itemToRemove)
                        dbContext.PrintQueueItemEntities.Remove(itemToRemove)
                    Next

                    For Each itemToUpdate In itemEntitiesToUpdate
                        ' SingleOrDefault throws if the POCO holds two items with the same ID.
                        Dim pocoItem = queueItem.PrintQueueItems.SingleOrDefault(Function(item) item.PrintQueueItemID = itemToUpdate.PrintQueueItemID)
                        If pocoItem IsNot Nothing Then
                            ' The translated entity is only a source for
                            ' SyncPrintQueueItemEntities to copy from; it is never attached.
                            Dim itemEntity = _TranslatePrintQueueItemToEntity(pocoItem)
                            SyncPrintQueueItemEntities(itemToUpdate, itemEntity)
                        End If
                    Next

                    ' One save writes the queue values, the inserts, the deletes and the item
                    ' updates together.
                    dbContext.SaveChanges()
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Does the same reconciliation as UpdatePrintQueue but from a detached entity, and also
        ''' copies SelfCheckout. New items are the caller's own instances, which become tracked by
        ''' this context until it is disposed on return.
        ''' </summary>
        Public Sub UpdatePrintQueueEntity(entityToUpdate As PrintQueueEntity)
            Using dbContext = New BrateNoDataContext(_connectionString)
                Dim queueEntity = dbContext.PrintQueueEntities _
                    .Where(Function(printQueueEntity) printQueueEntity.PrintQueueID = entityToUpdate.PrintQueueID) _
                    .Select(Function(printQueueEntity) printQueueEntity) _
                    .Include(Function(queue) queue.PrintQueueItems) _
                    .SingleOrDefault

                If queueEntity IsNot Nothing Then
                    queueEntity.PrintQueueStatusID = entityToUpdate.PrintQueueStatusID
                    queueEntity.Workstation = entityToUpdate.Workstation
                    queueEntity.ConfirmationName = entityToUpdate.ConfirmationName
                    queueEntity.Notes = entityToUpdate.Notes
                    queueEntity.ReceiptID = entityToUpdate.ReceiptID
                    queueEntity.SubmittedByID = entityToUpdate.SubmittedByID
                    queueEntity.SubmittedDate = entityToUpdate.SubmittedDate
                    queueEntity.UserID = entityToUpdate.UserID
                    queueEntity.SelfCheckout = entityToUpdate.SelfCheckout

                    Dim existingChildEntityItemIds = entityToUpdate.PrintQueueItems.Select(Function(item) item.PrintQueueItemID).ToList
                    Dim newEntityItems = entityToUpdate.PrintQueueItems.Where(Function(item) item.PrintQueueItemID = 0).ToList
                    Dim itemEntitiesToRemove = queueEntity.PrintQueueItems.Where(Function(entity) Not entityToUpdate.PrintQueueItems.Any(Function(item) item.PrintQueueItemID = entity.PrintQueueItemID)).ToList
                    Dim itemEntitiesToUpdate = queueEntity.PrintQueueItems.Where(Function(item) existingChildEntityItemIds.Contains(item.PrintQueueItemID)).ToList

                    ' Items with ID 0 are added as the caller's objects, with no translation.
                    For Each itemEntityToAdd As PrintQueueItemEntity In newEntityItems
                        AddItemToPrintQueue(queueEntity, itemEntityToAdd)
                    Next

                    ' Looping over the ToList snapshot lets the queue's collection change inside
                    ' the loop.
                    For Each itemEntityToRemove In itemEntitiesToRemove
                        RemoveItemFromPrintQueue(queueEntity, itemEntityToRemove)
                        dbContext.PrintQueueItemEntities.Remove(itemEntityToRemove)
                    Next

                    For Each itemToUpdate In itemEntitiesToUpdate
                        ' FirstOrDefault takes the first of any duplicate IDs instead of throwing.
                        Dim sourceItem = entityToUpdate.PrintQueueItems.FirstOrDefault(Function(item) item.PrintQueueItemID = itemToUpdate.PrintQueueItemID)
                        If sourceItem IsNot Nothing Then
                            SyncPrintQueueItemEntities(itemToUpdate, sourceItem)
                        End If
                    Next

                    dbContext.SaveChanges()
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Reads the stored item first so only values that differ are written; an unknown ID does
        ''' nothing and saves nothing.
        ''' </summary>
        <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.DatabaseUpdate)> _
        Public Sub UpdatePrintQueueItemEntity(printQueueItemEntity As PrintQueueItemEntity)
            Using dbContext = New BrateNoDataContext(_connectionString)
                Dim itemEntity = dbContext.PrintQueueItemEntities _
                    .Where(Function(entity) entity.PrintQueueItemID = printQueueItemEntity.PrintQueueItemID) _
                    .Select(Function(entity) entity).SingleOrDefault()

                If itemEntity IsNot Nothing Then
                    SyncPrintQueueItemEntities(itemEntity, printQueueItemEntity)
                    dbContext.SaveChanges()
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Overwrites every mapped column of the item with the POCO's values without reading first,
        ''' since the attached entity is marked Modified. The POCO's receipt values are not copied
        ''' by the translation. A missing row makes SaveChanges throw a concurrency exception.
        ''' </summary>
        <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.DatabaseUpdate)> _
        Public Sub UpdatePrintQueueItem(printQueueItem As Common.POCO.PrintQueueItem)
            Using dbContext = New BrateNoDataContext(_connectionString)

                Dim itemEntity = _TranslatePrintQueueItemToEntity(printQueueItem)
                dbContext.PrintQueueItemEntities.Attach(itemEntity)
                dbContext.Entry(itemEntity).State = EntityState.Modified

                dbContext.SaveChanges()
            End Using
        End Sub

        ''' <summary>
        ''' The ID is copied as is. An ID of 0 is how the update methods recognise a new item.
        ''' </summary>
        ''' <summary>
        ''' The print queues submitted within the criteria's dates (each end inclusive, a missing
        ''' end leaves that side open) and of its status, newest first, with their items, user
        ''' and receipt.
        ''' </summary>
        Public Function GetPrintQueues(criteria As Common.Criteria.PrintQueueCriteria) As List(Of Common.POCO.PrintQueue)
            Using dbContext = New BrateNoDataContext(_connectionString)
                ' A filter is added only for each criterion that has a value; with none set, every
                ' queue is returned.
                Dim query = dbContext.PrintQueueEntities.Include(Function(queue) queue.PrintQueueItems).AsQueryable()
                If criteria.BeginDate.HasValue Then
                    ' The time part is dropped, so a begin value at 15:30 still takes in queues
                    ' submitted earlier that day.
                    Dim beginDate = criteria.BeginDate.Value.Date
                    query = query.Where(Function(queue) queue.SubmittedDate >= beginDate)
                End If
                If criteria.EndDate.HasValue Then
                    ' The end moves to midnight after the end day and is compared with <, so an
                    ' end value at 09:00 still takes in queues submitted up to the last moment of
                    ' that day.
                    Dim endDate = criteria.EndDate.Value.Date.AddDays(1)
                    query = query.Where(Function(queue) queue.SubmittedDate < endDate)
                End If
                If criteria.Status.HasValue Then
                    ' Converted to Long for the comparison with PrintQueueStatusID.
                    Dim statusId = CLng(criteria.Status.Value)
                    query = query.Where(Function(queue) queue.PrintQueueStatusID = statusId)
                End If
                ' Each Group Join with DefaultIfEmpty is a left outer join, so a queue with no
                ' matching user or receipt is still returned, with those names and dates as
                ' Nothing. ToList runs the query here, and the mapping below works in memory.
                Dim rows = (From queue In query
                            Group Join user In dbContext.UserEntities On queue.UserID Equals user.UserId Into foundUsers = Group
                            From user In foundUsers.DefaultIfEmpty()
                            Group Join receipt In dbContext.ReceiptEntities On queue.ReceiptID Equals receipt.ReceiptId Into foundReceipts = Group
                            From receipt In foundReceipts.DefaultIfEmpty()
                            Order By queue.SubmittedDate Descending
                            Select queue, UserName = user.UserName, ReceiptNumber = receipt.ReceiptNumber, ReceiptDate = receipt.ReceiptDateTime).ToList()
                ' The mapping runs before the Using ends, so the context is still open while each
                ' queue's items are read. Every item is given the receipt ID and receipt number of
                ' its queue.
                Return rows.Select(Function(row) New Common.POCO.PrintQueue With {
                                       .PrintQueueID = row.queue.PrintQueueID,
                                       .PrintQueueStatusID = row.queue.PrintQueueStatusID,
                                       .UserID = row.queue.UserID,
                                       .UserName = row.UserName,
                                       .Workstation = row.queue.Workstation,
                                       .ConfirmationName = row.queue.ConfirmationName,
                                       .Notes = row.queue.Notes,
                                       .SubmittedDate = row.queue.SubmittedDate,
                                       .SubmittedByID = row.queue.SubmittedByID,
                                       .ReceiptID = row.queue.ReceiptID,
                                       .ReceiptNumber = row.ReceiptNumber,
                                       .ReceiptDate = row.ReceiptDate,
                                       .SelfCheckout = row.queue.SelfCheckout,
                                       .PrintQueueItems = row.queue.PrintQueueItems.Select(Function(item) New Common.POCO.PrintQueueItem With {
                                           .PrintQueueItemID = item.PrintQueueItemID,
                                           .PrintQueueID = item.PrintQueueID,
                                           .ItemID = item.ItemID,
                                           .ItemTypeID = item.ItemTypeId,
                                           .NumberOfPages = item.NumberOfPages,
                                           .Printed = item.Printed,
                                           .Amount = item.Amount,
                                           .DateStamp = item.DateStamp,
                                           .Description = item.Description,
                                           .Pages = item.Pages,
                                           .RequiresCertification = item.RequiresCertification,
                                           .ReceiptId = row.queue.ReceiptID,
                                           .ReceiptNumber = row.ReceiptNumber}).ToList()}).ToList()
            End Using
        End Function


        ''' <summary>
        ''' Copies the POCO fields to a new, untracked entity; the POCO's receipt fields are not
        ''' copied.
        ''' </summary>
        Private Function _TranslatePrintQueueItemToEntity(printQueueItem As Common.POCO.PrintQueueItem) As PrintQueueItemEntity
            Dim result As New PrintQueueItemEntity With {
                .PrintQueueItemID = printQueueItem.PrintQueueItemID,
                .ItemID = printQueueItem.ItemID,
                .NumberOfPages = printQueueItem.NumberOfPages,
                .Printed = printQueueItem.Printed,
                .Amount = printQueueItem.Amount,
                .DateStamp = printQueueItem.DateStamp,
                .Description = printQueueItem.Description,
                .Pages = printQueueItem.Pages,
                .PrintQueueID = printQueueItem.PrintQueueID,
                .RequiresCertification = printQueueItem.RequiresCertification,
                .ItemTypeId = printQueueItem.ItemTypeID
            }

            Return result
        End Function

    End Class
End Namespace
