Imports System.Data.OleDb

Namespace BrateNo
Partial Public Class rptCustOpenItems

    ''' <summary>
    ''' The customer's prepayments (POA receipts) still open at the effective date: one row per POA
    ''' receipt (ReceiptID) with its Balance, the POA less what was applied from it. Refunds on
    ''' account (ROA) are left out here; the statement lists them on their own.
    ''' </summary>
    Private Function GetOpenPOAsExcludingROAs(customerId As Integer, effectiveDate As Date) As DataTable
        Dim table As New DataTable("OpenPOAs")
        Using connection As New OleDbConnection(DBConStr)
            connection.Open()
            Using cmd As New OleDbCommand("SELECT Transactions.POAReceiptID AS ReceiptID, " &
                                          "SUM(CASE WHEN Transactions.TransactionType = 'POA' THEN Transactions.Amount ELSE -Transactions.Amount END) AS Balance " &
                                          "FROM Transactions INNER JOIN Receipts ON Receipts.ReceiptID = Transactions.ReceiptID " &
                                          "WHERE Receipts.CustomerID = ? AND Receipts.ReceiptDateTime <= ? " &
                                          "AND (Transactions.Void IS NULL OR Transactions.Void = 0) " &
                                          "AND Transactions.POAReceiptID <> 0 AND Transactions.TransactionType <> 'ROA' " &
                                          "GROUP BY Transactions.POAReceiptID", connection)
                cmd.Parameters.AddWithValue("@CustomerID", customerId)
                cmd.Parameters.AddWithValue("@EffectiveDate", effectiveDate)
                Using adapter As New OleDbDataAdapter(cmd)
                    adapter.Fill(table)
                End Using
            End Using
        End Using
        For Each row In table.Select("Balance = 0")
            table.Rows.Remove(row)
        Next
        Return table
    End Function

End Class
End Namespace
