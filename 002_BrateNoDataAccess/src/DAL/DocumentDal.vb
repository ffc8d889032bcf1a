' Data-access helpers for documents that work on a BrateNoDataContext supplied by the caller, so
' the caller owns the context and its lifetime. Lookups and single-field updates go through LINQ
' to Entities, while reclassification and deletion issue raw SQL through
' Database.ExecuteSqlCommand, one table at a time, in an order where dependent rows are handled
' before the rows that locate them. Most helpers call SaveChanges themselves, so each step commits
' as it runs rather than at the end. The stored connection string is reused to build an OptionsDal
' when image files are deleted.
Imports System.Collections.Generic
Imports System.IO
Imports System.Linq
Imports System.Data.Entity

Imports BrateNo.Common.Constants
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Extensions
Imports BrateNo.Common.POCO
Imports BrateNo.Common.VisualBasic.Extensions
Imports BrateNo.DataAccess.Data

Namespace DAL
    Partial Public Class DocumentDal
        ''' <summary>
        ''' Custom .NET format: abbreviated day name, day without leading zero, abbreviated month,
        ''' 12-hour clock with seconds, AM/PM designator, then four-digit year.
        ''' </summary>
        Private Const api_request_datetime_format As String = "ddd d MMM hh:mm:ss tt yyyy"

        ''' <summary>
        ''' Set once by a constructor; passed on to OptionsDal when the image resource path must be
        ''' read.
        ''' </summary>
        Private ReadOnly _connectionString As String

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
        Public Sub New()

            ' The parameterless constructor takes the connection string from application settings.
            _connectionString = My.Settings.PrimaryConnectionString

        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
        Public Sub New(connectionString As String)

            _connectionString = connectionString

        End Sub

        ''' <summary>
        ''' Prefers the CLIENTNAME environment variable and falls back to Environment.MachineName
        ''' when that variable is "Console", empty, unset or unreadable.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.EnvironmentDependency)>
        Private Function _GetMachineName() As String

            ' Tenant variable is set against the machine name in Tools
            ' In a Citrix environment this information can be passed through
            ' using an Environment Variable (stated in the Citrix published application)
            ' so we do not relay on the tenant variable being set against the machine
            Dim machineName As String

            Try
                ' Environment variable
                machineName = Environment.GetEnvironmentVariable("CLIENTNAME")

                ' A client name of "Console" is treated as no client name at all.
                If machineName = "Console" Then
                    machineName = ""
                End If

            Catch ex As Exception
                ' Failed to retrieve environment variable
                machineName = ""
            End Try

            ' VB string equality treats Nothing as "", so an unset variable also falls back to the
            ' local machine name here.
            If (machineName = "") Then
                machineName = Environment.MachineName
            End If

            Return machineName

        End Function

        ''' <summary>
        ''' Filters by DocumentId and can eager-load the DocumentInstruments navigation.
        ''' SingleOrDefault returns Nothing when no row matches and throws if more than one does.
        ''' </summary>
        Private Function _GetDocumentEntity(dbContext As BrateNoDataContext,
                                           documentId As Integer,
                                           includeDocInstruments As Boolean) As DocumentEntity

            Dim documentEntity As DocumentEntity

            Dim query = dbContext.DocumentEntities.Where(Function(documentEntity_) documentEntity_.DocumentId = documentId) _
                                          .Select(Function(documentEntity_) documentEntity_)

            ' Include the document instrument entity
            If includeDocInstruments Then
                ' The include path is a string, so it must match the navigation property name
                ' exactly.
                query = query.Include("DocumentInstruments")
            End If

            ' Run the query.
            documentEntity = query.SingleOrDefault

            Return documentEntity

        End Function

        ''' <summary>
        '''   Updates the svq particular the source
        ''' </summary>
        Private Sub _UpdateSVQSourceFromParentDocument(dbContext As BrateNoDataContext, parentDocumentID As Integer, svqDocumentNumber As String)

            ' Holds the parent's Source. It is Nothing when the parent is missing, and in that
            ' case the SVQ document's Source is still overwritten with Nothing.
            Dim instrumentCurrentNumber As String

            instrumentCurrentNumber = dbContext.DocumentEntities _
                    .Where(Function(de) de.DocumentId = parentDocumentID) _
                    .Select(Function(de) de.Source) _
                    .SingleOrDefault

            ' The SVQ document is found by DocumentNumber, not by id. SingleOrDefault throws if
            ' two documents share that number.
            Dim documentEntity = dbContext.DocumentEntities _
            .Where(Function(de) (de.DocumentNumber = svqDocumentNumber)) _
            .Select(Function(de) de).SingleOrDefault

            If documentEntity IsNot Nothing Then
                documentEntity.Source = instrumentCurrentNumber
                ' Saves at once, so the copy is committed independently of any later work on the
                ' context.
                dbContext.SaveChanges()
            End If

        End Sub

        ''' <summary>
        ''' Loads the document by id and saves the new file number at once. Nothing is written when
        ''' the id matches no row.
        ''' </summary>
        Private Sub _UpdateFileNumber(dbContext As BrateNoDataContext, documentId As Integer, fileNumber As String)

            Dim documentEntity = dbContext.DocumentEntities.Where(Function(d) d.DocumentId = documentId) _
                                                      .Select(Function(d) d) _
                                                      .SingleOrDefault

            If (documentEntity IsNot Nothing) Then
                documentEntity.FileNumber = fileNumber
                dbContext.SaveChanges()
            End If

        End Sub

        ''' <summary>
        ''' For each pair, Value is used as the DocID. The document row is kept, but it is moved to
        ''' the new instrument, stripped of its child rows and indexing fields, and its receipt line
        ''' is repriced to zero.
        ''' </summary>
        Private Sub _ReclassifyRemovedItem(dbContext As BrateNoDataContext, documentsToDelete As List(Of NameValuePair), reclassifyInstrumentId As Integer, indexedPageCount As Integer, receiptId As Integer)

            For Each doc As NameValuePair In documentsToDelete

                ' The instrument id is inlined into the SQL text, while the DocID is passed as
                ' parameter {0}.
                dbContext.Database.ExecuteSqlCommand("UPDATE DocInstruments SET InstrumentID = " & reclassifyInstrumentId & " WHERE DocID = {0}", doc.Value)
                dbContext.Database.ExecuteSqlCommand("DELETE FROM Legals WHERE DocID = {0}", doc.Value)
                ' This runs before the Parties delete because the subquery finds addresses through
                ' the Parties rows.
                dbContext.Database.ExecuteSqlCommand("DELETE FROM PartyAddresses WHERE PartyID IN(SELECT PartyID FROM Parties WHERE DocID = {0})", doc.Value)
                dbContext.Database.ExecuteSqlCommand("DELETE FROM Parties WHERE DocID = {0}", doc.Value)
                dbContext.Database.ExecuteSqlCommand("DELETE FROM RelatedDocs WHERE DocID = {0}", doc.Value)
                dbContext.Database.ExecuteSqlCommand("DELETE FROM DocClasses WHERE DocID = {0}", doc.Value)
                dbContext.Database.ExecuteSqlCommand("DELETE FROM CustomFieldValues WHERE DocID = {0}", doc.Value)
                dbContext.Database.ExecuteSqlCommand("DELETE FROM AssessorNumbers WHERE DocID = {0}", doc.Value)
                dbContext.Database.ExecuteSqlCommand("DELETE FROM Collateral WHERE DocID = {0}", doc.Value)
                ' Pages is clamped so that a negative count is stored as zero. For example, -3
                ' becomes 0 and 5 stays 5.
                dbContext.Database.ExecuteSqlCommand("UPDATE Documents SET CustomerID = 0, ReceivedFrom = '', ReturnTo = '', ReturnAdd1 = '', ReturnAdd2 = '', ReturnCity = '', ReturnState = '', ReturnZip = '', Source = '', ReturnMethod = '', DateReturned = NULL, Pages = " & If(indexedPageCount > 0, indexedPageCount, 0) & ", Paid = NULL, Notes = '', Consideration = NULL, UCCDesc = '', ReleasedBy = NULL, ValidatedDate = NULL, DocumentDate = NULL, FileNumber = '' WHERE DocID = {0}", doc.Value)
                ' Only receipt lines described as 'Document' on the given receipt are changed.
                dbContext.Database.ExecuteSqlCommand("UPDATE ReceiptItems SET InstrumentID = " & reclassifyInstrumentId & ", ChargeTotal = 0 WHERE Description = 'Document' AND ReceiptID = " & receiptId & " AND DocID = {0}", doc.Value)

            Next

        End Sub

        ''' <summary>
        ''' Attach followed by Modified marks every scalar property as changed, so the whole row is
        ''' written from the detached entity. Attach throws if the context already tracks another
        ''' instance with the same key.
        ''' </summary>
        Private Sub _UpdateDocument(dbContext As BrateNoDataContext, documentEntity As DocumentEntity)

            dbContext.DocumentEntities.Attach(documentEntity)
            dbContext.Entry(documentEntity).State = System.Data.Entity.EntityState.Modified
            dbContext.SaveChanges()

        End Sub


        ''' <summary>
        ''' Update the document instrument entity with the context of the current db.
        ''' </summary>
        Private Sub _UpdateDocumentInstrument(docInstrument As DocumentInstrumentEntity, dbContext As BrateNoDataContext)

            ' Same full-row overwrite as _UpdateDocument, applied to a detached instrument link.
            dbContext.DocumentInstrumentEntities.Attach(docInstrument)
            dbContext.Entry(docInstrument).State = System.Data.Entity.EntityState.Modified
            dbContext.SaveChanges()

        End Sub

        ''' <summary>
        ''' Detaches every document from the receipt by setting ReceiptId to 0.
        ''' </summary>
        Private Sub _RemoveReceiptIdForAssociatedDocuments(receiptId As Integer, dbContext As BrateNoDataContext)

            Dim documentList = (dbContext.DocumentEntities.Where(Function(d) d.ReceiptId = receiptId)).ToList()

            ' SaveChanges is skipped when no document references the receipt.
            If (documentList.Any()) Then

                For Each document In documentList
                    document.ReceiptId = 0
                Next

                dbContext.SaveChanges()

            End If

        End Sub

        ''' <summary>
        ''' Removes a document and everything hanging off it. Each statement that reads a table
        ''' through a subquery runs before that table's rows are deleted, and tables that only
        ''' reference the document have their reference reset to 0 after the document row is gone.
        ''' </summary>
        Private Sub _DeleteDocumentsWithChildren(dbContext As BrateNoDataContext, documentId As Integer, deleteImageFiles As Boolean, currentUserId As Integer, machineName As String)

            Dim stmt As String

            ' This must run before BirthAndDeath is deleted, because the subquery reads it. The
            ' scalar subquery expects at most one BirthAndDeath row for the document.
            stmt = "UPDATE SecurityPaperPrints SET Void = 1, VoidReason = 'Document Deleted From System' WHERE TypeID = 1 AND ItemID = (SELECT BirthDeathID FROM BirthAndDeath WHERE DocID = " & documentId & ")"
            dbContext.Database.ExecuteSqlCommand(stmt)

            stmt = "DELETE FROM BirthAndDeath WHERE DocID = " & documentId
            dbContext.Database.ExecuteSqlCommand(stmt)

            stmt = "DELETE FROM DocClasses WHERE DocID = " & documentId
            dbContext.Database.ExecuteSqlCommand(stmt)

            stmt = "DELETE FROM DocInstruments WHERE DocID = " & documentId
            dbContext.Database.ExecuteSqlCommand(stmt)

            stmt = "DELETE FROM PartyAddresses WHERE PartyID IN (SELECT PartyID FROM Parties WHERE DocID = " & documentId & ")"
            dbContext.Database.ExecuteSqlCommand(stmt)

            stmt = "DELETE FROM Parties WHERE DocID = " & documentId
            dbContext.Database.ExecuteSqlCommand(stmt)

            stmt = "DELETE FROM Legals WHERE DocID = " & documentId
            dbContext.Database.ExecuteSqlCommand(stmt)

            ' Before the RelatedDocs rows vanish, this clears ReleasedBy on documents that this
            ' one released.
            stmt = "UPDATE Documents SET ReleasedBy = '' WHERE DocID IN (SELECT RelatedDocID FROM RelatedDocs WHERE DocID = " & documentId & " AND Released = 1)"
            dbContext.Database.ExecuteSqlCommand(stmt)

            stmt = "DELETE FROM RelatedDocs WHERE DocID = " & documentId
            dbContext.Database.ExecuteSqlCommand(stmt)

            ' Links pointing at this document from other documents are removed as well.
            stmt = "DELETE FROM RelatedDocs WHERE RelatedDocId = " & documentId
            dbContext.Database.ExecuteSqlCommand(stmt)

            ' Delete image entity(s) and the image file(s)
            If deleteImageFiles Then

                ' Image rows are read now so that their paths are available before the Images rows
                ' are deleted further down.
                Dim imageEntities = (dbContext.ImageEntities _
                                     .Where(Function(ie) ie.DocumentId.HasValue AndAlso ie.DocumentId.Value = documentId) _
                                     .Select(Function(ie) ie)).ToList()

                Dim optionsDal As New OptionsDal(_connectionString)

                ' The resource_path option gives the root folder that image relative paths hang
                ' from.
                Dim resourcePath = optionsDal.GetOptionValue(New OptionCriteria("resource_path"))

                For Each imageEntity In imageEntities
                    Dim absolutePath As String

                    ' Path.Combine discards the earlier segments if RelativePath or Filename is
                    ' rooted.
                    absolutePath = Path.Combine(resourcePath, imageEntity.RelativePath, imageEntity.Filename)

                    ' Files already missing from disk are skipped without any log entry.
                    If (File.Exists(absolutePath)) Then

                        ' Try to delete file and if exception, log in event log
                        ' (in case file in use by another service, etc.)
                        Try
                            File.Delete(absolutePath)
                        Catch ex As Exception
                            ' A file that cannot be deleted does not stop the document deletion.
                            ' It is recorded as an event log row for this document, user and
                            ' workstation.
                            Dim eventLogEntity As New EventLogEntity
                            eventLogEntity.Title = "Failed to delete image while deleting document"
                            eventLogEntity.Details = ex.Message
                            eventLogEntity.ItemType = EventItemTypes.Document
                            eventLogEntity.ItemId = documentId
                            eventLogEntity.UserId = currentUserId
                            eventLogEntity.Workstation = machineName

                            dbContext.EventLogEntities.Add(eventLogEntity)
                            ' This SaveChanges commits only the log entry, since the surrounding
                            ' SQL has already run directly.
                            dbContext.SaveChanges()
                        End Try

                    End If

                Next

            End If

            ' Image rows are deleted even when deleteImageFiles is False, and in that case the
            ' files stay on disk.
            stmt = "DELETE FROM Images WHERE DocID = " & documentId
            dbContext.Database.ExecuteSqlCommand(stmt)

            stmt = "DELETE FROM AssessorNumbers WHERE DocID = " & documentId
            dbContext.Database.ExecuteSqlCommand(stmt)

            stmt = "DELETE FROM Collateral WHERE DocID = " & documentId
            dbContext.Database.ExecuteSqlCommand(stmt)

            stmt = "DELETE FROM CustomFieldValues WHERE DocID = " & documentId
            dbContext.Database.ExecuteSqlCommand(stmt)

            ' Owners are deleted first, because the EXISTS clause reaches them through
            ' BusinessRegistrations rows that are removed next.
            stmt = "DELETE FROM BusinessRegistrationOwners WHERE EXISTS (SELECT 1 FROM BusinessRegistrations WHERE BusinessRegistrations.BusinessRegistrationID = BusinessRegistrationOwners.BusinessRegistrationID AND BusinessRegistrations.DocID = " & documentId & ")"
            dbContext.Database.ExecuteSqlCommand(stmt)

            stmt = "DELETE FROM BusinessRegistrations WHERE DocID = " & documentId
            dbContext.Database.ExecuteSqlCommand(stmt)

            stmt = "DELETE FROM ConcealedPistolLicenses WHERE DocID = " & documentId
            dbContext.Database.ExecuteSqlCommand(stmt)

            ' complete!
            stmt = "DELETE FROM Documents WHERE DocID = " & documentId
            dbContext.Database.ExecuteSqlCommand(stmt)

            ' Matching EventLog rows are kept as history; only their WorkflowTaskID is reset.
            stmt = "UPDATE EventLog SET WorkflowTaskID = 0 WHERE ItemType = 2 AND ItemID = " & documentId
            dbContext.Database.ExecuteSqlCommand(stmt)

            ' Marriage licenses survive the deletion, and their recorded-document and document
            ' references are set to 0.
            stmt = "UPDATE MarriageLicenses SET RecordedDocID = 0 WHERE RecordedDocID = " & documentId
            dbContext.Database.ExecuteSqlCommand(stmt)

            stmt = "UPDATE MarriageLicenses SET DocID = 0 WHERE DocID = " & documentId
            dbContext.Database.ExecuteSqlCommand(stmt)

            ' Torrens certificates likewise keep their row and lose the recorded-document
            ' reference.
            stmt = "UPDATE TorrensCertificates SET RecordedDocID = 0 WHERE RecordedDocID = " & documentId
            dbContext.Database.ExecuteSqlCommand(stmt)

        End Sub

    End Class
End Namespace
