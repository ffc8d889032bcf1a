''' <summary>
''' The LINQ form of GetDocsOld: the same three selections (since the last export, the entire
''' database, a date range) over departments marked ExportToDALDADEX, then the related documents.
''' </summary>
Partial Class frmExport

    ''' <summary>
    ''' Collects the IDs of documents to export from departments flagged ExportToDALDADEX and
    ''' returns them as strings in a Collection, filled through AddIfNeeded and then AddRelated.
    ''' With radSinceLastExport checked, a document qualifies when it was created or modified after
    ''' dtLastExport, or when it has an event log entry of item type 2 after that time. Union drops
    ''' IDs found both ways, and the result is sorted by ID. With radRange checked, the same tests
    ''' use an inclusive window from midnight of the from-date to one second before the next day, so
    ''' a to-date of 3/5 ends at 3/5 23:59:59. Otherwise every document in those departments is
    ''' taken in record-date order.
    ''' </summary>
    Function GetDocs(ByVal dc As BrateNoDataDC) As Collection
        Dim col As New Collection
        Dim exportDepts = From dept In dc.Departments Where dept.ExportToDALDADEX = True Select CType(dept.DeptID, Integer?)
        Dim docIds As List(Of Integer)

        If radSinceLastExport.Checked = True Then
            Dim changed = From doc In dc.Documents
                          Where exportDepts.Contains(doc.DepartmentID) AndAlso
                                (doc.LastModDateTime > dtLastExport OrElse doc.CreateDateTime > dtLastExport)
                          Select doc.DocID
            Dim logged = From ev In dc.EventLogs Join doc In dc.Documents On ev.ItemID Equals doc.DocID
                         Where ev.ItemType = 2 AndAlso exportDepts.Contains(doc.DepartmentID) AndAlso ev.EventDateTime > dtLastExport
                         Select doc.DocID
            docIds = changed.Union(logged).OrderBy(Function(id) id).ToList
        ElseIf radRange.Checked = True Then
            Dim dtFrom As Date = FromDatePicker.Date.Value.Date
            Dim dtTo As Date = ToDatePicker.Date.Value.Date.AddDays(1).AddSeconds(-1)
            Dim changed = From doc In dc.Documents
                          Where exportDepts.Contains(doc.DepartmentID) AndAlso
                                ((doc.LastModDateTime >= dtFrom AndAlso doc.LastModDateTime <= dtTo) OrElse
                                 (doc.CreateDateTime >= dtFrom AndAlso doc.CreateDateTime <= dtTo))
                          Select doc.DocID
            Dim logged = From ev In dc.EventLogs Join doc In dc.Documents On ev.ItemID Equals doc.DocID
                         Where ev.ItemType = 2 AndAlso exportDepts.Contains(doc.DepartmentID) AndAlso
                               ev.EventDateTime >= dtFrom AndAlso ev.EventDateTime <= dtTo
                         Select doc.DocID
            docIds = changed.Union(logged).OrderBy(Function(id) id).ToList
        Else
            docIds = (From doc In dc.Documents
                      Where exportDepts.Contains(doc.DepartmentID)
                      Order By doc.RecordDateTime
                      Select doc.DocID).ToList
        End If

        For Each id As Integer In docIds
            AddIfNeeded(id.ToString, col)
        Next

        'Add the related documents
        AddRelated(col)

        Return col
    End Function

End Class
