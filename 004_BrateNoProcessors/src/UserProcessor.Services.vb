Imports BrateNo.Common.Entities
Imports BrateNo.DataAccess.Data

''' <summary>
''' The user list and role check UserService hands on.
''' </summary>
Partial Public Class UserProcessor

	Private _connectionString As String

	Public Function GetUsers() As List(Of UserEntity)
		Using context As New BrateNoDataContext(_connectionString)
			Return context.UserEntities.OrderBy(Function(u) u.UserName).ToList
		End Using
	End Function

	Public Function IsUserInRole(userId As Integer, roleId As Integer) As Boolean
		Return _userDal.IsUserInRole(userId, roleId)
	End Function

End Class
