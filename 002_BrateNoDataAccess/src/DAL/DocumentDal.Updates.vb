' Empties the document-related tables in one transaction and provides small update methods that
' each change a few columns of one row. Each update method loads a single entity by its id,
' returns silently if none exists, assigns the new values and calls SaveChanges on a context it
' opens from _connectionString. The methods that accept an optional outsideContext delegate to an
' underscore-prefixed helper of the same name. They pass either a context they create and dispose
' themselves or the caller's context, so the same change can run inside the caller's unit of work.
Imports System.Data.Entity
Imports System.Data.SqlClient
Imports System.Linq.Expressions
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.Data
Imports MoreLinq

Namespace DAL
    Partial Public Class DocumentDal

#Region "Truncate Tables"

        ''' <summary>
        ''' Returns an empty string when every statement succeeds, or the exception message after
        ''' rolling back when any statement fails, so callers must check the string rather than
        ''' catch an exception.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseMaintenance)>
        Public Function TruncateDocumentDataWithChildren() As String

            Dim message = String.Empty

            Using dbContext = New BrateNoDataContext(_connectionString)

                ' All statements share this transaction. In SQL Server TRUNCATE is transactional,
                ' so a failure partway through rolls back the tables already emptied.
                Using dbContextTransaction = dbContext.Database.BeginTransaction()

                    Try
                        ' SQL Server refuses TRUNCATE on a table that a foreign key references,
                        ' even when that table is empty. Each table in this run is truncated
                        ' directly, and the one referenced table here, Documents, has its
                        ' reference dropped first below.
                        dbContext.Database.ExecuteSqlCommand("TRUNCATE TABLE [AssessorNumbers]")
                        dbContext.Database.ExecuteSqlCommand("TRUNCATE TABLE [AutoIndexEntryLocations]")
                        dbContext.Database.ExecuteSqlCommand("TRUNCATE TABLE [AutoIndexFieldEntries]")
                        dbContext.Database.ExecuteSqlCommand("TRUNCATE TABLE [AutoIndexPrompts]")
                        dbContext.Database.ExecuteSqlCommand("TRUNCATE TABLE [BirthAndDeath]")
                        dbContext.Database.ExecuteSqlCommand("TRUNCATE TABLE [BusinessRegistrationOwners]")
                        dbContext.Database.ExecuteSqlCommand("TRUNCATE TABLE [BusinessRegistrations]")
                        dbContext.Database.ExecuteSqlCommand("TRUNCATE TABLE [Checkouts]")
                        dbContext.Database.ExecuteSqlCommand("TRUNCATE TABLE [Collateral]")
                        dbContext.Database.ExecuteSqlCommand("TRUNCATE TABLE [ConcealedPistolLicenses]")
                        dbContext.Database.ExecuteSqlCommand("TRUNCATE TABLE [CustomFieldValues]")
                        dbContext.Database.ExecuteSqlCommand("TRUNCATE TABLE [DocClasses]")
                        dbContext.Database.ExecuteSqlCommand("TRUNCATE TABLE [DocInstruments]")
                        dbContext.Database.ExecuteSqlCommand("TRUNCATE TABLE [DocumentCheckout]")
                        dbContext.Database.ExecuteSqlCommand("TRUNCATE TABLE [ePackageDocuments]")
                        dbContext.Database.ExecuteSqlCommand("TRUNCATE TABLE [ePackageDocumentTaxes]")
                        dbContext.Database.ExecuteSqlCommand("TRUNCATE TABLE [eRecording]")
                        dbContext.Database.ExecuteSqlCommand("TRUNCATE TABLE [EventLog]")
                        dbContext.Database.ExecuteSqlCommand("TRUNCATE TABLE [EventLogReceiptDetails]")
                        dbContext.Database.ExecuteSqlCommand("TRUNCATE TABLE [Images]")
                        dbContext.Database.ExecuteSqlCommand("TRUNCATE TABLE [Legals]")
                        dbContext.Database.ExecuteSqlCommand("TRUNCATE TABLE [MarriageWitnesses]")
                        dbContext.Database.ExecuteSqlCommand("TRUNCATE TABLE [MarriagePartyRaces]")
                        dbContext.Database.ExecuteSqlCommand("TRUNCATE TABLE [MarriagePartyParents]")
                        dbContext.Database.ExecuteSqlCommand("TRUNCATE TABLE [MarriageLicenses]")
                        dbContext.Database.ExecuteSqlCommand("TRUNCATE TABLE [Parties]")
                        dbContext.Database.ExecuteSqlCommand("TRUNCATE TABLE [PartyAddresses]")
                        dbContext.Database.ExecuteSqlCommand("TRUNCATE TABLE [PT55]")
                        dbContext.Database.ExecuteSqlCommand("TRUNCATE TABLE [ReceiptItems]")
                        dbContext.Database.ExecuteSqlCommand("TRUNCATE TABLE [ReceiptItemReturnTos]")
                        dbContext.Database.ExecuteSqlCommand("TRUNCATE TABLE [ReceiptInputs]")
                        dbContext.Database.ExecuteSqlCommand("TRUNCATE TABLE [RecordSyncQueue]")
                        dbContext.Database.ExecuteSqlCommand("TRUNCATE TABLE [RelatedDocs]")
                        dbContext.Database.ExecuteSqlCommand("TRUNCATE TABLE [TitlesEventLog]")
                        dbContext.Database.ExecuteSqlCommand("TRUNCATE TABLE [Titles]")
                        dbContext.Database.ExecuteSqlCommand("TRUNCATE TABLE [TitleLiens]")
                        dbContext.Database.ExecuteSqlCommand("TRUNCATE TABLE [TorrensCertificates]")
                        dbContext.Database.ExecuteSqlCommand("TRUNCATE TABLE [TorrensMemorials]")
                        dbContext.Database.ExecuteSqlCommand("TRUNCATE TABLE [TorrensTransfers]")
                        dbContext.Database.ExecuteSqlCommand("TRUNCATE TABLE [Transactions]")
                        dbContext.Database.ExecuteSqlCommand("TRUNCATE TABLE [UserPrints]")
                        'Delete lines will reset the table, do not replace with Truncate
                        dbContext.Database.ExecuteSqlCommand("DELETE FROM [MarriageParties]")
                        ' RESEED to 0 after a DELETE makes the next insert take 0 plus the
                        ' increment. With an increment of 1 the first new row gets id 1, which
                        ' matches what TRUNCATE would have produced.
                        dbContext.Database.ExecuteSqlCommand("DBCC CHECKIDENT('MarriageParties', RESEED, 0)")

                        ' FK_PrintQueueItems_Documents references Documents and would block its
                        ' TRUNCATE. The constraint is dropped here, both tables are emptied, and
                        ' then it is recreated; moving the Documents truncate above this line
                        ' would fail.
                        dbContext.Database.ExecuteSqlCommand("ALTER TABLE [PrintQueueItems] DROP CONSTRAINT FK_PrintQueueItems_Documents")
                        dbContext.Database.ExecuteSqlCommand("TRUNCATE TABLE [PrintQueueItems]")
                        dbContext.Database.ExecuteSqlCommand("TRUNCATE TABLE [Documents]")
                        ' WITH CHECK validates the existing rows when the constraint is added.
                        ' Both tables are empty at this point, so the check passes and the
                        ' constraint is recorded as trusted.
                        dbContext.Database.ExecuteSqlCommand("ALTER TABLE [dbo].[PrintQueueItems] WITH CHECK ADD CONSTRAINT [FK_PrintQueueItems_Documents] FOREIGN KEY([DocumentID]) REFERENCES [dbo].[Documents] ([DocID])")
                        dbContext.Database.ExecuteSqlCommand("ALTER TABLE [dbo].[PrintQueueItems] CHECK CONSTRAINT [FK_PrintQueueItems_Documents]")
                        'Delete lines will reset the table, do not replace with Truncate
                        dbContext.Database.ExecuteSqlCommand("DELETE FROM [PrintQueue]")
                        ' Same DELETE and reseed pattern as MarriageParties, so new PrintQueue ids
                        ' start again from the increment.
                        dbContext.Database.ExecuteSqlCommand("DBCC CHECKIDENT('PrintQueue', RESEED, 0)")

                        'Delete lines will reset the table, do not replace with Truncate
                        dbContext.Database.ExecuteSqlCommand("DELETE FROM [Receipts]")
                        ' Receipts ids also restart from the increment after this reseed.
                        dbContext.Database.ExecuteSqlCommand("DBCC CHECKIDENT('Receipts', RESEED, 0)")

                        ' Commit is reached only when every statement above succeeded; any
                        ' exception skips it and goes to the rollback.
                        dbContextTransaction.Commit()
                    Catch ex As Exception
                        ' The rollback also restores the dropped foreign key, because the ALTER
                        ' TABLE statements ran in the same transaction.
                        dbContextTransaction.Rollback()
                        message = ex.Message
                    End Try

                End Using
            End Using

            Return message

        End Function

#End Region

#Region "Document Update Selection Criteria Data"

        ''' <summary>
        ''' Sets or clears DateReturned for one document and stamps LastModifiedDateTime with local
        ''' time and LastModificationId with userId. SingleOrDefault throws if more than one row has
        ''' the id, and an unknown id makes the call a no-op.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DAL)>
        Public Sub UpdateDateReturned(documentId As Long, dateReturned As Date?, userId As Integer)

            Dim dbDocumentEntity As DocumentEntity

            Using dbContext = New BrateNoDataContext(_connectionString)

                '' Get existing document entity
                dbDocumentEntity = (From documentEntity In dbContext.DocumentEntities
                                    Where documentEntity.DocumentId = documentId
                                    Select documentEntity).SingleOrDefault()

                ' An unknown documentId returns without saving and without an error, so callers
                ' cannot tell a missing document from a successful update.
                If dbDocumentEntity Is Nothing Then
                    Exit Sub
                End If
                dbDocumentEntity.DateReturned = dateReturned
                ' Now() is local machine time, not UTC.
                dbDocumentEntity.LastModifiedDateTime = Now()
                dbDocumentEntity.LastModificationId = userId
                dbContext.SaveChanges()

            End Using

        End Sub


        ''' <summary>
        ''' Without outsideContext a new context is created and disposed here. With one, the
        ''' caller's context is used and stays open, so the caller controls its lifetime and any
        ''' surrounding transaction.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DAL)>
        Public Sub UpdateLastModifiedDateToNow(documentId As Integer, Optional ByVal outsideContext As BrateNoDataContext = Nothing)
            If outsideContext Is Nothing Then
                Using dbContext = New BrateNoDataContext(_connectionString)
                    _UpdateLastModifiedDateToNow(dbContext, documentId)
                End Using
            Else
                _UpdateLastModifiedDateToNow(outsideContext, documentId)
            End If
        End Sub


        ''' <summary>
        ''' Copies the name and both label-printing flags from returnMethod onto the stored row with
        ''' the same ReturnMethodID; other columns are left as they are. An id with no row leaves
        ''' the table unchanged.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DAL)>
        Public Sub UpdateReturnMethod(returnMethod As DocumentReturnMethod)

            Dim dbReturnMethodEntity As New ReturnMethodEntity

            Using dbContext = New BrateNoDataContext(_connectionString)

                '' Get existing return method entity
                dbReturnMethodEntity = (From returnMethodEntity In dbContext.ReturnMethodEntities
                                        Where returnMethodEntity.ReturnMethodID = returnMethod.ReturnMethodID
                                        Select returnMethodEntity).SingleOrDefault()

                If dbReturnMethodEntity Is Nothing Then
                    Exit Sub
                End If
                dbReturnMethodEntity.ReturnMethodName = returnMethod.ReturnMethodName
                dbReturnMethodEntity.PrintReceiptReturnLabel = returnMethod.PrintReceiptReturnLabel
                dbReturnMethodEntity.PrintBatchReturnLabel = returnMethod.PrintBatchReturnLabel

                dbContext.SaveChanges()

            End Using

        End Sub


        ''' <summary>
        ''' Copies the name and the default return method onto the stored source row matched by
        ''' SourceID. The return method id is written into the DefaultReturnTypeID column.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DAL)>
        Public Sub UpdateSource(documentSource As DocumentSource)

            Dim dbSourceEntity As New SourceEntity

            Using dbContext = New BrateNoDataContext(_connectionString)

                '' Get existing source entity
                dbSourceEntity = (From sourceEntity In dbContext.SourceEntities
                                  Where sourceEntity.SourceID = documentSource.SourceID
                                  Select sourceEntity).SingleOrDefault()

                If dbSourceEntity Is Nothing Then
                    Exit Sub
                End If
                dbSourceEntity.SourceName = documentSource.SourceName
                ' DefaultReturnMethodID on the object maps to DefaultReturnTypeID on the entity.
                dbSourceEntity.DefaultReturnTypeID = documentSource.DefaultReturnMethodID

                dbContext.SaveChanges()

            End Using

        End Sub

        ''' <summary>
        ''' Same context-selection pattern as UpdateLastModifiedDateToNow. With outsideContext the
        ''' file number change joins the caller's context.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DAL)>
        Public Sub UpdateFileNumber(documentId As Integer, fileNumber As String, Optional ByVal outsideContext As BrateNoDataContext = Nothing)
            If outsideContext Is Nothing Then
                Using dbContext = New BrateNoDataContext(_connectionString)
                    _UpdateFileNumber(dbContext, documentId, fileNumber)
                End Using
            Else
                _UpdateFileNumber(outsideContext, documentId, fileNumber)
            End If
        End Sub

        ''' <summary>
        ''' Uses the same context choice as UpdateFileNumber. The work is keyed by parentDocumentID,
        ''' and svqDocumentNumber is passed through unchanged.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DAL)>
        Public Sub UpdateSVQSourceFromParentDocument(parentDocumentID As Integer, svqDocumentNumber As String, Optional ByVal outsideContext As BrateNoDataContext = Nothing)
            If outsideContext Is Nothing Then
                Using dbContext = New BrateNoDataContext(_connectionString)
                    _UpdateSVQSourceFromParentDocument(dbContext, parentDocumentID, svqDocumentNumber)
                End Using
            Else
                _UpdateSVQSourceFromParentDocument(outsideContext, parentDocumentID, svqDocumentNumber)
            End If
        End Sub


        ''' <summary>
        ''' Changes only ReturnToSelectionName. Unlike UpdateDateReturned and UpdateValidationDate,
        ''' it leaves LastModifiedDateTime and LastModificationId as they were.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DAL)>
        Public Sub UpdateDocumentReturnToSelectionName(documentId As Long, returnToSelectionName As String)

            Dim dbDocumentEntity As DocumentEntity

            Using dbContext = New BrateNoDataContext(_connectionString)

                '' Get existing document entity
                dbDocumentEntity = (From documentEntity In dbContext.DocumentEntities
                                    Where documentEntity.DocumentId = documentId
                                    Select documentEntity).SingleOrDefault()

                If dbDocumentEntity Is Nothing Then
                    Exit Sub
                End If
                dbDocumentEntity.ReturnToSelectionName = returnToSelectionName
                dbContext.SaveChanges()

            End Using

        End Sub


        ''' <summary>
        ''' Sets ValidatedDate, or clears it when validationDate is Nothing, and records the time
        ''' and user of the change. An unknown documentId saves nothing.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DAL)>
        Public Sub UpdateValidationDate(documentId As Long, validationDate As Date?, userId As Integer)

            Dim dbDocumentEntity As DocumentEntity

            Using dbContext = New BrateNoDataContext(_connectionString)

                '' Get existing document entity
                dbDocumentEntity = (From documentEntity In dbContext.DocumentEntities
                                    Where documentEntity.DocumentId = documentId
                                    Select documentEntity).SingleOrDefault()

                If dbDocumentEntity Is Nothing Then
                    Exit Sub
                End If
                ' A Nothing validationDate stores NULL, clearing any earlier validation date.
                dbDocumentEntity.ValidatedDate = validationDate
                dbDocumentEntity.LastModifiedDateTime = Now()
                dbDocumentEntity.LastModificationId = userId
                dbContext.SaveChanges()

            End Using

        End Sub

#End Region

    End Class
End Namespace
