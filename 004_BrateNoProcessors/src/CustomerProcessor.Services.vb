Imports BrateNo.DataAccess.Data

''' <summary>
''' The customer updates and lookups CustomerService hands on.
''' </summary>
Partial Public Class CustomerProcessor

	''' <summary>
	''' Sets the customer's e-mail address the way UpdateCustomerPhone sets the phone number.
	''' </summary>
	Public Sub UpdateCustomerEmail(customerId As Integer, customerEmailAddress As String)
		Using db As New BrateNoDataContext(_connectionString)
			db.Database.ExecuteSqlCommand("UPDATE Customers SET EMail = {0} WHERE CustomerId = {1}", If(customerEmailAddress, String.Empty), customerId)
		End Using
	End Sub

	Public Function GetCustomerIdBySelectionNameOrName(customerNameToCheck As String) As Integer?
		Return _customerDal.Value.GetCustomerIdBySelectionNameOrName(customerNameToCheck)
	End Function

End Class
