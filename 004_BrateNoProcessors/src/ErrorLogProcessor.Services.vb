Imports BrateNo.Common.Criteria
Imports BrateNo.Common.POCO.Results
Imports BrateNo.DataAccess.Data

''' <summary>
''' The error log search ErrorLogService hands on.
''' </summary>
Partial Public Class ErrorLogProcessor

    ''' <summary>
    ''' The logged errors that match the criteria, newest first.
    ''' </summary>
    Public Function GetErrorLogResult(errorLogCriteria As ErrorLogCriteria) As List(Of ErrorLogResult)
        ' The context is disposed when this block ends, so the query must be run with ToList
        ' inside it; returning the deferred query instead would fail once the context is gone.
        Using context = _NewDataContext()
            ' Each set criterion narrows this query in turn, and nothing reaches the database
            ' until ToList, so all set criteria combine with AND. With no criteria set, every
            ' logged error is returned.
            Dim query = context.ErrorLogEntities.AsQueryable()
            If errorLogCriteria.StartDate.HasValue Then
                ' Both date bounds are inclusive, so a StartDate equal to EndDate keeps only the
                ' rows stamped at exactly that moment.
                Dim startDate = errorLogCriteria.StartDate.Value
                query = query.Where(Function(e) e.DateStamp >= startDate)
            End If
            If errorLogCriteria.EndDate.HasValue Then
                Dim endDate = errorLogCriteria.EndDate.Value
                query = query.Where(Function(e) e.DateStamp <= endDate)
            End If
            ' A null, empty or whitespace-only user name or workstation adds no filter; any other
            ' value must match the stored value exactly.
            If Not String.IsNullOrWhiteSpace(errorLogCriteria.UserName) Then
                Dim userName = errorLogCriteria.UserName
                query = query.Where(Function(e) e.UserName = userName)
            End If
            If Not String.IsNullOrWhiteSpace(errorLogCriteria.Workstation) Then
                Dim workstation = errorLogCriteria.Workstation
                query = query.Where(Function(e) e.Workstation = workstation)
            End If
            ' Sorting and projection run in the database, before the rows are read.
            Return query.OrderByDescending(Function(e) e.DateStamp) _
                .Select(Function(e) New ErrorLogResult With {.UserName = e.UserName, .StackTrace = e.StackTrace, .DateStamp = e.DateStamp,
                                                             .Workstation = e.Workstation, .EmailSent = e.EmailSent, .ExceptionType = e.ExceptionType,
                                                             .ExceptionMessage = e.ExceptionMessage}).ToList
        End Using
    End Function

    ''' <summary>
    ''' A context on this processor's database; a blank connection string means the default one, as
    ''' the DAL loaders do.
    ''' </summary>
    Private Function _NewDataContext() As BrateNoDataContext
        If String.IsNullOrWhiteSpace(_connectionString) Then Return New BrateNoDataContext()
        Return New BrateNoDataContext(_connectionString)
    End Function

End Class
