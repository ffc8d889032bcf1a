Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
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

#End Region

End Class
End Namespace
