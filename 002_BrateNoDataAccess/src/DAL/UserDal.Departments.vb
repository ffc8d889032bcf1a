Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.Data

Namespace DAL
    Partial Public Class UserDal

        ''' <summary>
        ''' True when one of the user's roles carries the security key (a RoleKeys row).
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseQuery)>
        Public Function IsUserAuthorized(userId As Integer, securityKey As String) As Boolean
            Using dpdc As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                ' The join gives one row per role holding the key, and Any reduces it to True or
                ' False, so a user with no roles, or none holding the key, gets False.
                Return (From ur In dpdc.UserRoleEntities
                        Join rk In dpdc.RoleKeyEntities On ur.RoleId Equals rk.RoleId
                        Where ur.UserId = userId AndAlso rk.KeyId = securityKey).Any()
            End Using
        End Function

        ''' <summary>
        ''' The user's default department, or Nothing when none is marked default.
        ''' </summary>
        Public Function GetUserDefaultDepartment(userId As Integer) As UserDepartment
            Using dpdc As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                ' Runs in the database with no order applied, so if several rows are marked
                ' default, whichever comes back first is returned.
                Return _QueryUserDepartments(dpdc, userId).Where(Function(item) item.IsDefault).FirstOrDefault()
            End Using
        End Function

        ''' <summary>
        ''' The user's link to this one department, or Nothing when the user is not assigned to it,
        ''' even if the department exists.
        ''' </summary>
        Public Function GetUserDepartment(userId As Integer, departmentId As Integer) As UserDepartment
            Using dpdc As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                Return _QueryUserDepartments(dpdc, userId).Where(Function(item) item.DepartmentId = departmentId).FirstOrDefault()
            End Using
        End Function

        ''' <summary>
        ''' Returns a query that has not run yet, so callers must execute it before the context is
        ''' disposed, as both methods here do. Inner joins drop links whose department or user row
        ''' is missing, and a null default or printing flag reads as False.
        ''' </summary>
        Private Function _QueryUserDepartments(dpdc As BrateNoDataContext, userId As Integer) As IQueryable(Of UserDepartment)
            Return From ud In dpdc.UserDepartmentEntities
                   Join d In dpdc.DepartmentEntities On ud.DepartmentId Equals d.DepartmentId
                   Join u In dpdc.UserEntities On ud.UserId Equals u.UserId
                   Where ud.UserId = userId
                   Select New UserDepartment With {
                       .UserId = userId,
                       .DepartmentId = d.DepartmentId,
                       .DepartmentName = d.DepartmentName,
                       .IsDefault = ud.IsDefaultDepartment.HasValue AndAlso ud.IsDefaultDepartment.Value,
                       .TrackPrinting = u.TrackPrinting.HasValue AndAlso u.TrackPrinting.Value
                   }
        End Function

    End Class
End Namespace
