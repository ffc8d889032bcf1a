Imports BrateNo.Common.Arguments
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.DataAccess.DAL
Imports BrateNo.DataAccess.Data

''' <summary>
''' The department lookups DepartmentService hands on: a document's department, the auto book
''' for a new document and the book types a department's instruments use.
''' </summary>
Partial Public Class DepartmentProcessor

  Public Function GetDepartmentNameByDocumentId(documentId As Integer) As String
    Using context = _NewDataContext()
      Return _departmentDal.Value.GetDepartmentNameByDocumentId(documentId, context)
    End Using
  End Function

  ''' <summary>
  ''' 0 when the document is not found.
  ''' </summary>
  Public Function GetDepartmentIdByDocumentId(documentId As Integer) As Integer
    Using context = _NewDataContext()
      Return context.DocumentEntities.Where(Function(d) d.DocumentId = documentId).Select(Function(d) d.DepartmentId).ToList.FirstOrDefault
    End Using
  End Function

  Public Function GetAutoBook(args As AutoBookArgs) As AutoBookInfo
    Dim bookTypeDal As BookTypeDal = If(String.IsNullOrWhiteSpace(_connectionString), New BookTypeDal(), New BookTypeDal(_connectionString))
    Return bookTypeDal.GetAutoBook(args)
  End Function

  ''' <summary>
  ''' Book types of the instruments the given departments use (all book types when none is
  ''' given), by name.
  ''' </summary>
  Public Function GetBookTypesForDepartments(departmentFilters As List(Of Integer), includeAdditionalItemFirst As Boolean, additionalFirstItemText As String) As List(Of StandardComboBoxItem)
    Dim bookTypes As List(Of StandardComboBoxItem)
    Using context = _NewDataContext()
      Dim query = From bt In context.BookTypeEntities Select bt
      If departmentFilters IsNot Nothing AndAlso departmentFilters.Count > 0 Then
        query = From bt In query
                Where (From i In context.InstrumentEntities
                       Join di In context.DepartmentInstrumentEntities On i.InstrumentId Equals di.InstrumentID
                       Where i.BookTypeId = bt.BookTypeId AndAlso departmentFilters.Contains(di.DepartmentId)).Any
                Select bt
      End If
      bookTypes = (From bt In query Order By bt.TypeName
                   Select New StandardComboBoxItem With {.Value = bt.BookTypeId, .DisplayText = bt.TypeName}).ToList
    End Using
    If includeAdditionalItemFirst Then
      bookTypes.Insert(0, New StandardComboBoxItem(0, additionalFirstItemText))
    End If
    Return bookTypes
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
