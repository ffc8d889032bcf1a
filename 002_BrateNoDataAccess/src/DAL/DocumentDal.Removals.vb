' Provides lookups and deletions for documents and their PT55 records, using the connection string
' shared by the partial DocumentDal class. Most methods open and dispose their own
' BrateNoDataContext. The receipt-ID method can instead run on a context the caller supplies. The
' three Boolean checks only read data. The two removal methods look up their rows first and do
' nothing when nothing is found.
Imports System.Data.Entity
Imports System.Data.SqlClient
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Models.Request
Imports BrateNo.DataAccess.Data
Imports MoreLinq
Imports BrateNo.Common.Constants
Imports BrateNo.Common.Extensions
Imports BrateNo.Common.Models

Namespace DAL
    Partial Public Class DocumentDal

        ''' <summary>
        ''' A sequence number counts as used only when another document has it and was recorded in
        ''' the current calendar year. For example, "0005" on a document recorded last year, or on
        ''' one with no DateRecorded, returns False. The document named by docIDToIgnore is skipped,
        ''' so a document can keep its own number.
        ''' </summary>
        Public Function IsPT55SequenceNumberUsed(sequenceNumber As String, docIDToIgnore As Integer) As Boolean
            Using context = New BrateNoDataContext(_connectionString)
                Return (From pte In context.Pt55Entities
                        Join de In context.DocumentEntities On pte.DocId Equals de.DocumentId
                        Where pte.SeqNumber = sequenceNumber And
                            de.DateRecorded.HasValue And
                            de.DateRecorded.Value.Year = Now.Year And
                            pte.DocId <> docIDToIgnore
                        Select pte.DocId).Any
            End Using
        End Function

        Public Function HasIDocRemovalFlag(documentId As Integer) As Boolean
            Using context = New BrateNoDataContext(_connectionString)
                ' Matches on the exact title text, so any other wording of the entry is not
                ' detected.
                Return (From eventLog In context.EventLogEntities
                        Where eventLog.ItemId = documentId AndAlso
                        eventLog.Title = "Flagged for Removal"
                        Select eventLog).Any
            End Using
        End Function

        Public Function HasPT55(documentId As Integer) As Boolean
            Using context = New BrateNoDataContext(_connectionString)
                Return (From pte In context.Pt55Entities
                        Where pte.DocId = documentId
                        Select pte).Any
            End Using
        End Function

        ''' <summary>
        ''' Removes the document from the database if it exists.
        ''' </summary>
        ''' <param name="documentId"></param>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseAccess)>
        Public Sub RemoveDocument(documentId As Integer)
            Using context = New BrateNoDataContext(_connectionString)
                ' SingleOrDefault throws if more than one document shares the ID. If none matches,
                ' it returns Nothing and the method does nothing.
                Dim de = (From doc In context.DocumentEntities
                        Where doc.DocumentId = documentId
                        Select doc).SingleOrDefault

                If de IsNot Nothing Then
                    context.DocumentEntities.Remove(de)
                    context.SaveChanges()
                End If
            End Using
        End Sub

        Public Overloads Sub RemoveReceiptIdForAssociatedDocuments(receiptId As Integer, outsideContext As BrateNoDataContext)
            ' A context from the caller is used but not disposed here, so the caller keeps
            ' ownership of it. Without one, a temporary context is created and disposed.
            If outsideContext Is Nothing Then
                Using context = New BrateNoDataContext(_connectionString)
                    _RemoveReceiptIdForAssociatedDocuments(receiptId, context)
                End Using
            Else
                _RemoveReceiptIdForAssociatedDocuments(receiptId, outsideContext)
            End If
        End Sub

        ''' <summary>
        ''' Removes the PT55 and the party names of its document if it exists.
        ''' </summary>
        ''' <param name="documentId"></param>
        Public Sub RemovePT55(documentId As Integer)
            Using context = New BrateNoDataContext(_connectionString)
                ' FirstOrDefault picks only the first PT55 row, so any further rows for the same
                ' document are left in place.
                Dim pt55 = (From pte In context.Pt55Entities
                            Where pte.DocId = documentId
                            Select pte).FirstOrDefault

                If pt55 IsNot Nothing Then
                    ' The Include loads Parties together with the document, so the loop below has
                    ' them already.
                    Dim document = (From doc In context.DocumentEntities
                                    Where doc.DocumentId = documentId
                                    Select doc).Include("Parties").SingleOrDefault

                    If document IsNot Nothing Then
                        For Each item In document.Parties
                            ' Only the first party-name row for each party is removed.
                            Dim partyNameEntity = (From ptpne In context.Pt55PartyNameEntities
                                                   Where ptpne.PartyId = item.PartyId
                                                   Select ptpne).FirstOrDefault
                            If partyNameEntity IsNot Nothing Then
                                context.Pt55PartyNameEntities.Remove(partyNameEntity)
                            End If
                        Next
                    End If

                    context.Pt55Entities.Remove(pt55)
                    ' The party-name deletions and the PT55 deletion are committed together in
                    ' this single SaveChanges call.
                    context.SaveChanges()
                End If
            End Using
        End Sub

    End Class
End Namespace
