' Queries document data through a new Entity Framework context that each call opens and disposes.
' One query joins documents to departments and filters them by recording date and department; the
' other checks whether any receipt item refers to a document.
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.Data
Imports System.Data.Entity
Imports BrateNo.Common.Entities

Namespace DAL
Partial Public Class DocumentDal

#Region "Data Extraction"

    Public Function GetDocumentsByDateDepartment(recordDateStart As Date?, recordDateEnd As Date? , departments As List(Of Integer)) As List(Of DocumentDatesAndDepartmentEntity)
        Using ctx As New BrateNoDataContext(_connectionString)
            ' The inner join drops documents with no matching department. A date bound left as
            ' Nothing is skipped, and both bounds are inclusive.
            Dim documentsData = ctx.DocumentEntities.Join(ctx.DepartmentEntities, Function(documentEntity) documentEntity.DepartmentId, Function(departmentEntity) departmentEntity.DepartmentId, Function(documentEntity, departmentEntity) New With {Key .documentEntity = documentEntity, Key .departmentEntity = departmentEntity}).Where(Function(doc) (recordDateStart = Nothing OrElse doc.documentEntity.DateRecorded>= recordDateStart) And (recordDateEnd = Nothing OrElse doc.documentEntity.DateRecorded<= recordDateEnd))
            ' An empty list means no department filter. A non-empty list also excludes documents
            ' whose DepartmentId is null.
            If departments.Count > 0 Then
                documentsData = documentsData.Where(Function(q) (q.documentEntity.DepartmentId.HasValue AndAlso departments.Contains(q.documentEntity.DepartmentId.Value)))
            End If
            
            ' ToList runs the query before the context is disposed. A null IsERecorded value is
            ' reported as not electronic.
            Return documentsData.Select(Function(q) New DocumentDatesAndDepartmentEntity With {.RecordDateTime = q.documentEntity.DateRecorded.Value, .ReturnedDate = q.documentEntity.DateReturned, .Department = q.departmentEntity.DepartmentName, .IsElectronic = q.documentEntity.IsERecorded.HasValue AndAlso q.documentEntity.IsERecorded.Value}).ToList()
        End Using
    End Function

    Public Function IsDocumentAssociatedWithReceipt(documentIdToCheck As Integer) As Boolean
        Using ctx As New BrateNoDataContext(_connectionString)
            ' Any checks only whether a matching row exists and does not load the matching items.
            Return (From rie In ctx.ReceiptItemEntities Where rie.DocumentId = documentIdToCheck Select rie.DocumentId).Any
        End Using
    End Function

#End Region

End Class
End Namespace
