' Reads department data for lookups: the department name of one document, sorted combo-box items
' narrowed by user, ID list and export flag, and names of departments whose document numbers reset
' yearly. The selection and reset queries open and dispose their own context from the connection
' string, while the name lookup runs on the context the caller passes in and leaves it open.
Imports System.Linq.Expressions
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.DataAccess.Data
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Criteria
Imports MoreLinq

Namespace DAL
Partial Public Class DepartmentDal

    ''' <summary>
    ''' Returns an empty string when no document matches; Single throws if the join yields more than
    ''' one row.
    ''' </summary>
    Public Function GetDepartmentNameByDocumentId(ByVal documentId As Integer, ByVal dbContext As BrateNoDataContext) As String
        Dim departmentName = String.Empty
        Dim result = (From departmentEntity In dbContext.DepartmentEntities
                      Join doc In dbContext.DocumentEntities On departmentEntity.DepartmentId Equals doc.DepartmentId
                      Where doc.DocumentId = documentId
                      Select name = departmentEntity.DepartmentName)
        If result.Any() Then
            departmentName = result.Single
        End If
        Return departmentName
    End Function

    Public Function GetDepartmentsForSelection(ByVal criteria As DepartmentCriteria) As List(Of StandardComboBoxItem)
        Using dbContext As New BrateNoDataContext(_connectionString)
            Dim iQuery As IQueryable(Of DepartmentEntity)

            ' With a user, only departments linked to that user through the user-department join
            ' are kept.
            If criteria.UserId.HasValue Then
                iQuery = (From departmentEntity In dbContext.DepartmentEntities
                          Join userDepartment In dbContext.UserDepartmentEntities On departmentEntity.DepartmentId Equals userDepartment.DepartmentId
                          Where userDepartment.UserId = criteria.UserId
                          Order By departmentEntity.DepartmentName
                          Select departmentEntity)
            Else
                iQuery = (From departmentEntity In dbContext.DepartmentEntities
                          Order By departmentEntity.DepartmentName
                          Select departmentEntity)
            End If

            ' A null or empty ID list means no ID filter.
            If criteria.DepartmentIDFilters IsNot Nothing AndAlso criteria.DepartmentIDFilters.Any Then
                iQuery = iQuery.Where(Function(result) criteria.DepartmentIDFilters.Contains(result.DepartmentId))
            End If

            If criteria.OnlyIDocDepartments Then
                ' A null ExportToiDoc counts as false.
                iQuery = iQuery.Where(Function(result) result.ExportToiDoc.HasValue AndAlso result.ExportToiDoc.Value)
            End If

            ' DistinctBy keeps the first row per DepartmentId, so the name order survives; ToList
            ' runs before the context is disposed.
            Return iQuery.DistinctBy(Function(dep) dep.DepartmentId).Select(Function(dep) New StandardComboBoxItem(dep.DepartmentId, dep.DepartmentName)).ToList
        End Using
    End Function
    
  Public Function GetDepartmentsThatResetIncrementalAnnually() As List(Of String)
    Using dbContext = New BrateNoDataContext(_connectionString)
      ' Only departments with the yearly reset flag set, sorted by name.
      Dim iQuery As IQueryable(Of String) = (From departmentEntity In dbContext.DepartmentEntities
        Order By departmentEntity.DepartmentName
        Where departmentEntity.ResetNextAvailableDocumentNumberYearly
        Select departmentEntity.DepartmentName)
        
      Return iQuery.ToList()
    End Using
  End Function

End Class
End Namespace
