' Saves book types and reconciles their instrument links, validates and saves document sources and
' return methods, recycles documents and SVQ items, and removes document images. Most members pass
' straight through to the DAL objects reached through `.Value`. Both recycle paths follow the same
' pattern. Each exports the document's XML into a timestamped folder under
' ResourcePath\DeletedDocs, then deletes the document inside a database transaction. If anything
' throws, they roll back and delete the exported files, so no export is left without its deletion.
' `DeleteDocumentImages` applies the same idea to image files: it renames them aside first and
' only deletes the database rows once every file has moved.
Imports System.IO
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.POCO.Results
Imports BrateNo.DataAccess.Data
Imports System.Data.Entity
Imports BrateNo.Common.Entities
Imports BrateNo.Common.iDocSync
Imports BrateNo.Common.POCO
Imports BrateNo.Common.Criteria

Partial Public Class MelriBexcessor

    ''' <summary>
    ''' Validation runs only when `doValidation` is set. A new type (ID 0) is inserted through the
    ''' document DAL, and the new ID is written back into `bookType`. An existing type is updated
    ''' through the book type DAL. Whatever that update returns goes into `ConcurrencyBookType`; a
    ''' non-Nothing value skips the instrument sync and is handed back to the caller.
    ''' </summary>
    Public Function SaveBookType(bookType As BookType, doValidation As Boolean, bookLabel As String) As SaveBookTypeResponse
        Dim response As New SaveBookTypeResponse
        ' Starting from an empty list keeps the `Any` check below valid when validation is
        ' skipped.
        response.ValidationResults = New List(Of Common.Core.ValidationItem)

        If doValidation Then
            'validate
            response.ValidationResults = _ValidateBookType(bookType, bookLabel)
        End If

        ' Any item stops the save before the database is touched, because `Any` does not filter on
        ' the items' severity.
        If response.ValidationResults.Any Then
            Return response
        End If

        If bookType.BookTypeID = 0 Then
            'handle new book type
            bookType.BookTypeID = _documentDal.Value.AddBookType(bookType)
        Else
            'handle updating booktype
            response.ConcurrencyBookType = _bookTypeDal.Value.UpdateBookType(bookType)
        End If

        ' `ConcurrencyBookType` stays Nothing after an insert or a conflict-free update, and only
        ' then are the instrument links changed. The wanted IDs come from `AssociatedInstruments`
        ' and the current ones from the database. For example, wanted {1,2,3} against stored {2,4}
        ' gives remove {4} and add {1,3}, and leaves 2 untouched.
        If response.ConcurrencyBookType Is Nothing Then
            Dim associateBookTypeToInstrumentIDsDb As List(Of Integer) = (From item In bookType.AssociatedInstruments
                                                                          Select item.InstrumentId).ToList
            Dim associatedBookTypeIDs As List(Of Integer) = _instrumentDal.Value.GetInstrumentIDsAssciatedToBookType(bookType.BookTypeID)

            'need to find instrument IDs that need to be removed from the book type
            Dim removeInstrumentIDs As List(Of Integer) = (From item In associatedBookTypeIDs
                                                           Where Not associateBookTypeToInstrumentIDsDb.Contains(item)
                                                           Select item).ToList

            'need to find instrument IDs that need to be added to the book type
            Dim addInstrumentIDs As List(Of Integer) = (From item In associateBookTypeToInstrumentIDsDb
                                                        Where Not associatedBookTypeIDs.Contains(item)
                                                        Select item).ToList

            'remove association first
            For Each id In removeInstrumentIDs
                ' Clears the book type link on each instrument the caller no longer lists.
                _instrumentDal.Value.ClearBookTypeID(id)
            Next

            'set association
            For Each id In addInstrumentIDs
                ' For a new book type this uses the ID assigned by the insert above, so the insert
                ' must run before this loop.
                _instrumentDal.Value.UpdateBookTypeID(id, bookType.BookTypeID)
            Next
        End If

        Return response
    End Function
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.UsesOnlyDal)>
    Public Function TruncateDocumentDataWithChildren() As String
        Return _documentDal.Value.TruncateDocumentDataWithChildren
    End Function
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.UsesOnlyDal)>
    Public Function HasAnyAutoBook() As Boolean
        Return _bookTypeDal.Value.HasAnyAutoBook()
    End Function
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.UsesOnlyDal)>
    Public Sub UpdateDocumentReturnToSelectionName(documentId As Long, returnToSelectionName As String)
        _documentDal.Value.UpdateDocumentReturnToSelectionName(documentId, returnToSelectionName)
    End Sub
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.UsesOnlyDal)>
    Public Sub UpdateFileNumber(documentId As Integer, fileNumber As String)
        ' Nothing is passed as the final context argument, unlike the recycle paths, which pass
        ' their shared `dbContext` to the DAL.
        _documentDal.Value.UpdateFileNumber(documentId, fileNumber, Nothing)
    End Sub
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.UsesOnlyDal)>
    Public Sub UpdateLastModifiedDateToNow(documentId As Integer)
        _documentDal.Value.UpdateLastModifiedDateToNow(documentId, Nothing)
    End Sub
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.UsesOnlyDal)>
    Public Sub UpdateSourcesAndReturnMethods(documentSources As List(Of DocumentSource), documentReturnMethods As List(Of DocumentReturnMethod))
        'first clear existing
        _documentDal.Value.ClearSourceReturnMethods()
        'then apply settings applied by user
        _UpdateReturnMethods(documentSources, documentReturnMethods)
        ' Every existing source and return method setting is cleared first. The two updates then
        ' reapply only what the caller passed, so anything left out of these lists ends up
        ' cleared. Clearing after the updates would wipe them.
        _UpdateSources(documentSources)
    End Sub
    ''' <summary>
    ''' Blank names and names already in use each add an Error, and a blank name can produce both. A
    ''' rename adds a Warning when customers use this source as their default. With 1 customer the
    ''' text reads "1 customer … this customer"; with 3 it reads "3 customers … these customers".
    ''' </summary>
    Public Function ValidateDocumentSource(source As DocumentSource) As List(Of Common.Core.ValidationItem)
        Dim validations As New List(Of Common.Core.ValidationItem)
        Dim originalSourceName As String = _documentDal.Value.GetSourceName(source.SourceID)
        Dim isNameInUse As Boolean = _documentDal.Value.IsDocumentSourceNameUsed(source.SourceName, source.SourceID)
        If String.IsNullOrWhiteSpace(source.SourceName) Then
            validations.Add(New Common.Core.ValidationItem("Source name is required. Please enter a name.", Common.Enums.ErrorSeverity.Error, 0))
        End If
        If isNameInUse Then
            validations.Add(New Common.Core.ValidationItem("There is already a source with the name entered, please enter a different name.", Common.Enums.ErrorSeverity.Error, 0))
        End If
        ' The comparison ignores case, so changing only the letter case of a name never triggers
        ' the customer warning.
        If Not String.Equals(source.SourceName, originalSourceName, StringComparison.OrdinalIgnoreCase) Then
            ' A new `CustomerDal` is built from the connection string on each call that reaches
            ' this branch, not taken from a shared field.
            Dim customerDal As New DataAccess.DAL.CustomerDal(_connectionString)
            Dim numUsingSource As Integer = customerDal.GetNumberOfCustomersUsingSourceAsDefault(source.SourceID)
            If numUsingSource > 0 Then
                Dim warningText As String = $"This Source Type is associated with {numUsingSource} {If(numUsingSource = 1, "customer", "customers")}. Are you sure you want to change the default for {If(numUsingSource = 1, "this", "these")} {If(numUsingSource = 1, "customer", "customers")}?"
                validations.Add(New Common.Core.ValidationItem(warningText, Common.Enums.ErrorSeverity.Warning, 0))
            End If
        End If
        Return validations
    End Function
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.UsesOnlyDal)>
    Public Sub UpdateSVQSourceFromParentDocument(parentDocumentID As Integer, svqDocumentNumber As String)
        _documentDal.Value.UpdateSVQSourceFromParentDocument(parentDocumentID, svqDocumentNumber, Nothing)
    End Sub
    ''' <summary>
    ''' Uses the same rules as `ValidateDocumentSource`, applied to return methods: required name,
    ''' unique name, and a singular or plural warning when a renamed method is some customers'
    ''' default.
    ''' </summary>
    Public Function ValidateDocumentReturnMethod(returnMethod As DocumentReturnMethod) As List(Of Common.Core.ValidationItem)
        Dim validations As New List(Of Common.Core.ValidationItem)
        Dim originalReturnMethodName As String = _documentDal.Value.GetReturnMethodName(returnMethod.ReturnMethodID)
        Dim isNameInUse As Boolean = _documentDal.Value.IsDocumentReturnMethodNameUsed(returnMethod.ReturnMethodName, returnMethod.ReturnMethodID)
        If String.IsNullOrWhiteSpace(returnMethod.ReturnMethodName) Then
            validations.Add(New Common.Core.ValidationItem("Return Method name is required. Please enter a name.", Common.Enums.ErrorSeverity.Error, 0))
        End If
        If isNameInUse Then
            validations.Add(New Common.Core.ValidationItem("There is already a Return Method with the name entered, please enter a different name.", Common.Enums.ErrorSeverity.Error, 0))
        End If
        If Not String.Equals(returnMethod.ReturnMethodName, originalReturnMethodName, StringComparison.OrdinalIgnoreCase) Then
            Dim customerDal As New DataAccess.DAL.CustomerDal(_connectionString)
            Dim numUsingReturnMethod As Integer = customerDal.GetNumberOfCustomersUsingReturnMethodAsDefault(returnMethod.ReturnMethodID)
            If numUsingReturnMethod > 0 Then
                Dim warningText As String = $"This Return Method is associated with {numUsingReturnMethod} {If(numUsingReturnMethod = 1, "customer", "customers")}. Are you sure you want to change the default for {If(numUsingReturnMethod = 1, "this", "these")} {If(numUsingReturnMethod = 1, "customer", "customers")}?"
                validations.Add(New Common.Core.ValidationItem(warningText, Common.Enums.ErrorSeverity.Warning, 0))
            End If
        End If
        Return validations
    End Function
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.UsesOnlyDal)>
    Public Sub RemoveDocument(documentId As Integer)
        _documentDal.Value.RemoveDocument(documentId)
    End Sub

    Public Sub RemovePT55(documentId As Integer)
        _documentDal.Value.RemovePT55(documentId)
    End Sub

    Public Function HasPT55(documentId As Integer) As Boolean
        Return _documentDal.Value.HasPT55(documentId)
    End Function

    ''' <summary>
    ''' With no outside context, this opens its own context and transaction and commits once after
    ''' every document is done. Any exception rolls back all of them and deletes each XML exported
    ''' so far. With an outside context, no transaction is begun, committed or rolled back here, so
    ''' the caller owns that; on failure only the files are removed. Exceptions never escape;
    ''' failure is reported only through the Boolean.
    ''' </summary>
    Public Function RecycleDocumentsWithDbContext(args As RecycleDocumentArgs, Optional outsideContext As BrateNoDataContext = Nothing) As Boolean
        Dim isSuccess As Boolean
        Dim basePath As String = Path.Combine(args.ExportArgs.ResourcePath, "DeletedDocs")
        Dim exportedFiles As New List(Of String)
        If outsideContext Is Nothing Then
            Using dbContext As New BrateNoDataContext(_connectionString)
                Using tran As DbContextTransaction = dbContext.Database.BeginTransaction()
                    Try
                        ' These strings are passed ByVal, so values looked up inside
                        ' `_RecycleDocument` never come back here. Each call starts from empty
                        ' strings.
                        Dim documentNumber As String = String.Empty
                        Dim departmentName As String = String.Empty
                        For Each documentId In args.DocumentIds
                            _RecycleDocument(args, dbContext, basePath, documentId, exportedFiles, documentNumber, departmentName)
                            ' This is set only inside the loop, so an empty `DocumentIds` list
                            ' returns False even though the transaction commits.
                            isSuccess = True
                        Next
                        tran.Commit()
                    Catch ex As Exception
                        tran.Rollback()
                        isSuccess = False
                        ' Blank paths are skipped, because an export result can add an empty path
                        ' to the list.
                        For Each exportedFile In exportedFiles
                            If Not String.IsNullOrWhiteSpace(exportedFile) AndAlso File.Exists(exportedFile) Then
                                File.Delete(exportedFile)
                            End If
                        Next
                    End Try
                End Using
            End Using
        Else
            Try
                Dim documentNumber As String = String.Empty
                Dim departmentName As String = String.Empty
                For Each documentId In args.DocumentIds
                    ' The same loop runs without a local transaction, so database work already
                    ' done on the outside context stays for the caller to roll back.
                    _RecycleDocument(args, outsideContext, basePath, documentId, exportedFiles, documentNumber, departmentName)
                    isSuccess = True
                Next
            Catch ex As Exception
                isSuccess = False
                For Each exportedFile In exportedFiles
                    If Not String.IsNullOrWhiteSpace(exportedFile) AndAlso File.Exists(exportedFile) Then
                        File.Delete(exportedFile)
                    End If
                Next
            End Try
        End If
        Return isSuccess
    End Function

    ''' <summary>
    ''' The department name and document number are read before the delete, because the event text
    ''' needs them and the document is gone afterwards. The export also runs before the delete so
    ''' the XML captures the data. `args.ExportArgs` is shared and has its path and `DocumentId`
    ''' overwritten for every document. The written XML path is added to `createdFiles` so the
    ''' caller can remove it on failure.
    ''' </summary>
    Private Sub _RecycleDocument(args As RecycleDocumentArgs, dbContext As BrateNoDataContext, basePath As String, documentId As Integer, createdFiles As List(Of String), documentNumber As String, departmentName As String)
        ' The folder name is the timestamp in "yyyy-MM-dd HHmmss" form, then the username, then
        ' the document ID. The ID keeps two documents recycled by one user within the same second
        ' in separate folders.
        args.ExportArgs.ExportPath = Path.Combine(basePath, $"{Now.ToString("yyyy-MM-dd HHmmss")} {args.Username} {documentId}")
        Directory.CreateDirectory(args.ExportArgs.ExportPath)
        If args.LogEvent Then
            Dim departmentDal As New DataAccess.DAL.DepartmentDal(_connectionString)
            departmentName = departmentDal.GetDepartmentNameByDocumentId(documentId, dbContext)
            documentNumber = _documentDal.Value.GetDocumentNumberForDocumentID(documentId)
        End If
        args.ExportArgs.DocumentId = documentId
        Dim exportResults As ExportDocumentResults = _ExportDocument(args.ExportArgs, dbContext)
        createdFiles.Add(exportResults.WrittenXMLFileFullPath)
        _documentDal.Value.DeleteDocumentEntityWithRelatedEntities(documentId, args.UserId, args.MachineName, True, dbContext)
        If args.LogEvent Then
            _LogEvent(documentId, args.UserId, "Document Deleted", $"Document {documentNumber} Dept: {departmentName} was deleted",
                      args.MachineName, Common.Enums.EventItemTypes.CustomerDocument, dbContext)
        End If
    End Sub

    Public Function RecycleDocuments(args As RecycleDocumentArgs) As Boolean
        ' Passes no outside context, so the recycle runs in its own transaction and commits or
        ' rolls back on its own.
        Return Me.RecycleDocumentsWithDbContext(args)
    End Function
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.UsesOnlyDal)>
    Public Function GetAllDocuments() As List(Of DocumentEntity)
        Return _documentDal.Value.GetAllDocuments()
    End Function
    ''' <summary>
    ''' Everything runs in one transaction and ends with voiding the collected receipts. When
    ''' `RemovalItem` is excluded from the purge, the document is kept and only its associated SVQs
    ''' are handled. Otherwise the document is exported and deleted, related external documents get
    ''' a new modified date, and the delete is logged. On any exception the transaction rolls back,
    ''' the error goes onto both the response and `RemovalItem`, and the exported file is deleted.
    ''' </summary>
    Public Function RecycleSVQ(args As RecycleSVQArgs) As RecycleSVQResults
        Dim response As New RecycleSVQResults
        response.WasSuccessful = True
        Dim basePath As String = Path.Combine(args.ExportArgs.ResourcePath, "DeletedDocs")
        Dim receiptDal As New DataAccess.DAL.ReceiptDal(_connectionString)
        Dim departmentDal As New DataAccess.DAL.DepartmentDal(_connectionString)
        Using dbContext As New BrateNoDataContext(_connectionString)
            Using tran As DbContextTransaction = dbContext.Database.BeginTransaction()
                Try
                    Dim departmentName As String = departmentDal.GetDepartmentNameByDocumentId(args.RemovalItem.DocumentID, dbContext)
                    Dim documentNumber As String = _documentDal.Value.GetDocumentNumberForDocumentID(args.RemovalItem.DocumentID)
                    ' ToList takes this snapshot now, before the loop below sets
                    ' ExcludedFromPurge on any item; that loop takes back out the receipt of
                    ' each item it excludes. Distinct makes sure a receipt shared by several
                    ' items is voided only once.
                    Dim printedReceiptIDs As List(Of Integer) =
                        args.AssociatedSVQs.Where(Function(svq) Not svq.ExcludedFromPurge AndAlso svq.ReceiptID.HasValue).Select(Function(svq) svq.ReceiptID.Value).Distinct.ToList

                    ' The `Where` clause already drops excluded items, so inside this loop each
                    ' `svq` starts out not excluded.
                    If args.RemovalItem.ExcludedFromPurge Then
                        For Each svq In args.AssociatedSVQs.Where(Function(x) Not x.ExcludedFromPurge)
                            ' An unprocessed SVQ publishes `SVQDocumentRecycled` with its document
                            ' ID. It then falls to the `ElseIf` below, where it is marked excluded
                            ' and its receipt is kept from being voided.
                            If Not svq.WasProcessed Then
                                'fire document recycled event to process SVQ
                                Common.Core.AlbeTecModule.BrateNoEventAggregator.GetEvent(Of Common.Events.SVQDocumentRecycled).Publish(svq.DocumentID)
                            End If
                            If Not svq.ExcludedFromPurge AndAlso svq.WasProcessed Then
                                'remove document from SVQ
                                'void receipt
                                svq.ExclusionReasons = "Document was removed but receipt was not voided"
                                ' `ReceiptID.Value` throws when the processed SVQ has no receipt.
                                ' That sends control to the Catch, which rolls back the whole
                                ' transaction.
                                receiptDal.DeleteReceiptItemWIthNoChildren(svq.ReceiptID.Value, svq.DocumentID, dbContext)
                            ElseIf Not svq.ExcludedFromPurge Then
                                svq.ExcludedFromPurge = True
                                svq.ExclusionReasons = "Associated receipt cannot voided"
                                ' `GetValueOrDefault` yields 0 when there is no receipt. `Remove`
                                ' does nothing when the ID is absent, and because of `Distinct` it
                                ' removes the single entry when present.
                                printedReceiptIDs.Remove(svq.ReceiptID.GetValueOrDefault())
                            End If
                        Next
                    Else
                        ' The folder is named from `ExportArgs.DocumentId`, which this method
                        ' never assigns, unlike `_RecycleDocument`, so the caller must set it.
                        args.ExportArgs.ExportPath = Path.Combine(basePath, $"{Now.ToString("yyyy-MM-dd HHmmss")} {args.Username} {args.ExportArgs.DocumentId}")
                        Directory.CreateDirectory(args.ExportArgs.ExportPath)
                        Dim exportResults As ExportDocumentResults = _ExportDocument(args.ExportArgs, dbContext)
                        ' The path is kept on the response so the Catch can delete the file if a
                        ' later step fails.
                        response.CreatedFileName = exportResults.WrittenXMLFileFullPath
                        _documentDal.Value.DeleteDocumentEntityWithRelatedEntities(args.RemovalItem.DocumentID, args.UserId, args.MachineName, True, dbContext)
                        ' Clears any earlier exclusion on success. The Catch sets it again with
                        ' the error message if something after this point throws.
                        args.RemovalItem.ExcludedFromPurge = False
                        args.RemovalItem.ExclusionReasons = String.Empty
                        'update last modified date on any external records
                        If Not String.IsNullOrWhiteSpace(args.RemovalItem.RelatedDocNumbers) AndAlso Not String.IsNullOrWhiteSpace(args.RemovalItem.RelatedDepartmentIds) Then
                            Dim documentNumbers As List(Of String) = args.RemovalItem.RelatedDocNumbers.Split(","c).ToList
                            Dim departmentIds As List(Of String) = args.RemovalItem.RelatedDepartmentIds.Split(","c).ToList
                            Dim currIndex As Integer = 0
                            If documentNumbers.Count = departmentIds.Count Then
                                For Each relatedDocNumber In documentNumbers
                                    Dim deptId As Integer = CInt(departmentIds(currIndex))
                                    Dim externalDocumentId As Long = _documentDal.Value.GetDocumentIdByNumberAndDepartment(relatedDocNumber, deptId)
                                    ' An ID of 0 means no document matched that number and
                                    ' department, so it is skipped.
                                    If externalDocumentId <> 0 Then
                                        _documentDal.Value.UpdateLastModifiedDateToNow(CInt(externalDocumentId), dbContext)
                                    End If
                                    currIndex += 1
                                Next
                            End If
                        End If
                        If args.LogEvent Then
                            _LogEvent(args.RemovalItem.DocumentID, args.UserId, "Document Deleted",
                                      $"Document {documentNumber} Dept: {departmentName} was deleted via SVQ Purge Utility.",
                                       args.MachineName, Common.Enums.EventItemTypes.CustomerDocument, dbContext)
                        End If
                    End If

                    'void unprinted receipts...
                    For Each noPrintReceiptId As Integer In printedReceiptIDs.Where(Function(id) receiptDal.IsReceiptVoided(id) = False)
                        ' Receipts are checked one at a time as the loop runs, and already-voided
                        ' ones are skipped. Each remaining receipt is voided, its memo is set, its
                        ' transactions are voided, and a `CashReceipt` event is logged with the
                        ' receipt ID as the item ID.
                        Dim receiptNum As String = receiptDal.GetReceiptNumberFromId(noPrintReceiptId)
                        receiptDal.VoidReceipt(noPrintReceiptId, "SVQ Recycled", dbContext)
                        receiptDal.UpdateReceiptMemo(noPrintReceiptId, "Voided via SVQ removal utility", dbContext)
                        ' A new `TransactionDal` is created for every receipt voided.
                        Dim tranDal As New DataAccess.DAL.TransactionDal(_connectionString)
                        tranDal.VoidTransactionByReceiptId(noPrintReceiptId, True, dbContext)
                        _LogEvent(noPrintReceiptId, args.UserId, "Receipt Voided",
                                  $"Receipt {receiptNum} was voided via SVQ Purge Utility.",
                                   args.MachineName, Common.Enums.EventItemTypes.CashReceipt, dbContext)
                    Next
                    ' This single commit covers the document delete, the receipt item removals,
                    ' the voids and the logged events together.
                    tran.Commit()
                Catch ex As Exception
                    tran.Rollback()
                    response.WasSuccessful = False
                    response.ErrorMessage = ex.Message
                    ' On failure the removal item is marked excluded with the exception message as
                    ' its reason, so the caller can show why it was kept.
                    args.RemovalItem.ExcludedFromPurge = True
                    args.RemovalItem.ExclusionReasons = ex.Message
                    ' The file exists only if the export completed before the failure. The name is
                    ' then cleared so the response does not point at a deleted file.
                    If Not String.IsNullOrWhiteSpace(response.CreatedFileName) AndAlso File.Exists(response.CreatedFileName) Then
                        File.Delete(response.CreatedFileName)
                        response.CreatedFileName = String.Empty
                    End If
                End Try
            End Using
        End Using
        Return response
    End Function
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.UsesOnlyDal)>
    Public Function ResetModifiedDate(criteria As DocumentResyncCriteria) As DocumentResyncResult
        Return _documentDal.Value.ResetModifiedDate(criteria)
    End Function
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.UsesOnlyDal)>
    Public Function GetMinimalIndexingInfo(documentId As Integer) As DocumentIndexInfoMinimal
        Return _documentDal.Value.GetMinimalIndexingInfo(documentId)
    End Function
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.UsesOnlyDal)>
    Public Function GetDALDADEXPartiesForExport(documentIds As List(Of Integer)) As List(Of DALDADEXParty)
        Return _documentDal.Value.GetDALDADEXPartiesForExport(documentIds)
    End Function
    Public Function ExportDocument(args As ExportDocumentArgs) As ExportDocumentResults
        ' Passing Nothing means the export runs without any caller's database context.
        Return _ExportDocument(args, Nothing)
    End Function
    Public Sub SaveDocument(documentEntity As DocumentEntity)
        _documentDal.Value.SaveDocument(documentEntity)
    End Sub
    Public Function GetLabelFeesForDocument(documentId As Integer) As List(Of LabelFee)
        Return _documentDal.Value.GetLabelFeesForDocument(documentId)
    End Function
    Public Function WasDocumentReceipted(documentId As Integer) As Boolean
        Return _documentDal.Value.WasDocumentReceipted(documentId)
    End Function
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.UsesOnlyDal)>
    Public Function DeleteDocumentImages(documentId As Integer, resourcePath As String) As Boolean
        ' Each image is moved by copy-then-delete to its path with ".tif" replaced by ".old". The
        ' first failure stops the loop and the moved files are restored, leaving the database rows
        ' untouched. Only when every move succeeds are the image rows deleted and the ".old"
        ' copies removed. `Replace` changes every ".tif" in the full path, directory names
        ' included. A path with no ".tif", or an existing ".old" file, makes `File.Copy` throw
        ' because the destination already exists, and that counts as a failure.
        Dim isSuccess As Boolean = True
        Dim movedFiles As New List(Of String)
        Dim images As List(Of ImageInfo) = _imageDal.Value.GetImagesByDocumentId(documentId)
        'move the physical files to error location
        Dim imageResourcePath As String = Path.Combine(resourcePath, "Images")
        For Each image As ImageInfo In images
            Dim imagePath As String = Path.Combine(imageResourcePath, image.RelativePath, image.Filename)
            ' `imageResourcePath` joined with `RelativePath` and `Filename` gives the full path,
            ' and its ".tif" becomes ".old" here.
            Dim newPath As String = imagePath.Replace(".tif", ".old")
            Try
                File.Copy(imagePath, newPath)
                File.Delete(imagePath)
                movedFiles.Add(newPath)
            Catch ex As Exception
                isSuccess = False
                Exit For
            End Try
        Next
        If Not isSuccess Then
            'restore old images
            For Each movedFile In movedFiles
                Dim restorePath As String = movedFile.Replace(".old", ".tif")
                ' A file is restored only if nothing now sits at the ".tif" path. Errors are
                ' ignored, so a failed restore leaves the ".old" file in place.
                If Not File.Exists(restorePath) Then
                    Try
                        File.Copy(movedFile, restorePath)
                        File.Delete(movedFile)
                    Catch ex As Exception

                    End Try
                End If
            Next
        Else
            'delete images from database
            _documentDal.Value.DeleteDocumentImages(documentId)
            For Each movedFile In movedFiles
                Try
                    ' Delete errors are ignored, so a leftover ".old" file does not change the
                    ' True result once the rows are deleted.
                    File.Delete(movedFile)
                Catch ex As Exception

                End Try
            Next
        End If
        Return isSuccess
    End Function
End Class
