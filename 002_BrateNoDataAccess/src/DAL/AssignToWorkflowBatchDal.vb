Imports System.Data.Entity
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.Data
Imports BrateNo.Common.POCO.Lookups

Namespace DAL
    Public Class AssignToWorkflowBatchDal
#Region "Fields"
        Private ReadOnly _connectionString As String

#End Region

#Region "Constructor"

        <ExcludeFromCodeCoverageAttribute()>
        Public Sub New()
            _connectionString = My.Settings.PrimaryConnectionString
        End Sub

        <ExcludeFromCodeCoverageAttribute()>
        Public Sub New(connectionString As String)
            _connectionString = connectionString
        End Sub

#End Region

#Region "Public Methods"

        Public Function GetBatchListing(criteria As ReturnAndValidationBatchCriteria) As List(Of StandardComboBoxItem)

            Dim list As List(Of StandardComboBoxItem)

            Using db = New BrateNoDataContext(_connectionString)

                ' Both bounds are inclusive and compare full date-time values, so a batch stamped
                ' later on the end day than EndDate's own time is left out.
                Dim projectedList = From batch In db.AssignToWorkflowBatchEntities
                                    Where (batch.Timestamp >= criteria.StartDate) And batch.Timestamp <= criteria.EndDate
                                    Select batch.BatchId, batch.Timestamp
                ' ToList runs the query here, because LINQ to Entities cannot translate
                ' ToShortDateString or the string interpolation into SQL; the text is built in
                ' memory afterwards.
                Dim result = projectedList.OrderBy(Function(item) item.BatchId).ToList

                ' Yields e.g. "Batch #12 - Date: " followed by the short date in the current
                ' culture. Ordering by BatchId is kept from the query.
                list = (From rs In result
                        Select New StandardComboBoxItem() With {.Value = rs.BatchId,
                        .DisplayText = $"Batch #{rs.BatchId.ToString()} - Date: {rs.Timestamp.ToShortDateString}"}).ToList

            End Using

            Return list
        End Function

        <ExcludeFromCodeCoverageAttribute(ExcludeFromCodeCoverageReasons.IsDataContextOperation)>
        Public Function GetBatchEntityWithDocuments(batchId As Integer) As AssignToWorkflowBatchEntity

            Dim batchEntity As AssignToWorkflowBatchEntity

            Using db = New BrateNoDataContext(_connectionString)
                Dim projectedBatch = From be In db.AssignToWorkflowBatchEntities
                                     Where be.BatchId = batchId
                                     Select be
                ' The context is disposed before this returns, so the documents must be loaded
                ' eagerly here. The string must match the navigation property name.
                projectedBatch = projectedBatch.Include("AssignToWorkflowBatchDocuments")

                ' Returns Nothing when no batch has this id, and throws if more than one matches.
                batchEntity = projectedBatch.SingleOrDefault

            End Using

            Return batchEntity
        End Function

        Public Sub RemoveBatch(batchId As Integer)

            Using db = New BrateNoDataContext(_connectionString)
                Dim projectedBatch = From be In db.AssignToWorkflowBatchEntities
                                     Where be.BatchId = batchId
                                     Select be

                Dim retVal = projectedBatch.SingleOrDefault

                ' An unknown id is silently ignored.
                If (Not retVal Is Nothing) Then
                    db.AssignToWorkflowBatchEntities.Remove(retVal)
                    db.SaveChanges()
                End If

            End Using

        End Sub

        Public Sub RemoveBatchDocument(batchDocumentId As Integer)

            Using db = New BrateNoDataContext(_connectionString)
                Dim projectedBatchDoc = From be In db.AssignToWorkflowBatchDocumentEntities
                                        Where be.BatchDocumentId = batchDocumentId
                                        Select be

                Dim retVal = projectedBatchDoc.SingleOrDefault

                If (Not retVal Is Nothing) Then
                    db.AssignToWorkflowBatchDocumentEntities.Remove(retVal)
                    db.SaveChanges()
                End If

            End Using

        End Sub

        Public Sub SaveBatchDocument(assignToWorkflowBatchDocumentEntity As AssignToWorkflowBatchDocumentEntity)

            Using db = New BrateNoDataContext(_connectionString)
                db.AssignToWorkflowBatchDocumentEntities.Add(assignToWorkflowBatchDocumentEntity)
                db.SaveChanges()
            End Using

        End Sub

        <ExcludeFromCodeCoverageAttribute(ExcludeFromCodeCoverageReasons.IsDataContextOperation)>
        Public Sub SaveBatchEntity(batchEntity As AssignToWorkflowBatchEntity)

            Using db = New BrateNoDataContext(_connectionString)
                ' Add always inserts, and also inserts any untracked documents attached to the
                ' batch.
                db.AssignToWorkflowBatchEntities.Add(batchEntity)
                db.SaveChanges()
            End Using

        End Sub

#End Region

    End Class

End Namespace
