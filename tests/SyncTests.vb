Imports System.IO
Imports System.Xml.Linq
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.DataAccess.DAL
Imports BrateNo.DataAccess.Data
Imports BrateNo.Services
Imports Xunit

''' <summary>
''' The iDoc jobs on a fresh database: the record sync queue filled with the documents and images
''' changed since the last sync and its entries checked off, and the iDoc export of the new and
''' changed documents to a folder.
''' </summary>
Public Class SyncTests

    ''' <summary>
    ''' All the tests in this class measure changes against this time. The AddDays offsets place
    ''' each row before or after it.
    ''' </summary>
    Private Shared ReadOnly LastSync As New Date(2024, 3, 1, 8, 0, 0)

    ''' <summary>A recorded document of a new instrument, modified at the given time, with one page.</summary>
    Private Shared Function AddDocument(connectionString As String, number As String, modified As Date, imageModified As Date?, Optional exportToiDoc As Boolean? = Nothing) As Integer
        ' Adds the rows in dependency order, because each SaveChanges assigns the id the next rows
        ' need: the instrument, then the document, then its instrument link, a grantor and one
        ' public image, all in department 1. Returns the generated DocumentId. Leaving
        ' exportToiDoc as Nothing keeps the instrument's flag unset, while False sets it.
        Using context As New BrateNoDataContext(connectionString)
            Dim instrument As New InstrumentEntity With {.Name = "DEED " & number, .Code = "D" & number, .ExportToiDoc = exportToiDoc}
            context.InstrumentEntities.Add(instrument)
            context.SaveChanges()
            ' DateRecorded and LastModifiedDateTime get the same time, so the modified argument
            ' alone decides which side of LastSync a document falls on.
            Dim document As New DocumentEntity With {.DocumentNumber = number, .DepartmentId = 1, .DateRecorded = modified, .LastModifiedDateTime = modified, .Pages = 1}
            context.DocumentEntities.Add(document)
            context.SaveChanges()
            context.DocumentInstrumentEntities.Add(New DocumentInstrumentEntity With {.DocumentId = document.DocumentId, .InstrumentId = instrument.InstrumentId, .IsPrimary = True, .Book = "12", .Page = "34"})
            context.PartyEntities.Add(New PartyEntity With {.DocumentId = document.DocumentId, .PartyName = "SMITH, JOHN", .PartyType = PartyTypes.Grantor, .SortOrder = 1})
            ' imageModified may be Nothing, which gives an image with no LastModified.
            context.ImageEntities.Add(New ImageEntity With {.DocumentId = document.DocumentId, .Filename = number & ".tif", .RelativePath = "Recording", .PageNumber = 1, .ImageTypeId = ImageTypes.Public, .LastModified = imageModified})
            context.SaveChanges()
            Return document.DocumentId
        End Using
    End Function

    ''' <summary>
    ''' Three documents and one logged deletion. 101 changed after LastSync and is queued twice,
    ''' once as the document and once as its image. 102 changed before LastSync, and 103's
    ''' instrument has ExportToiDoc False, so neither is queued. The deletion of 777, logged after
    ''' LastSync, adds the third row.
    ''' </summary>
    <Fact>
    Public Sub TheSyncQueueHoldsTheChangedDocumentsTheirImagesAndTheRemovalsUntilTheyAreCheckedOff()
        Dim connectionString = TestDatabase.Create()
        Dim changed = AddDocument(connectionString, "2024-000101", LastSync.AddDays(2), LastSync.AddDays(2))
        Dim unchanged = AddDocument(connectionString, "2024-000102", LastSync.AddDays(-5), LastSync.AddDays(-5))
        Dim notForiDoc = AddDocument(connectionString, "2024-000103", LastSync.AddDays(3), LastSync.AddDays(3), exportToiDoc:=False)
        Using context As New BrateNoDataContext(connectionString)
            ' No document 777 exists. The removal is known only through this event, and the only
            ' place the number 2023-000777 appears is the Details text.
            context.EventLogEntities.Add(New EventLogEntity With {.Title = "Document Deleted", .Details = "Deleted 2023-000777 dept: Recording", .ItemType = EventItemTypes.Document, .ItemId = 777, .EventDateTime = LastSync.AddDays(1)})
            context.SaveChanges()
        End Using
        Dim service As New RecordSyncQueueService(connectionString)
        Dim batchId = service.GetNextDocumentSyncBatch()

        service.PopulateRecordSyncQueue(New iDocExportCriteria With {.LastSyncDateTime = LastSync, .BatchId = batchId, .FilterOption = iDocExportFilterOptions.None})

        ' False lists only unchecked entries and True also lists checked ones, as the counts after
        ' the check-off show.
        Dim queue = service.GetListOfSyncDocumentQueueItems(batchId, False)
        Assert.Equal(3, queue.Count)
        Dim documentRow = queue.Single(Function(q) q.DocumentID = changed AndAlso q.TypeID = SyncItemTypes.Document)
        Assert.Equal("2024-000101", documentRow.DocumentNumber)
        Assert.Equal("Recording", documentRow.DepartmentName)
        Assert.Equal(CInt(SyncActions.Update), documentRow.ActionID)
        Assert.Equal(CInt(SyncProcesses.iDoc), documentRow.ProcessID)
        Assert.True(queue.Single(Function(q) q.TypeID = SyncItemTypes.Image).ImageID.HasValue)
        Dim removal = queue.Single(Function(q) q.ActionID = SyncActions.Delete)
        Assert.Equal("2023-000777", removal.DocumentNumber)
        Assert.DoesNotContain(queue, Function(q) q.DocumentID = unchanged OrElse q.DocumentID = notForiDoc)
        Assert.Equal(batchId + 1, service.GetNextDocumentSyncBatch())

        ' The sync checks the document's entry off and drops the rest of what it handled with it.
        service.MarkDocumentSyncQueueItemAsChecked(documentRow, queue.Where(Function(q) q.DocumentID = changed).Select(Function(q) q.RecordSyncID).ToList(), "Synced")

        ' The document row remains, checked off with the response Synced, and its image row is
        ' gone. That leaves two rows in the batch, and only the removal is still unchecked.
        Dim left = service.GetListOfSyncDocumentQueueItems(batchId, True)
        Assert.Equal(2, left.Count)
        Assert.Equal("Synced", left.Single(Function(q) q.RecordSyncID = documentRow.RecordSyncID).ResponseMessage)
        Assert.Single(service.GetListOfSyncDocumentQueueItems(batchId, False))
    End Sub

    ''' <summary>
    ''' Document 201's two rows go into batch 1. A second run from the same LastSync into batch 2
    ''' moves nothing. A run from one day later moves both rows into batch 3.
    ''' </summary>
    <Fact>
    Public Sub ADocumentAlreadyQueuedMovesToTheNewBatchOnlyWhenItWasQueuedBeforeTheLastSync()
        Dim connectionString = TestDatabase.Create()
        Dim documentId = AddDocument(connectionString, "2024-000201", LastSync.AddDays(2), Nothing)
        Dim service As New RecordSyncQueueService(connectionString)
        service.PopulateRecordSyncQueue(New iDocExportCriteria With {.LastSyncDateTime = LastSync, .BatchId = 1})

        ' A later run from the same sync time leaves the rows where they are.
        service.PopulateRecordSyncQueue(New iDocExportCriteria With {.LastSyncDateTime = LastSync, .BatchId = 2})
        Assert.Empty(service.GetListOfSyncDocumentQueueItems(2, True))

        ' A run from a later sync time takes them over, without adding rows.
        service.PopulateRecordSyncQueue(New iDocExportCriteria With {.LastSyncDateTime = LastSync.AddDays(1), .BatchId = 3})
        Dim moved = service.GetListOfSyncDocumentQueueItems(3, True)
        Assert.Equal(2, moved.Count)
        Assert.All(moved, Sub(q) Assert.Equal(documentId, q.DocumentID))
        ' Nothing as the batch lists every batch, so a total of 2 shows that the move added no
        ' rows.
        Assert.Equal(2, service.GetListOfSyncDocumentQueueItems(Nothing, True).Count)
    End Sub

    ''' <summary>
    ''' The document has Nothing as its number but changed after LastSync. PopulateRecordSyncQueue
    ''' throws InvalidOperationException instead of skipping it, and batch 1 ends up with no rows.
    ''' </summary>
    <Fact>
    Public Sub AChangedDocumentTheQueueCannotSaveFailsTheRunInsteadOfBeingDroppedUnseen()
        Dim connectionString = TestDatabase.Create()
        AddDocument(connectionString, Nothing, LastSync.AddDays(2), Nothing)
        Dim service As New RecordSyncQueueService(connectionString)

        Assert.Throws(Of InvalidOperationException)(Sub() service.PopulateRecordSyncQueue(New iDocExportCriteria With {.LastSyncDateTime = LastSync, .BatchId = 1}))
        Assert.Empty(service.GetListOfSyncDocumentQueueItems(1, True))
    End Sub

    ''' <summary>
    ''' Plat Book 3 changed after LastSync and Plat Book 2 before it. Of Plat Book 3's pages, page 1
    ''' changed after and page 2 before. So the queue gets Plat Book 3's listing row and one image
    ''' row, and nothing for Plat Book 2.
    ''' </summary>
    <Fact>
    Public Sub HistoricalIndexListingsChangedSinceTheLastSyncAreQueuedWithTheirChangedImages()
        Dim connectionString = TestDatabase.Create()
        Dim changed, unchanged As HistoricalIndexListingEntity
        Using context As New BrateNoDataContext(connectionString)
            changed = context.HistoricalIndexListingEntities.Add(New HistoricalIndexListingEntity With {.Name = "Plat Book 3", .LastModifiedDateTime = LastSync.AddDays(1)})
            unchanged = context.HistoricalIndexListingEntities.Add(New HistoricalIndexListingEntity With {.Name = "Plat Book 2", .LastModifiedDateTime = LastSync.AddDays(-1)})
            context.SaveChanges()
            context.HistoricalIndexImageEntities.Add(New HistoricalIndexImageEntity With {.HistoricalIndexListingId = changed.HistoricalIndexListingId, .FileName = "p1.tif", .RelativePath = "Plats", .PageNumber = 1, .LastModifiedDateTime = LastSync.AddDays(1)})
            context.HistoricalIndexImageEntities.Add(New HistoricalIndexImageEntity With {.HistoricalIndexListingId = changed.HistoricalIndexListingId, .FileName = "p2.tif", .RelativePath = "Plats", .PageNumber = 2, .LastModifiedDateTime = LastSync.AddDays(-3)})
            context.SaveChanges()
        End Using
        Dim service As New RecordSyncQueueService(connectionString)
        Dim batchId = service.GetNextHistoricalIndexSyncBatch()

        service.PopulateHistoricalIndexSyncQueue(New iDocExportCriteria With {.LastSyncDateTime = LastSync, .BatchId = batchId})

        Dim queue = service.GetListOfSyncHistoricalIndexQueueItems(batchId, True)
        Assert.Equal(2, queue.Count)
        Assert.All(queue, Sub(q) Assert.Equal(changed.HistoricalIndexListingId, q.HistoricalIndexListingID))
        Assert.Single(queue, Function(q) q.TypeID = SyncItemTypes.HistoricalIndexListing AndAlso Not q.HistoricalIndexImageID.HasValue)
        Assert.Single(queue, Function(q) q.TypeID = SyncItemTypes.HistoricalIndexmage AndAlso q.HistoricalIndexImageID.HasValue)
        ' Populating uses up the batch number, so the next one is one higher.
        Assert.Equal(batchId + 1, service.GetNextHistoricalIndexSyncBatch())
    End Sub

    ''' <summary>
    ''' The export should write only 301, the document changed after LastSync, as an XML file next
    ''' to a copy of its image. It also writes instruments.xml, stats.xml, gov_lots.xml and
    ''' removals.xml, and stores the sync time under last_iDoc_sync.
    ''' </summary>
    <Fact>
    Public Sub TheiDocExportWritesTheNewAndChangedDocumentsWithTheirImagesAndRecordsTheSyncTime()
        Dim connectionString = TestDatabase.Create()
        Dim root = Path.Combine(Path.GetTempPath(), "BrateNoTests", Guid.NewGuid().ToString("N"))
        Dim resources = Path.Combine(root, "resources")
        Directory.CreateDirectory(Path.Combine(resources, "Images", "Recording"))
        ' The page file goes under Images followed by the image row's RelativePath (Recording),
        ' named after the document number as AddDocument names it.
        File.WriteAllText(Path.Combine(resources, "Images", "Recording", "2024-000301.tif"), "page")
        Using context As New BrateNoDataContext(connectionString)
            ' The trailing backslash is part of the stored resource path.
            context.OptionEntities.Add(New OptionEntity With {.OptionKey = "resource_path", .OptionValue = resources & "\", .Workstation = ""})
            context.OptionEntities.Add(New OptionEntity With {.OptionKey = "last_iDoc_sync", .OptionValue = LastSync.ToString(), .Workstation = ""})
            context.SaveChanges()
        End Using
        AddDocument(connectionString, "2024-000301", LastSync.AddDays(2), LastSync.AddDays(2))
        AddDocument(connectionString, "2024-000302", LastSync.AddDays(-2), LastSync.AddDays(-2))
        Dim exportFolder = Path.Combine(root, "export")

        Dim result = New iDocExportService(connectionString).DoExport(New iDocExportCriteria With {
            .BaseExportFolder = exportFolder, .LocalExport = True, .LastSyncDateTime = LastSync,
            .FilterOption = iDocExportFilterOptions.None, .SubsetToExport = "iDoc"})

        Assert.Empty(result.Errors)
        Assert.Equal(1, result.ExportedDocumentCount)
        Assert.True(File.Exists(Path.Combine(exportFolder, "2024-000301.tif")))
        ' 302 changed two days before LastSync, so it gets no XML file.
        Assert.False(File.Exists(Path.Combine(exportFolder, "2024-000302.xml")))
        Dim document = XElement.Load(Path.Combine(exportFolder, "2024-000301.xml"))
        Assert.Equal("DEED 2024-000301", document.Attribute("Type").Value)
        Assert.Equal("Recording", document.Attribute("Department").Value)
        Assert.Equal("SMITH, JOHN", document.Element("Party").Attribute("PartyName").Value)
        Assert.Equal("2024-000301.tif", document.Element("Image").Attribute("Filename").Value)
        Dim instruments = XElement.Load(Path.Combine(exportFolder, "instruments.xml"))
        ' instruments.xml lists both instruments AddDocument created, including the one used only
        ' by 302, which was not exported.
        Assert.Equal(2, instruments.Elements("instrument").Count())
        For Each name In {"stats.xml", "gov_lots.xml", "removals.xml"}
            Assert.True(File.Exists(Path.Combine(exportFolder, name)), name)
        Next
        ' The LastSyncTime the export returns equals the value now stored under last_iDoc_sync.
        Assert.Equal(result.LastSyncTime, New OptionsDal(connectionString).GetOptionValue(New OptionCriteria With {.OptionKey = "last_iDoc_sync"}))
    End Sub

    ''' <summary>
    ''' Both documents changed one day after LastSync, and only 401 is validated. Validated returns
    ''' just 401. With a sync time five days later, after both changes, ExportAll still returns both
    ''' and None returns neither.
    ''' </summary>
    <Fact>
    Public Sub TheValidatedFilterExportsOnlyValidatedDocuments()
        Dim connectionString = TestDatabase.Create()
        Dim validated = AddDocument(connectionString, "2024-000401", LastSync.AddDays(1), Nothing)
        AddDocument(connectionString, "2024-000402", LastSync.AddDays(1), Nothing)
        Using context As New BrateNoDataContext(connectionString)
            context.DocumentEntities.Find(validated).ValidatedDate = LastSync.AddDays(1)
            context.SaveChanges()
        End Using
        Dim dal As New iDocExportDal(connectionString)

        Assert.Equal({validated}, dal.GetNewAndChangedDocumentIdsForiDocExport(New iDocExportCriteria With {.LastSyncDateTime = LastSync, .FilterOption = iDocExportFilterOptions.Validated}))
        Assert.Equal(2, dal.GetNewAndChangedDocumentIdsForiDocExport(New iDocExportCriteria With {.LastSyncDateTime = LastSync.AddDays(5), .FilterOption = iDocExportFilterOptions.ExportAll}).Count)
        Assert.Empty(dal.GetNewAndChangedDocumentIdsForiDocExport(New iDocExportCriteria With {.LastSyncDateTime = LastSync.AddDays(5), .FilterOption = iDocExportFilterOptions.None}))
    End Sub

    <Fact>
    Public Sub AnExportWithoutAValidFilterOrPathIsRefused()
        Dim service As New iDocExportService(TestDatabase.Create())

        ' An unknown filter name together with an empty path yields two errors. Archive and
        ' VALIDATED, each with a path, yield none.
        Assert.Equal(2, service.PerformInitialExportValidation("everything", "").Errors.Count)
        Assert.Empty(service.PerformInitialExportValidation("Archive", "C:\export").Errors)
        Assert.Empty(service.PerformInitialExportValidation("VALIDATED", "C:\export").Errors)
    End Sub

End Class
