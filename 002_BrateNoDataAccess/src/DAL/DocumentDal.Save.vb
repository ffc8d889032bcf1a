' Saves documents and their dependent rows, and reads receipt, fee and recorded-time data, using
' Entity Framework contexts built from _connectionString, with one short-lived context per call.
' The import path writes the document first so its generated DocumentId can be set on every child,
' and it writes each party before that party's address and pt55 name so their PartyId is known.
' All import writes share one database transaction. Failures are rolled back and returned as text,
' not thrown. The other members are independent single queries or updates.
Imports System.Data.Entity
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.Data

Namespace DAL
Partial Public Class DocumentDal
    Implements IDocumentDal

    ''' <summary>
    ''' Gives True only when a row with this id exists and its ReceiptId is above zero. An unknown
    ''' id, or a ReceiptId of zero or below, gives False. Any runs as an existence check in the
    ''' database.
    ''' </summary>
    Public Function WasDocumentReceipted(documentIdToCheck As Integer) As Boolean
        Using ctx = New BrateNoDataContext(_connectionString)
            Dim res = (From d In ctx.DocumentEntities
                       Where d.DocumentId = documentIdToCheck And d.ReceiptId > 0
                       Select d.DocumentId).Any()
            Return res
        End Using
    End Function

    ''' <summary>
    ''' Returns an empty string on success, otherwise the full exception text after rollback, so
    ''' callers must inspect the result. SaveChanges runs after each step so generated keys are
    ''' available to later steps, yet the transaction still undoes everything together.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NativeDbSet)>
    Public Function SaveDataIntegrationWizardDocumentAndChildRecords(documentEntity As DocumentEntity, parties As List(Of PartyWithAddressAndPt55Party), legalEntities As List(Of LegalEntity), relatedDocumentEntity As RelatedDocumentEntity, pt55Entity As Pt55Entity, birthAndDeathEntity As BirthAndDeathEntity) As String Implements IDocumentDal.SaveDataIntegrationWizardDocumentAndChildRecords

        ' Stays empty unless the Catch block below fills it.
        Dim ext As String = String.Empty

        Using ctx = New BrateNoDataContext(_connectionString)

            Using tsc = ctx.Database.BeginTransaction

                Try
                    ' this is the DATA INTEGRATION WIZARD condition
                    ' Only happens when something didn't take all the first time and they're re-running this call
                    If documentEntity.DocumentId > 0 Then

                        ' On the rerun path, this runs first with the existing key and the machine
                        ' name, before the document is re-attached and its collections are
                        ' re-added.
                        _DeleteDocumentChildRecordsForDIW(ctx, documentEntity.DocumentId, False, False, 0, Environment.MachineName)

                        Dim listOfAssessorNumberEntities As New List(Of AssessorNumberEntity)
                        ' The collections are copied out and set to Nothing so Attach below brings
                        ' in only the document itself. The children are then inserted as new rows
                        ' through Add, each stamped with the existing DocumentId.
                        If documentEntity.AssessorNumbers IsNot Nothing AndAlso documentEntity.AssessorNumbers.Any() Then
                            For Each item In documentEntity.AssessorNumbers
                                item.DocumentId = documentEntity.DocumentId
                                listOfAssessorNumberEntities.Add(item)
                            Next
                            documentEntity.AssessorNumbers = Nothing
                        End If

                        Dim listOfDocumentInstrumentEntities As New List(Of DocumentInstrumentEntity)
                        For Each documentInstrument In documentEntity.DocumentInstruments
                            documentInstrument.DocumentId = documentEntity.DocumentId
                            listOfDocumentInstrumentEntities.Add(documentInstrument)
                        Next
                        documentEntity.DocumentInstruments = Nothing

                        ' Marking the entity Modified updates every scalar column from the passed
                        ' object, not just the changed ones.
                        ctx.DocumentEntities.Attach(documentEntity)
                        ctx.Entry(documentEntity).State = EntityState.Modified
                        ctx.SaveChanges()

                        For Each item In listOfAssessorNumberEntities
                            ctx.AssessorNumberEntities.Add(item)
                        Next

                        ctx.SaveChanges()

                        For Each documentInstrument In listOfDocumentInstrumentEntities
                            ctx.DocumentInstrumentEntities.Add(documentInstrument)
                        Next

                        ctx.SaveChanges()
                    Else
                        ' A new document is inserted together with any children it already holds.
                        ' SaveChanges fills the generated DocumentId that every later step copies.
                        ctx.DocumentEntities.Add(documentEntity)
                        ctx.SaveChanges()
                    End If

                    If relatedDocumentEntity IsNot Nothing Then
                        relatedDocumentEntity.DocumentId = documentEntity.DocumentId
                        ctx.RelatedDocumentEntities.Add(relatedDocumentEntity)
                        ctx.SaveChanges()
                    End If

                    If pt55Entity IsNot Nothing Then
                        pt55Entity.DocId = documentEntity.DocumentId
                        ctx.Pt55Entities.Add(pt55Entity)
                        ctx.SaveChanges()
                    End If


                    ' Each party is saved on its own so its generated PartyId exists before the
                    ' address and pt55 name rows point at it. Those rows are then written together
                    ' by the SaveChanges after the loop.
                    If parties.Any Then
                        For Each party In parties
                            party.Party.DocumentId = documentEntity.DocumentId
                            ctx.PartyEntities.Add(party.Party)
                            ctx.SaveChanges()

                            If party.PartyAddress IsNot Nothing Then
                                party.PartyAddress.PartyId = party.Party.PartyId
                                ctx.PartyAddressEntities.Add(party.PartyAddress)
                            End If


                            ' if pt55 records exist, add the pt55 party name
                            If pt55Entity IsNot Nothing Then
                                ' A party's pt55 name is only stored when a pt55Entity was also
                                ' supplied. Otherwise it is ignored.
                                If party.PT55PartyNameEntity IsNot Nothing Then
                                    party.PT55PartyNameEntity.PartyId = party.Party.PartyId
                                    ctx.Pt55PartyNameEntities.Add(party.PT55PartyNameEntity)
                                End If
                            End If
                        Next
                        ctx.SaveChanges()
                    End If


                    ' Legal entities carry only the document key, so they are batched into one
                    ' SaveChanges.
                    If legalEntities.Any Then
                        For Each item In legalEntities
                            item.DocumentId = documentEntity.DocumentId
                            ctx.LegalEntities.Add(item)
                        Next
                        ctx.SaveChanges()
                    End If

                    If birthAndDeathEntity IsNot Nothing Then
                        birthAndDeathEntity.DocumentID = documentEntity.DocumentId
                        ctx.BirthAndDeathEntities.Add(birthAndDeathEntity)
                        ctx.SaveChanges()
                    End If

                    ' An audit row with user id 1 and item type 9 is written inside the same
                    ' transaction, so it exists only if the whole import commits.
                    Dim el As New EventLogEntity
                    el.Title = "Document Created"
                    el.UserId = 1
                    el.EventDateTime = Now
                    el.Details = "Document was converted into MelriBex."
                    el.ItemType = 9 ' Document
                    el.ItemId = documentEntity.DocumentId
                    el.Workstation = _GetMachineName()
                    ctx.EventLogEntities.Add(el)
                    ctx.SaveChanges()

                    ' Reached only after every SaveChanges above has succeeded.
                    tsc.Commit()
                Catch ex As Exception
                    ' The exception is not rethrown. Its text becomes the return value.
                    ext = ex.ToString()
                    tsc.Rollback()
                End Try
            End Using
        End Using

        Return ext
    End Function


    ''' <summary>
    ''' Updates every scalar column of a detached document in a single SaveChanges, with no
    ''' transaction of its own. Errors propagate to the caller, and child collections attached to
    ''' the entity are not inserted.
    ''' </summary>
    Public Sub SaveDocument(documentEntity As DocumentEntity) Implements IDocumentDal.SaveDocument

        Using ctx = New BrateNoDataContext(_connectionString)
            ctx.DocumentEntities.Attach(documentEntity)
            ctx.Entry(documentEntity).State = EntityState.Modified
            ctx.SaveChanges()
        End Using

    End Sub

    'for the document: retrieve all the fees of the transactions (exclude Transactions that are void and the fee items that are marked private)
    Public Function GetFeesForDocument(documentId As Long, canAccessPrivateFees As Boolean) As List(Of DocumentFee) Implements IDocumentDal.GetFeesForDocument
        Dim fees As List(Of DocumentFee)
        Using ctx = New BrateNoDataContext(_connectionString)
            ' The inner join drops transactions without a matching fee item. Only non-void charges
            ' with an amount for this document remain, where a null Void counts as not void.
            Dim query = (From t In ctx.TransactionEntities
                         Join fi In ctx.FeeItemEntities On t.FeeItemId Equals fi.FeeItemId
                         Where (t.PaymentType = "Charge") And
                               (t.DocumentId = documentId) And
                               ((t.Void IsNot Nothing AndAlso Not t.Void.Value) OrElse t.Void Is Nothing) And
                               (t.Amount IsNot Nothing)
                         Select New DocumentFee With {
                            .Amount = t.Amount.Value,
                            .FeeItemName = fi.Name,
                            .IsPrivate = t.Private
                        })
            ' This filter is composed onto the query before ToList, so it still runs in SQL.
            ' Example: a 10.00 public fee and a 5.00 private fee give only the 10.00 fee when
            ' access is False.
            If canAccessPrivateFees = False Then
                query = query.Where(Function(f) Not f.IsPrivate)
            End If

            ' Results are materialised inside the Using block because the query cannot run after
            ' the context is disposed.
            fees = query.ToList()
        End Using
        Return fees
    End Function


    Public Function GetRecordDateTimeExcludingReceiptId(recordDate As DateTime?, receiptId As Integer) As DateTime? Implements IDocumentDal.GetRecordDateTimeExcludingReceiptId

        Dim result As Date?

        Using ctx = New BrateNoDataContext(_connectionString)

            ' Only documents whose ReceiptId differs from the given one count, so documents
            ' already on that receipt never cause a match.
            Dim query = (From de In ctx.DocumentEntities
                         Where (de.DateRecorded = recordDate) And (de.ReceiptId <> receiptId)
                         Select de.DateRecorded)
            ' Returns Nothing when no other receipt has this recorded time. Every match carries the
            ' same recorded time, so the first one is returned when several documents match.
            result = query.FirstOrDefault()
        End Using

        Return result
    End Function

End Class
End Namespace
