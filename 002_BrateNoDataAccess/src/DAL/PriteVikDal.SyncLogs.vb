Imports BrateNo.Common.Criteria.PriteVik
Imports BrateNo.Common.POCO.PriteVik
Imports BrateNo.DataAccess.Data

Namespace DAL
    Partial Public Class PriteVikDal

        ''' <summary>
        ''' The document sync runs of the customers (all when none are named) that started in the
        ''' range; with only errors or only successes asked for, the runs with errors or without.
        ''' </summary>
        Public Function GetiDocDocumentSyncLogs(criteria As iDocSyncLogCriteria) As List(Of iDocSyncLogEntry)
            ' The context is disposed when the Using ends, so the query is run by ToList inside
            ' the block before the rows are mapped.
            Using context As New PriteVikDataContext(_connectionString)
                Dim query = context.IDocSyncHistoryEntities.AsQueryable()
                ' A list that is Nothing or empty means no customer restriction. Otherwise
                ' Contains becomes an IN list on CustomerID.
                If criteria.CustomerIds IsNot Nothing AndAlso criteria.CustomerIds.Any() Then
                    query = query.Where(Function(h) criteria.CustomerIds.Contains(h.CustomerID))
                End If
                ' Copying the bound into a local lets the lambda capture a plain Date rather than
                ' the nullable's Value.
                If criteria.StartTimeBeginFilter.HasValue Then
                    Dim begin As Date = criteria.StartTimeBeginFilter.Value
                    query = query.Where(Function(h) h.StartTime >= begin)
                End If
                ' Both bounds are inclusive and either may be set alone. For example, an end of
                ' 10:00 keeps a run that started exactly at 10:00.
                If criteria.StartTimeEndFilter.HasValue Then
                    Dim [end] As Date = criteria.StartTimeEndFilter.Value
                    query = query.Where(Function(h) h.StartTime <= [end])
                End If
                ' A run counts as an error if it has any errors or never completed, so Errors 0
                ' with Completed False is an error run. When both flags are True or both are
                ' False, no filter is added, and asking for neither still returns every run.
                If criteria.ShowErrors AndAlso Not criteria.ShowSuccess Then
                    query = query.Where(Function(h) h.Errors > 0 OrElse Not h.Completed)
                ElseIf criteria.ShowSuccess AndAlso Not criteria.ShowErrors Then
                    query = query.Where(Function(h) h.Errors = 0 AndAlso h.Completed)
                End If
                ' Rows are sorted newest first in the database. The mapping runs in memory after
                ' ToList, which is where the constant SyncType is set. The Errors count is used
                ' for filtering but is not copied into the entry.
                Return query.OrderByDescending(Function(h) h.StartTime).ToList().
                    Select(Function(h) New iDocSyncLogEntry With {
                        .iDocSyncHistoryId = h.iDocSyncHistoryID,
                        .CustomerID = h.CustomerID,
                        .SyncType = "Document",
                        .StartTime = h.StartTime,
                        .EndTime = h.EndTime,
                        .Completed = h.Completed,
                        .Manual = h.Manual,
                        .GeneralErrorMessage = h.GeneralErrorMessage}).ToList()
            End Using
        End Function

        ''' <summary>
        ''' The historical index sync runs, filtered as the document sync runs are.
        ''' </summary>
        Public Function GetiDocHistoricalIndexSyncLogs(criteria As iDocSyncLogCriteria) As List(Of iDocSyncLogEntry)
            ' This method repeats the document sync filters on the historical index table. Its id
            ' goes into the same iDocSyncHistoryId field, so only SyncType tells the two kinds
            ' apart in a combined list.
            Using context As New PriteVikDataContext(_connectionString)
                Dim query = context.HistoricalIndexSyncHistoryEntities.AsQueryable()
                If criteria.CustomerIds IsNot Nothing AndAlso criteria.CustomerIds.Any() Then
                    query = query.Where(Function(h) criteria.CustomerIds.Contains(h.CustomerID))
                End If
                If criteria.StartTimeBeginFilter.HasValue Then
                    Dim begin As Date = criteria.StartTimeBeginFilter.Value
                    query = query.Where(Function(h) h.StartTime >= begin)
                End If
                If criteria.StartTimeEndFilter.HasValue Then
                    Dim [end] As Date = criteria.StartTimeEndFilter.Value
                    query = query.Where(Function(h) h.StartTime <= [end])
                End If
                If criteria.ShowErrors AndAlso Not criteria.ShowSuccess Then
                    query = query.Where(Function(h) h.Errors > 0 OrElse Not h.Completed)
                ElseIf criteria.ShowSuccess AndAlso Not criteria.ShowErrors Then
                    query = query.Where(Function(h) h.Errors = 0 AndAlso h.Completed)
                End If
                Return query.OrderByDescending(Function(h) h.StartTime).ToList().
                    Select(Function(h) New iDocSyncLogEntry With {
                        .iDocSyncHistoryId = h.HistoricalIndexSyncHistoryID,
                        .CustomerID = h.CustomerID,
                        .SyncType = "Historical Index",
                        .StartTime = h.StartTime,
                        .EndTime = h.EndTime,
                        .Completed = h.Completed,
                        .Manual = h.Manual,
                        .GeneralErrorMessage = h.GeneralErrorMessage}).ToList()
            End Using
        End Function

        ''' <summary>
        ''' The version of the program (product 1) assigned to the customer with this key; Nothing
        ''' when the customer or an assigned version is not found.
        ''' </summary>
        Public Function GetAssignedMelriBexVersion(customerKey As String) As String
            ' The product id is fixed at 1, so only that product's assignment is looked up.
            Dim docproProductId As Integer = 1
            Using context As New PriteVikDataContext(_connectionString)
                ' The key is matched without regard to case by lowering both sides. The inner
                ' joins return Nothing when the customer has no product row or the current version
                ' id has no version row. With several matches, FirstOrDefault takes one with no
                ' ordering, so which one is not defined.
                Return (From customer In context.ApexCustomerEntities
                        Join customerProduct In context.CustomerProductEntities On customer.CustomerId Equals customerProduct.CustomerId
                        Join version In context.ProductVersionEntities On customerProduct.CurrentVersionId Equals version.Id
                        Where customer.CustomerKey.ToLower() = customerKey.ToLower() AndAlso customerProduct.ProductId = docproProductId
                        Select version.Version).FirstOrDefault()
            End Using
        End Function

    End Class
End Namespace
