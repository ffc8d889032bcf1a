Imports BrateNo.Common.Enums
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.DataAccess.Data

''' <summary>
''' The instrument lookups InstrumentService hands on: by name or code, instrument groups of
''' departments, fee structure of a department instrument and the label locations.
''' </summary>
Partial Public Class InstrumentProcessor

    ''' <summary>
    ''' Returns Nothing rather than an id when the DAL finds no instrument by that name, so callers
    ''' can tell a missing name from a real id.
    ''' </summary>
    Public Function GetInstrumentIdByName(instrumentName As String) As Integer?
        Dim instrument As InstrumentEntity = _instrumentDal.Value.GetInstrumentByName(instrumentName)
        If instrument Is Nothing Then Return Nothing
        Return instrument.InstrumentId
    End Function

    ''' <summary>
    ''' Groups holding at least one instrument of the given departments (every group when no
    ''' department is given), by name.
    ''' </summary>
    Public Function GetInstrumentGroupsForDepartments(departmentFilters As List(Of Integer), includeAdditionalItemFirst As Boolean, additionalFirstItemText As String) As List(Of StandardComboBoxItem)
        Dim groupList As List(Of StandardComboBoxItem)
        Using context = _NewDataContext()
            ' The query starts from every group. The department filter below uses a correlated Any
            ' subquery rather than a join, so a group with several matching instruments still
            ' appears only once.
            Dim groups = From g In context.InstrumentGroupEntities Select g
            ' A null or empty filter list leaves the query as it is, which gives every group.
            If departmentFilters IsNot Nothing AndAlso departmentFilters.Count > 0 Then
                groups = From g In groups
                         Where (From gi In context.InstrumentGroupInstrumentEntities
                                Join di In context.DepartmentInstrumentEntities On gi.InstrumentId Equals di.InstrumentID
                                Where gi.InstrumentGroupId = g.InstrumentGroupId AndAlso departmentFilters.Contains(di.DepartmentId)).Any
                         Select g
            End If
            ' Sorting by name and the projection run in the database, and the list is read before
            ' the context is disposed.
            groupList = (From g In groups Order By g.Name
                         Select New StandardComboBoxItem With {.Value = g.InstrumentGroupId, .DisplayText = g.Name}).ToList
        End Using
        ' The extra item is inserted after sorting, so it always stays first. It has value 0 and
        ' the given text, so groups "A" and "B" become the extra item, then "A", then "B".
        If includeAdditionalItemFirst Then
            groupList.Insert(0, New StandardComboBoxItem(0, additionalFirstItemText))
        End If
        Return groupList
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
    Public Function GetInstrumentByCode(instrumentCode As String) As InstrumentEntity
        Return _instrumentDal.Value.GetInstrumentByCode(instrumentCode)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
    Public Sub UpdateInstrument(instrumentEntity As InstrumentEntity)
        _instrumentDal.Value.UpdateInstrument(instrumentEntity)
    End Sub

    ''' <summary>
    ''' The fee structure the department uses for the instrument; 0 when it has none.
    ''' </summary>
    Public Function GetFeeStructureId(instrumentID As Long, deptID As Integer) As Integer
        Using context = _NewDataContext()
            ' FirstOrDefault gives Nothing both when no department instrument matches and when the
            ' matching row has no fee structure; If turns either case into 0.
            Return If(context.DepartmentInstrumentEntities _
                .Where(Function(di) di.InstrumentID = instrumentID AndAlso di.DepartmentId = deptID) _
                .Select(Function(di) di.FeeStructureID).ToList.FirstOrDefault, 0)
        End Using
    End Function

    ''' <summary>
    ''' Label locations of the document's instruments whose HasLabelsDefined matches.
    ''' </summary>
    Public Function GetInstrumentData(documentId As Integer, hasLabelsDefined As Boolean) As List(Of InstrumentData)
        Using context = _NewDataContext()
            ' The join yields one row for each link between the document and an instrument, so an
            ' instrument linked twice to the same document is listed twice.
            Dim instruments = (From di In context.DocumentInstrumentEntities
                               Join i In context.InstrumentEntities On di.InstrumentId Equals i.InstrumentId
                               Where di.DocumentId = documentId AndAlso i.HasLabelsDefined = hasLabelsDefined
                               Select i).ToList
            ' The entities are read first, so _ToInstrumentData maps them in memory.
            Return _ToInstrumentData(instruments)
        End Using
    End Function

    Public Function GetAlternateLabelsForInstrument(instrumentId As Integer, hasLabelsDefined As Boolean) As List(Of InstrumentData)
        Using context = _NewDataContext()
            ' The list is empty when the id is unknown or when the instrument's HasLabelsDefined
            ' flag differs from the argument.
            Return _ToInstrumentData(context.InstrumentEntities.Where(Function(i) i.InstrumentId = instrumentId AndAlso i.HasLabelsDefined = hasLabelsDefined).ToList)
        End Using
    End Function

    Public Function GetAllInstrumentsWithLabelDefinitions() As List(Of InstrumentData)
        Using context = _NewDataContext()
            Return _ToInstrumentData(context.InstrumentEntities.Where(Function(i) i.HasLabelsDefined).ToList)
        End Using
    End Function

    ''' <summary>
    ''' The three label lookups share this mapping. Both label locations are copied as stored, and
    ''' the flag is carried into HasLabelDefined.
    ''' </summary>
    Private Function _ToInstrumentData(instruments As List(Of InstrumentEntity)) As List(Of InstrumentData)
        Return instruments.Select(Function(i) New InstrumentData With {.Id = i.InstrumentId,
                                                                      .DocLabelPrimaryLocation = i.DocLabel,
                                                                      .DocLabelSecondaryLocation = i.DocumentLabel2,
                                                                      .HasLabelDefined = i.HasLabelsDefined}).ToList
    End Function

    ''' <summary>
    ''' A context on this processor's database; a blank connection string means the default one, as
    ''' the DAL loaders do.
    ''' </summary>
    Private Function _NewDataContext() As BrateNoDataContext
        ' A whitespace-only connection string counts as blank, so it is never passed to the
        ' context constructor.
        If String.IsNullOrWhiteSpace(_connectionString) Then Return New BrateNoDataContext()
        Return New BrateNoDataContext(_connectionString)
    End Function

End Class
