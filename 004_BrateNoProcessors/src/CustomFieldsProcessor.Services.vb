Imports BrateNo.Common.Criteria
Imports BrateNo.Common.DocSearch
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.DataAccess.Data

''' <summary>
''' The custom field groups the document search offers for the instruments it is limited to.
''' </summary>
Partial Public Class CustomFieldsProcessor

    ''' <summary>
    ''' Groups of the instruments of the given departments, instrument, instrument group and book
    ''' type (0 or empty: any); with a vol/cert, book or page, only instruments of documents
    ''' recorded there. By name, after the optional first item.
    ''' </summary>
    Public Function GetCustomFieldsForSearch(departmentFilters As List(Of Integer), instrumentIdFilter As Integer, instrumentGroupIdFilter As Integer, bookTypeId As Integer, volCertFilter As String, bookFilter As String, pageFilter As String, includeAdditionalItemFirst As Boolean, additionalItemText As String) As List(Of StandardComboBoxItem)
        ' Declared outside the Using so that the optional first item can be inserted after the
        ' context is disposed. ToList has already loaded the list by then.
        Dim items As List(Of StandardComboBoxItem)
        Using context = _NewDataContext()
            ' This is an unexecuted query. Nothing runs until the ToList below, so every filter
            ' becomes part of one SQL statement.
            Dim instrumentIds = _InstrumentIds(context, departmentFilters, instrumentIdFilter, instrumentGroupIdFilter, bookTypeId)
            ' A single non-blank value among vol/cert, book and page is enough to restrict the
            ' instruments. When all three are blank, the document-instrument subquery is skipped.
            If Not (String.IsNullOrWhiteSpace(volCertFilter) AndAlso String.IsNullOrWhiteSpace(bookFilter) AndAlso String.IsNullOrWhiteSpace(pageFilter)) Then
                Dim recorded = context.DocumentInstrumentEntities.AsQueryable()
                ' The filters combine with AND. For example, book "12" and page "34" keep only
                ' document instruments recorded in book 12 on page 34.
                If Not String.IsNullOrWhiteSpace(volCertFilter) Then recorded = recorded.Where(Function(di) di.VolCert = volCertFilter)
                If Not String.IsNullOrWhiteSpace(bookFilter) Then recorded = recorded.Where(Function(di) di.Book = bookFilter)
                If Not String.IsNullOrWhiteSpace(pageFilter) Then recorded = recorded.Where(Function(di) di.Page = pageFilter)
                ' Keeps an instrument only if at least one matching document instrument uses it.
                ' When no document matches, no instrument remains and only the optional first item
                ' is returned.
                instrumentIds = instrumentIds.Where(Function(id) recorded.Any(Function(di) di.InstrumentId = id))
            End If
            ' A group is listed once however many matching instruments use it, because it is
            ' chosen with Any rather than with a join.
            items = (From g In context.CustomFieldGroupEntities
                     Where context.InstrumentEntities.Any(Function(i) instrumentIds.Contains(i.InstrumentId) AndAlso i.FieldGroupId = g.FieldGroupID)
                     Order By g.GroupName
                     Select New StandardComboBoxItem With {.Value = g.FieldGroupID, .DisplayText = g.GroupName}).ToList
        End Using
        ' Inserted at index 0 after sorting, so it stays first; its Value is 0.
        If includeAdditionalItemFirst Then items.Insert(0, New StandardComboBoxItem(0, additionalItemText))
        Return items
    End Function

    ''' <summary>
    ''' Runs the same group query as GetCustomFieldsForSearch, without the vol/cert, book and page
    ''' restriction or the extra first item, and projects to ExtendedFieldSetDetail.
    ''' </summary>
    Public Function GetCustomFieldsGroups(criteria As CustomFieldGroupCriteria) As List(Of ExtendedFieldSetDetail)
        Using context = _NewDataContext()
            Dim instrumentIds = _InstrumentIds(context, criteria.DepartmentFilters, criteria.InstrumentId, criteria.InstrumentGroupId, criteria.BookTypeId)
            Return (From g In context.CustomFieldGroupEntities
                    Where context.InstrumentEntities.Any(Function(i) instrumentIds.Contains(i.InstrumentId) AndAlso i.FieldGroupId = g.FieldGroupID)
                    Order By g.GroupName
                    Select New ExtendedFieldSetDetail With {.FieldSetID = g.FieldGroupID, .FieldSetName = g.GroupName}).ToList
        End Using
    End Function

    Private Function _InstrumentIds(context As BrateNoDataContext, departmentFilters As List(Of Integer), instrumentId As Integer, instrumentGroupId As Integer, bookTypeId As Integer) As IQueryable(Of Integer)
        Dim instruments = context.InstrumentEntities.AsQueryable()
        ' A value of 0 or less adds no condition, so all zeros with no departments mean every
        ' instrument.
        If instrumentId > 0 Then instruments = instruments.Where(Function(i) i.InstrumentId = instrumentId)
        If bookTypeId > 0 Then instruments = instruments.Where(Function(i) i.BookTypeId = bookTypeId)
        If instrumentGroupId > 0 Then
            ' Keeps an instrument only if it is a member of the given instrument group.
            instruments = instruments.Where(Function(i) context.InstrumentGroupInstrumentEntities.Any(Function(g) g.InstrumentGroupId = instrumentGroupId AndAlso g.InstrumentId = i.InstrumentId))
        End If
        ' Nothing and an empty list both mean no department restriction. Otherwise an instrument
        ' is kept if it belongs to any listed department.
        If departmentFilters IsNot Nothing AndAlso departmentFilters.Count > 0 Then
            instruments = instruments.Where(Function(i) context.DepartmentInstrumentEntities.Any(Function(di) di.InstrumentID = i.InstrumentId AndAlso departmentFilters.Contains(di.DepartmentId)))
        End If
        Return instruments.Select(Function(i) i.InstrumentId)
    End Function

    ''' <summary>
    ''' A context on this processor's database; a blank connection string means the default one, as
    ''' the DAL loaders do.
    ''' </summary>
    Private Function _NewDataContext() As BrateNoDataContext
        ' A string of only whitespace also counts as blank.
        If String.IsNullOrWhiteSpace(_connectionString) Then Return New BrateNoDataContext()
        Return New BrateNoDataContext(_connectionString)
    End Function

End Class
