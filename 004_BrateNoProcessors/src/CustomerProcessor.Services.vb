Imports BrateNo.DataAccess.Data

''' <summary>
''' The customer updates and lookups CustomerService hands on.
''' </summary>
Partial Public Class CustomerProcessor

	''' <summary>
	''' Sets the customer's e-mail address the way UpdateCustomerPhone sets the phone number.
	''' </summary>
	Public Sub UpdateCustomerEmail(customerId As Integer, customerEmailAddress As String)
		Using db = _NewDataContext()
			db.Database.ExecuteSqlCommand("UPDATE Customers SET EMail = {0} WHERE CustomerId = {1}", If(customerEmailAddress, String.Empty), customerId)
		End Using
	End Sub

	Public Function GetCustomerIdBySelectionNameOrName(customerNameToCheck As String) As Integer?
		Return _customerDal.Value.GetCustomerIdBySelectionNameOrName(customerNameToCheck)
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
