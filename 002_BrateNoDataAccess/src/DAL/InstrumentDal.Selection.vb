' Builds the instrument list for a selection combo box from the Entity Framework context, starting
' from all instruments ordered by name. Each criteria flag that is set adds one more Where or Join
' to the same query, so the filters narrow the result together. The query runs inside one context,
' and all rows are read before the context is disposed. Duplicate rows are then collapsed per
' instrument and copied into StandardComboBoxItem objects.
Imports System.Data.Entity
Imports System.Data.SqlClient
Imports BrateNo.Common
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Objects
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.DataAccess.Data
Imports MoreLinq

Namespace DAL
Partial Public Class InstrumentDal

    Public Function GetInstrumentsForSelection(ByVal criteria As InstrumentCriteria) As List(Of StandardComboBoxItem)
        Using context As New BrateNoDataContext(_connectionString)
            ' Active and IsDocumentType are nullable columns and count as False when null. Value
            ' and InstrumentID both carry the instrument id. The group ids are collected per
            ' instrument so the group filter below can test membership.
            Dim q = (From i In context.InstrumentEntities
                     Order By i.Name
                     Select New With {
                         .Active = i.Active.HasValue AndAlso i.Active.Value,
                         .BookType = i.BookTypeId, .DisplayText = i.Name, .IsDocumentType = i.IsDocumentType.HasValue AndAlso i.IsDocumentType.Value,
                         .InstrumentID = i.InstrumentId, .Value = i.InstrumentId,
                         .InstrumentGroupIds = (CType(i.InstrumentGroups, IEnumerable(Of InstrumentGroupInstrumentEntity)).Select(Function(item) item.InstrumentGroupId)).ToList()
                     })

            'need to limit the instruments based on document access.
            'if we are limiting to a department, get the instruments associated with the department.
            If criteria.DepartmentFilters.Any() AndAlso Not criteria.IncludeFromDeptOrDocInstruments Then
                'get the department instrument list
                Dim deptIns = (From di In context.DepartmentInstrumentEntities Where criteria.DepartmentFilters.Contains(CInt(di.DepartmentId)) Select(di.InstrumentID))
                'perform a where for the items within the filtered departments
                q = q.Where(Function(res) deptIns.ToList().Contains(res.InstrumentID))
            End If

            'if we are including based on group, filter
            If criteria.InstrumentGroupFilter.HasValue Then
                ' Keeps only instruments linked to the requested group, in any of their group
                ' rows.
                q = q.Where(Function(item) item.InstrumentGroupIds.Contains(criteria.InstrumentGroupFilter.Value))
            End If

            'if a document is selected, get the document instruments
            If criteria.DocumentId.HasValue AndAlso Not criteria.IncludeFromDeptOrDocInstruments Then
                ' Only links marked IsPrimary count. When department filters also applied above,
                ' an instrument must pass both filters.
                Dim docInstruments = (From di In context.DocumentInstrumentEntities Where di.DocumentId = criteria.DocumentId.Value And di.IsPrimary Select(di.InstrumentId))
                q = q.Where(Function(res) docInstruments.ToList().Contains(res.InstrumentID))
            End If

            'if document is selected, but including all department instruments, just include the department instruments + primary document instruments
            If criteria.DocumentId.HasValue AndAlso criteria.DepartmentFilters.Any() AndAlso criteria.IncludeFromDeptOrDocInstruments Then
                ' If IncludeFromDeptOrDocInstruments is set but only one of DocumentId and
                ' DepartmentFilters is given, no department or document filter applies at all.
                Dim docInstruments = (From di In context.DocumentInstrumentEntities Where di.DocumentId = criteria.DocumentId.Value And di.IsPrimary Select di.InstrumentId)

                Dim deptInstruments As IQueryable(Of Integer)
                If Not criteria.IncludeInactive Then
                    ' The join exists only to read the instrument's Active flag. Primary document
                    ' instruments are not checked for Active in this branch, so an inactive
                    ' primary document instrument is still listed.
                    deptInstruments = (From di In context.DepartmentInstrumentEntities Join ins In context.InstrumentEntities On di.InstrumentID Equals ins.InstrumentId Where criteria.DepartmentFilters.Contains(CInt(di.DepartmentId)) And di.InstrumentID.HasValue And ins.Active Select di.InstrumentID.Value)
                Else
                    deptInstruments = (From di In context.DepartmentInstrumentEntities Where criteria.DepartmentFilters.Contains(CInt(di.DepartmentId)) And di.InstrumentID.HasValue Select di.InstrumentID.Value)
                End If

                ' Union already removes repeats. The AddRange that follows can add ids again, but
                ' the list is only used with Contains, so the result does not change.
                Dim combinedInstruments As List(Of Integer) = docInstruments.Union(deptInstruments).Distinct.OrderBy(Function(res) res).ToList()

                'get a primary instruments list
                combinedInstruments.AddRange(docInstruments.ToList())
                q = q.Where(Function(res) combinedInstruments.Contains(res.InstrumentID))
            ElseIf Not criteria.IncludeInactive Then
                ' This Active filter runs only when the combined branch above is skipped.
                q = q.Where(Function(item) item.Active)
            End If
            If criteria.OnlyNonDocumentItems Then
                q = q.Where(Function(result) Not result.IsDocumentType)
            End If
            ' If both OnlyNonDocumentItems and OnlyDocumentItems are set, no row can pass and the
            ' list is empty.
            If criteria.OnlyDocumentItems Then
                q = q.Where(Function(result) result.IsDocumentType)
            End If
            If criteria.OnlyPrimaryInstruments Then
                ' Matches primary links from any document. An instrument that is primary for two
                ' documents yields two rows here.
                q = From r In q
                    Join di In context.DocumentInstrumentEntities.Where(Function(pi) pi.IsPrimary) On r.InstrumentID Equals di.InstrumentId
                    Select r
            End If
            If criteria.BookTypeFilter.HasValue Then
                ' Instruments with no book type never match a book type filter.
                q = q.Where(Function(result) result.BookType.HasValue AndAlso result.BookType.Value = criteria.BookTypeFilter.Value)
            End If
            ' DistinctBy reduces the rows from the joins to one per InstrumentID. The result is
            ' then read into memory and mapped field by field.
            Return q.DistinctBy(Function(i) i.InstrumentID).ToList().Select(Function(i) New StandardComboBoxItem() With {.Active = i.Active, .BookType = i.BookType, .DisplayText = i.DisplayText, .IsDocumentType = i.IsDocumentType, .InstrumentId = i.InstrumentID, .Value = i.Value, .InstrumentGroupIds = i.InstrumentGroupIds}).ToList()
        End Using
    End Function

End Class
End Namespace
