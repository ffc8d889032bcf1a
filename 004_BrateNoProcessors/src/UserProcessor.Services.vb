Imports BrateNo.Common.Entities
Imports BrateNo.DataAccess.Data

''' <summary>
''' The user list and role check UserService hands on.
''' </summary>
Partial Public Class UserProcessor

	Private _connectionString As String

	Public Function GetUsers() As List(Of UserEntity)
		Using context = _NewDataContext()
			Return context.UserEntities.OrderBy(Function(u) u.UserName).ToList
		End Using
	End Function

	''' <summary>
	''' The user with this id, or Nothing.
	''' </summary>
	Public Function GetUserById(userId As Integer) As UserEntity
		Using context = _NewDataContext()
			Return context.UserEntities.FirstOrDefault(Function(u) u.UserId = userId)
		End Using
	End Function

	Public Function IsUserInRole(userId As Integer, roleId As Integer) As Boolean
		Return _userDal.IsUserInRole(userId, roleId)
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
