Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.Data

Namespace DAL
Partial Public Class DocumentDal

#Region " Data integration wizard "

    ''' <summary>
    ''' True when the department holds a document with this number.
    ''' </summary>
    Public Function DoesDocumentExist(documentNumber As String, departmentId As Integer) As Boolean
        Using context = New BrateNoDataContext(_connectionString)
            Return context.DocumentEntities.Any(Function(document) document.DocumentNumber = documentNumber AndAlso document.DepartmentId = departmentId)
        End Using
    End Function

    ''' <summary>
    ''' The department's document with this number, or Nothing.
    ''' </summary>
    Public Function GetDocument(documentNumber As String, departmentId As Integer) As DocumentEntity
        Using context = New BrateNoDataContext(_connectionString)
            Return context.DocumentEntities.
                Where(Function(document) document.DocumentNumber = documentNumber AndAlso document.DepartmentId = departmentId).
                OrderBy(Function(document) document.DocumentId).
                FirstOrDefault()
        End Using
    End Function

    ''' <summary>
    ''' The id of the department's document that a data file line names: by its number, and by
    ''' the book, page and volume/certificate of its primary instrument where the line gives them.
    ''' Documents on a receipt item or in the public print queue are passed over when the criteria
    ''' ask. 0 when none fits.
    ''' </summary>
    Public Function GetDocumentIdForDataIntegrationWizard(criteria As DataIntegrationWizardDocumentCriteria) As Integer
        Using context = New BrateNoDataContext(_connectionString)
            Dim query = From document In context.DocumentEntities
                        Join documentInstrument In context.DocumentInstrumentEntities On document.DocumentId Equals documentInstrument.DocumentId
                        Where documentInstrument.IsPrimary
                        Select document, documentInstrument

            If criteria.DepartmentId.HasValue Then
                query = query.Where(Function(row) row.document.DepartmentId = criteria.DepartmentId.Value)
            End If
            If Not String.IsNullOrWhiteSpace(criteria.DocumentNumber) Then
                query = query.Where(Function(row) row.document.DocumentNumber = criteria.DocumentNumber)
            End If
            If Not String.IsNullOrWhiteSpace(criteria.Book) Then
                query = query.Where(Function(row) row.documentInstrument.Book = criteria.Book)
            End If
            If Not String.IsNullOrWhiteSpace(criteria.Page) Then
                query = query.Where(Function(row) row.documentInstrument.Page = criteria.Page)
            End If
            If Not String.IsNullOrWhiteSpace(criteria.VolCert) Then
                query = query.Where(Function(row) row.documentInstrument.VolCert = criteria.VolCert)
            End If
            If criteria.ExcludeIfAttachedToReceiptItem Then
                query = query.Where(Function(row) Not context.ReceiptItemEntities.Any(Function(item) item.DocumentId = row.document.DocumentId))
            End If
            If criteria.ExcludeIfPartOfPrintQueue Then
                query = query.Where(Function(row) Not context.PrintQueueItemEntities.Any(Function(item) item.ItemID = row.document.DocumentId))
            End If

            Return query.Select(Function(row) row.document.DocumentId).OrderBy(Function(id) id).FirstOrDefault()
        End Using
    End Function

    ''' <summary>
    ''' Adds a further data file line's records to a document the wizard saved already: its parties (with
    ''' their addresses and PT-55 names), legals, assessor numbers, related document, PT-55 and birth/death
    ''' record, in one transaction. Returns an empty string on success, else the error, as
    ''' SaveDataIntegrationWizardDocumentAndChildRecords does.
    ''' </summary>
    Public Function AddDataIntegrationWizardChildRecords(documentId As Integer, parties As List(Of PartyWithAddressAndPt55Party), legalEntities As List(Of LegalEntity), assessorNumbers As List(Of AssessorNumberEntity), relatedDocumentEntity As RelatedDocumentEntity, pt55Entity As Pt55Entity, birthAndDeathEntity As BirthAndDeathEntity) As String
        Using context = New BrateNoDataContext(_connectionString)
            Using transaction = context.Database.BeginTransaction
                Try
                    For Each party In parties
                        party.Party.DocumentId = documentId
                        context.PartyEntities.Add(party.Party)
                        context.SaveChanges()
                        If party.PartyAddress IsNot Nothing Then
                            party.PartyAddress.PartyId = party.Party.PartyId
                            context.PartyAddressEntities.Add(party.PartyAddress)
                        End If
                        If pt55Entity IsNot Nothing AndAlso party.PT55PartyNameEntity IsNot Nothing Then
                            party.PT55PartyNameEntity.PartyId = party.Party.PartyId
                            context.Pt55PartyNameEntities.Add(party.PT55PartyNameEntity)
                        End If
                    Next
                    For Each legal In legalEntities
                        legal.DocumentId = documentId
                        context.LegalEntities.Add(legal)
                    Next
                    For Each assessorNumber In If(assessorNumbers, New List(Of AssessorNumberEntity))
                        assessorNumber.DocumentId = documentId
                        context.AssessorNumberEntities.Add(assessorNumber)
                    Next
                    If relatedDocumentEntity IsNot Nothing Then
                        relatedDocumentEntity.DocumentId = documentId
                        context.RelatedDocumentEntities.Add(relatedDocumentEntity)
                    End If
                    If pt55Entity IsNot Nothing Then
                        pt55Entity.DocId = documentId
                        context.Pt55Entities.Add(pt55Entity)
                    End If
                    If birthAndDeathEntity IsNot Nothing Then
                        birthAndDeathEntity.DocumentID = documentId
                        context.BirthAndDeathEntities.Add(birthAndDeathEntity)
                    End If
                    context.SaveChanges()
                    transaction.Commit()
                Catch ex As Exception
                    transaction.Rollback()
                    Return ex.ToString()
                End Try
            End Using
        End Using
        Return String.Empty
    End Function

#End Region


End Class
End Namespace
