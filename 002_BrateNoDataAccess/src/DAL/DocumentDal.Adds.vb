' Holds the write side of document data access: inserts, updates, lookup-table adds, field clears
' and deletes, each run on a BrateNoDataContext built from _connectionString. The largest method
' saves a document, its instrument, legals, parties, party addresses, assessor number, related
' document and event log in one database transaction, so any failure rolls all of them back. The
' document's generated or given DocumentId is copied onto each child before the child is added,
' and the context is saved part-way whenever a later row needs a key the database has just
' generated. The smaller methods each open their own context, make one change, and save once.
Imports System.Data.Entity
Imports BrateNo.Common
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Entities
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.Data
Imports EntityState = System.Data.Entity.EntityState

Namespace DAL
Partial Public Class DocumentDal

#Region "Add"

    ''' <summary>
    ''' Returns True only if every save and the commit succeed; any exception is caught, the
    ''' transaction is rolled back and False is returned, so callers see no exception detail. The
    ''' should* flags choose which related entities are written; an argument whose flag is False is
    ''' never read.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataAccessInsert)>
    Public Function AddOrUpdateDocumentEntityWithRelatedEntities(documentEntity As DocumentEntity, eventLogEntity As EventLogEntity, docInstrumentEntity As DocumentInstrumentEntity,
legals As List(Of LegalEntity), grantor As PartyEntity, grantee As PartyEntity,
grantorAddress As PartyAddressEntity, granteeAddress As PartyAddressEntity, assessorNumber As AssessorNumberEntity, relatedDocument As RelatedDocumentEntity,
shouldAddGrantor As Boolean, shouldAddGrantee As Boolean, shouldAddGrantorAddress As Boolean, shouldAddGranteeAddress As Boolean, shouldAddLegal As Boolean,
 shouldAddAssessorNumber As Boolean, shouldAddRelated As Boolean, bypassDocumentUpdate As Boolean, Optional insertNewWithIdentity As Boolean = False) As Boolean
        Dim successful As Boolean = True
        Using context As New BrateNoDataContext(_connectionString)
            Using dbContextTransaction = context.Database.BeginTransaction()
                Try
                    ' Chooses the path by id and flag: DocumentId 0 with the flag False is added
                    ' through the context; DocumentId 57 with the flag True is inserted by raw SQL
                    ' keeping DocID 57; DocumentId 57 with the flag False is attached as an update
                    ' unless bypassDocumentUpdate is set.
                    If documentEntity.DocumentId = 0 OrElse insertNewWithIdentity Then
                        If insertNewWithIdentity AndAlso documentEntity.DocumentId > 0 Then
                            ' Explicit DocID values can only be inserted while IDENTITY_INSERT is
                            ' on for the Documents table, so it is turned on in the same batch as
                            ' the INSERT.
                            Dim sql As String = "SET IDENTITY_INSERT [dbo].[Documents] ON; INSERT INTO Documents (DocID, DocNumber, DepartmentID, DocumentDate, RecordDateTime, ReceivedFrom, ReturnTo, ReturnAdd1, ReturnAdd2, ReturnCity, ReturnState, ReturnZip, DateReturned, Notes, Consideration, MortgageAmount) VALUES "
                            Dim values As String = "(@p0, @p1, @p2, 
                                  @p3, 
                                  @p4, 
                                  @p5, 
                                  @p6, 
                                  @p7, 
                                  @p8, 
                                  @p9, 
                                  @p10, 
                                  @p11, 
                                  @p12,  
                                  @p13,   
                                  @p14,      
                                  @p15);"
                            Dim sqlFinal As String = sql & values

                            ' Arguments bind by position to @p0 to @p15, so their order must match
                            ' the column list above. A null date is sent as a database null.
                            context.Database.ExecuteSqlCommand(sqlFinal, documentEntity.DocumentId,
                                                        documentEntity.DocumentNumber, documentEntity.DepartmentId, If(CObj(documentEntity.DocumentDate), DBNull.Value), If(CObj(documentEntity.DateRecorded), DBNull.Value),
                                                        documentEntity.ReceivedFrom, documentEntity.ReturnTo,
                                                        documentEntity.ReturnAddressLine1, documentEntity.ReturnAddressLine2, documentEntity.ReturnCity, documentEntity.ReturnState, documentEntity.ReturnZip,
                                                        If(CObj(documentEntity.DateReturned), DBNull.Value), documentEntity.Notes, documentEntity.Consideration, documentEntity.MortgageAmount)
                            ' Turns IDENTITY_INSERT off again on the same connection, which the
                            ' open transaction keeps in use, so later inserts in this method get
                            ' generated keys.
                            context.Database.ExecuteSqlCommand("SET IDENTITY_INSERT [dbo].[Documents] OFF;")
                            ' The raw SQL path never adds documentEntity to the context, so the
                            ' instrument is linked by copying the id the caller supplied.
                            docInstrumentEntity.DocumentId = documentEntity.DocumentId
                            context.DocumentInstrumentEntities.Add(docInstrumentEntity)
                        Else
                            context.DocumentEntities.Add(documentEntity)
                            ' Saving here makes the database assign the new DocumentId, which the
                            ' instrument row and every later child need as their foreign key.
                            context.SaveChanges()
                            docInstrumentEntity.DocumentId = documentEntity.DocumentId
                            context.DocumentInstrumentEntities.Add(docInstrumentEntity)
                        End If
                    Else
                        If Not bypassDocumentUpdate Then
                            ' Attaching with state Modified makes the next SaveChanges write every
                            ' column of the document and instrument as the caller sent them,
                            ' without first loading the stored rows.
                            context.DocumentEntities.Attach(documentEntity)
                            context.Entry(documentEntity).State = EntityState.Modified
                            context.DocumentInstrumentEntities.Attach(docInstrumentEntity)
                            context.Entry(docInstrumentEntity).State = EntityState.Modified
                        End If
                    End If

                    If documentEntity.DocumentDate = New DateTime Then documentEntity.DocumentDate = Nothing

                    context.SaveChanges()

                    ' The event log records the final DocumentId, which is set on every path
                    ' before this line runs.
                    eventLogEntity.ItemId = documentEntity.DocumentId

                    If shouldAddLegal Then
                        ' Each legal row gets the document id before AddRange; an empty list adds
                        ' nothing.
                        For Each legalItem In legals
                            legalItem.DocumentId = documentEntity.DocumentId
                        Next

                        context.LegalEntities.AddRange(legals)
                    End If

                    If shouldAddGrantor Then
                        grantor.DocumentId = documentEntity.DocumentId
                        context.PartyEntities.Add(grantor)

                        If shouldAddGrantorAddress Then
                            ' Saves the grantor first so its database-generated PartyId can be
                            ' copied onto the address row.
                            context.SaveChanges()
                            grantorAddress.PartyId = grantor.PartyId
                            context.PartyAddressEntities.Add(grantorAddress)
                        End If
                    End If

                    If shouldAddGrantee Then
                        grantee.DocumentId = documentEntity.DocumentId
                        context.PartyEntities.Add(grantee)

                        If shouldAddGranteeAddress Then
                            ' Same ordering as for the grantor: the grantee must be saved to get
                            ' its PartyId before its address is linked.
                            context.SaveChanges()
                            granteeAddress.PartyId = grantee.PartyId
                            context.PartyAddressEntities.Add(granteeAddress)
                        End If
                    End If

                    If shouldAddAssessorNumber Then
                        assessorNumber.DocumentId = documentEntity.DocumentId
                        context.AssessorNumberEntities.Add(assessorNumber)
                    End If

                    If shouldAddRelated Then
                        relatedDocument.DocumentId = documentEntity.DocumentId
                        context.RelatedDocumentEntities.Add(relatedDocument)
                    End If

                    ' The event log entry is added last, so it is written only in the same final
                    ' save as the other children.
                    context.EventLogEntities.Add(eventLogEntity)

                    ' This save writes all pending children, then the commit makes the whole set
                    ' permanent; a failure in either moves to the rollback.
                    context.SaveChanges()
                    dbContextTransaction.Commit()
                Catch ex As Exception
                    dbContextTransaction.Rollback()
                    successful = False
                End Try

            End Using
        End Using

        Return successful
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataAccessInsert)>
    Public Sub AddDocumentInstrumentEntity(newDocumentInstrument As DocumentInstrumentEntity, Optional outsideContext As BrateNoDataContext = Nothing)
        ' With no context from the caller, a private context is created and disposed here; a
        ' context the caller passes in stays open and remains the caller's to save and dispose.
        If outsideContext Is Nothing Then
            Using context As New BrateNoDataContext(_connectionString)
                _AddDocumentInstrumentEntity(newDocumentInstrument, context)
            End Using
        Else
            _AddDocumentInstrumentEntity(newDocumentInstrument, outsideContext)
        End If
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataAccessInsert)>
    Public Function AddBookType(bookType As BookType) As Integer
        ' Copies the BookType POCO onto a new entity; some names differ between the two, such as
        ' MaxAvailablePages into MaxPagesPerBook, IncrementType into IncrementBy and AutoBook into
        ' AutoBookEnabled.
        Dim bookTypeEntity As New BookTypeEntity()
        bookTypeEntity.TypeName = bookType.TypeName
        bookTypeEntity.CurrentBookName = bookType.CurrentBookName
        bookTypeEntity.MaxPagesPerBook = bookType.MaxAvailablePages
        bookTypeEntity.NextAvailablePage = bookType.NextAvailablePage
        bookTypeEntity.IncrementBy = bookType.IncrementType
        bookTypeEntity.AutoBookEnabled = bookType.AutoBook
        bookTypeEntity.CurrentVolCertName = bookType.CurrentVolCertName
        bookTypeEntity.AllowOverage = bookType.AllowOverage
        bookTypeEntity.AllowSpanMultipleBooks = bookType.AllowSpanMultipleBooks
        bookTypeEntity.AutoRoll = bookType.AutoRoll
        bookTypeEntity.PadPage = bookType.PadPage
        bookTypeEntity.PagePaddingCharacter = bookType.PagePaddingCharacter
        bookTypeEntity.PagePaddingLength = bookType.PagePaddingLength

        Using context As New BrateNoDataContext(_connectionString)
            context.BookTypeEntities.Add(bookTypeEntity)
            context.SaveChanges()
        End Using

        ' BookTypeId holds the key the database generated during SaveChanges, so it can be
        ' returned after the context is disposed.
        Return bookTypeEntity.BookTypeId
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataAccessInsert)>
    Public Sub AddReturnMethod(returnMethod As DocumentReturnMethod)
        Dim returnMethodEntity As New ReturnMethodEntity()
        returnMethodEntity.ReturnMethodName = returnMethod.ReturnMethodName
        returnMethodEntity.PrintBatchReturnLabel = returnMethod.PrintBatchReturnLabel
        returnMethodEntity.PrintReceiptReturnLabel = returnMethod.PrintReceiptReturnLabel

        Using context As New BrateNoDataContext(_connectionString)
            context.ReturnMethodEntities.Add(returnMethodEntity)
            context.SaveChanges()
        End Using

        ' Writes the generated key back onto the caller's object, so the caller sees the new id
        ' without a return value.
        returnMethod.ReturnMethodID = returnMethodEntity.ReturnMethodID
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataAccessInsert)>
    Public Sub AddSource(documentSource As DocumentSource)
        Dim sourceEntity As New SourceEntity()
        sourceEntity.SourceName = documentSource.SourceName
        ' The POCO's DefaultReturnMethodID is stored in the entity's DefaultReturnTypeID.
        sourceEntity.DefaultReturnTypeID = documentSource.DefaultReturnMethodID

        Using context As New BrateNoDataContext(_connectionString)
            context.SourceEntities.Add(sourceEntity)
            context.SaveChanges()
        End Using

        ' As with return methods, the generated SourceID is copied back onto the caller's object.
        documentSource.SourceID = sourceEntity.SourceID
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataAccessInsert)>
    Public Sub AddSourceReturnMethodRecord(sourceID As Integer, returnTypeID As Integer)
        ' Adds one source to return method link row; the returnTypeID argument goes into
        ' ReturnMethodID, and nothing here checks whether the same pair already exists.
        Dim entity As New SourceReturnMethodsEntity()
        entity.SourceID = sourceID
        entity.ReturnMethodID = returnTypeID

        Using context As New BrateNoDataContext(_connectionString)
            context.SourceReturnMethodsEntities.Add(entity)
            context.SaveChanges()
        End Using
    End Sub

#End Region

#Region "Delete"

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataAccessInsert)>
    Public Sub BulkUpdateDocuments(documents As List(Of DocumentEntity))
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataAccessInsert)>
    Public Sub CheckoutDocument(documentCheckoutEntity As DocumentCheckoutEntity)
        ' The checkout entity is added exactly as the caller built it, with no field set here.
        Using context As New BrateNoDataContext(_connectionString)
            context.DocumentCheckoutEntities.Add(documentCheckoutEntity)
            context.SaveChanges()
        End Using
    End Sub

#End Region

#Region "Other"

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataAccessUpdate)>
    Public Sub ClearDefaultReturnMethodIDOnSource(returnMethodIDToClear As Integer)
        Using context As New BrateNoDataContext(_connectionString)
            ' Loads every source whose default return method is the given id; if none match, the
            ' list is empty and SaveChanges has nothing to write.
            Dim entities As List(Of SourceEntity) = (From sourceEntity In context.SourceEntities
                                                    Where sourceEntity.DefaultReturnTypeID = returnMethodIDToClear
                                                    Select sourceEntity).ToList
            For Each entity As SourceEntity In entities
                ' Setting the default to Nothing keeps each source row and only removes its
                ' default return method.
                entity.DefaultReturnTypeID = Nothing
            Next

            context.SaveChanges()
        End Using
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataAccessBulkUpdate)>
    Public Sub ClearReleasedByOnDocuments(documentsToClearReleasedByField As List(Of String))
        Using context As New BrateNoDataContext(_connectionString)
            ' Contains on the list of document numbers is turned into a single SQL IN filter, so
            ' every matching document is loaded in one query; an empty list matches no rows.
            Dim entities As List(Of DocumentEntity) = (From documentEntity In context.DocumentEntities
                                                      Where documentsToClearReleasedByField.Contains(documentEntity.DocumentNumber)
                                                      Select documentEntity).ToList
            For Each entity As DocumentEntity In entities
                ' ReleasedBy is set to an empty string rather than Nothing, and every matched
                ' document is written in one SaveChanges.
                entity.ReleasedBy = String.Empty
            Next

            context.SaveChanges()
        End Using
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataAccessRawSql)>
    Public Sub ClearSourceReturnMethods()
        Using context As New BrateNoDataContext(_connectionString)
            ' Removes every row in SourceReturnMethods for all sources, not only one source's
            ' links.
            context.Database.ExecuteSqlCommand("TRUNCATE TABLE [dbo].[SourceReturnMethods]") ' This is faster than executing a .Remove for each item.
        End Using
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataAccessDelete)>
    Public Sub DeleteBookType(bookTypeID As Integer)
        Using context As New BrateNoDataContext(_connectionString)
            ' Looks up the book type by id; SingleOrDefault returns Nothing for a missing id, and
            ' then nothing is removed, but it throws if more than one row matches.
            Dim bookTypeEntity = (From bookType In context.BookTypeEntities Where bookType.BookTypeId = bookTypeID Select bookType).SingleOrDefault
            If bookTypeEntity IsNot Nothing Then
                context.BookTypeEntities.Remove(bookTypeEntity)
                context.SaveChanges()
            End If
        End Using
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataAccessDelete)>
    Public Sub DeleteDocumentImages(documentId As Integer)
        Using context As New BrateNoDataContext(_connectionString)
            ' Deletes every Images row for the document in one statement; a document with no
            ' images changes nothing.
            Dim command As String = "DELETE FROM Images where DocID = @p0"
            context.Database.ExecuteSqlCommand(command, documentId)
        End Using
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataAccessDelete)>
    Public Sub DeleteDocumentReceipts(documentId As Integer)
        Using context As New BrateNoDataContext(_connectionString)
            'Deleting receipt did not delete receipt inputs for any receipt that has been closed. 
            'So we will do manual SQL deletes.

            Dim receiptIDs = (From ri In context.ReceiptItemEntities Where ri.DocumentId.HasValue AndAlso ri.DocumentId.Value = documentId Select ri.ReceiptId.Value).ToList
            ' Both id lists are read before any delete runs, because once the ReceiptItems rows
            ' are gone these queries would find nothing. A receipt with several items for this
            ' document shows up once per item in receiptIDs.
            Dim receiptItemIDs = (From ri In context.ReceiptItemEntities Where ri.DocumentId.HasValue AndAlso ri.DocumentId.Value = documentId Select ri.ReceiptItemId).ToList
            ' Deletes run in this order: receipt items and transactions for the document, then
            ' each item's inputs and return-to rows, then the receipts; each command runs on its
            ' own, not inside a shared transaction.
            Dim command As String = "DELETE FROM ReceiptItems where DocID = @p0"
            context.Database.ExecuteSqlCommand(command, documentId)
            command = "DELETE FROM Transactions where DocumentID = @p0"
            context.Database.ExecuteSqlCommand(command, documentId)
            For Each id In receiptItemIDs
                command = "DELETE FROM ReceiptInputs where ReceiptItemId = @p0"
                context.Database.ExecuteSqlCommand(command, id)
                command = "DELETE FROM ReceiptItemReturnTos where ReceiptItemId = @p0"
                context.Database.ExecuteSqlCommand(command, id)
            Next
            ' If a receipt id appears more than once, its second DELETE matches no rows, so the
            ' repeats have no further effect.
            For Each id In receiptIDs
                command = "DELETE FROM Receipts where ReceiptID = @p0"
                context.Database.ExecuteSqlCommand(command, id)
            Next
        End Using
    End Sub

#End Region

End Class
End Namespace
