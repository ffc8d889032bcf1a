' Builds a query returning distinct receipt IDs from receipts left-joined to their items, cash
' drawers, users and departments. It appends each collected operator's converted SQL and always
' excludes suspended receipts.
Namespace BrateNo
Public Class ReceiptSubQueryBuilder
	Inherits ABuilder
	''' <summary>
	''' Delegate operators are ignored; only string operators reach the query.
	''' </summary>
	Public Overrides Sub AddOperator(operatorMethod As CreateDelegateOperator)
	End Sub

	Public Overrides Sub AddOperator(operatorMethod As String)
		_operators.Add(operatorMethod)
	End Sub

	Public Overrides Function BuildStatement() As String

		_isFirstOperator = True

		sqlStatement.Append("SELECT DISTINCT ")
		sqlStatement.Append ("Receipts.ReceiptID ")
		sqlStatement.Append("FROM Receipts  ")
		sqlStatement.Append(	"LEFT JOIN ReceiptItems ON Receipts.ReceiptID = ReceiptItems.ReceiptID ")
		sqlStatement.Append(	"LEFT JOIN CashDrawers On Receipts.CashDrawerID = CashDrawers.CashDrawerID ")
		sqlStatement.Append("LEFT JOIN Users on Receipts.UserID = Users.UserID ")
		sqlStatement.Append("LEFT JOIN Departments ON ReceiptItems.DepartmentID = Departments.DeptID ")

		_isFirstOperator = True

		For Each o As String In _operators
			sqlStatement.Append(sqlConversion(o))
		Next

		' With no operators nothing has opened a WHERE clause, so the suspended filter starts it;
		' otherwise it is joined with AND to the operators' conditions.
		If _operators.Count = 0 Then
			sqlStatement.Append (" WHERE Receipts.Type <> 'Suspended'")
		Else
			sqlStatement.Append (" AND Receipts.Type <> 'Suspended'")
		End If

		Return sqlStatement.ToString()

	End Function


End Class
End Namespace
