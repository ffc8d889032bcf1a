' Maintains the receipt form's payoff and lookup logic: DoDebitPayoff covers this receipt's
' negative transaction totals with the customer's open payment-on-account balances by writing "On
' Account" transactions, and the two lookup functions read values from the dtInputs table.
' DoDebitPayoff depends on iReceiptID and ciCustomer being set first and runs all its commands on
' the connection and transaction the caller passes in. The save button closes the form only when
' ProcessReceipt reports success.
Imports CFSDL
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Telerik.Windows.Controls
Imports BrateNo.EnumsAndStructs
Imports Atalasoft.Imaging
Imports Atalasoft.Imaging.Codec
Imports System.Text.RegularExpressions
Imports System.Runtime.Serialization.Formatters.Soap
Imports Atalasoft.Annotate
Imports System.Xml.Serialization
Imports Atalasoft.Ocr
Imports PureComponents.EntrySet
Imports System.IO.Compression
Imports Telerik.Windows.Controls.DragDrop
Imports DevExpress.XtraRichEdit.Layout

Namespace BrateNo
Partial Public Class frmReceipt
    Inherits BratenoFormTemplate

    ''' <summary>
    ''' Rows are matched by InternalType and EntryID in the lookup functions, and their Value column
    ''' is returned as text.
    ''' </summary>
    Public dtInputs As DataTable
    ''' <summary>
    ''' Receipt whose transactions DoDebitPayoff totals, and to which it adds the new payoff rows.
    ''' </summary>
    Public iReceiptID As Integer

    ''' <summary>
    ''' Only CustomerID is read here, to find the customer's open POA balances.
    ''' </summary>
    Friend ciCustomer As EnumsAndStructs.CustomerInfo


    ''' <summary>
    ''' Runs inside the caller's transaction, so the reads and inserts commit or roll back together.
    ''' </summary>
    Sub DoDebitPayoff(ByVal con As OleDb.OleDbConnection, ByVal trans As OleDb.OleDbTransaction)
        Dim cmd As New OleDb.OleDbCommand, rdr As OleDb.OleDbDataReader
        Dim sSQL As String, dAmount As Double

        Dim dtD As New DataTable, dtp As New DataTable, drW As DataRow, rowD As DataRow
        Dim sTransType As String, iAccountID As Integer
        ' Columns added by name only are typed as String, so Total and the IDs are converted back
        ' with Val and CDbl when used.
        dtD.Columns.Add("EntryID")
        dtD.Columns.Add("ReceiptItemID")
        dtD.Columns.Add("DocumentID")
        dtD.Columns.Add("TransactionType")
        dtD.Columns.Add("Total")
        dtD.Columns.Add("AccountID")
        dtp.Columns.Add("POAReceiptID")
        dtp.Columns.Add("Balance")

        cmd.Connection = con
        cmd.Transaction = trans

        'get poa balances
        Dim iCustID As Integer = ciCustomer.CustomerID
        ' Open balance per POA receipt: POA amounts minus every other non-void amount tagged with
        ' that POAReceiptID; the HAVING clause keeps only balances above zero.
        Dim sSearchPOASQL As String = "SELECT Sum(" & _
        "CASE WHEN Transactions.TransactionType = 'POA' THEN Transactions.Amount ELSE -(Transactions.Amount) END" & _
        ") AS Balance, Transactions.POAReceiptID " & _
        "FROM Transactions INNER JOIN Receipts ON Transactions.ReceiptID = Receipts.ReceiptID " & _
        "WHERE Receipts.CustomerID = " & iCustID & " AND Transactions.Void = <FALSE /> AND Transactions.POAReceiptID <> 0 " & _
        "GROUP BY Transactions.POAReceiptID " & _
        "HAVING Sum(" & _
        "CASE WHEN Transactions.TransactionType = 'POA' THEN Transactions.Amount ELSE -(Transactions.Amount) END" & _
        ") > 0"

        cmd.CommandText = SQLCompat(sSearchPOASQL)
        rdr = cmd.ExecuteReader

        While rdr.Read
            drW = dtp.NewRow
            drW("POAReceiptID") = rdr("POAReceiptID") & ""
            drW("Balance") = rdr("Balance") & ""
            dtp.Rows.Add(drW)
        End While
        rdr.Close()

        ' Only debit groups (net negative totals) are kept, excluding refunds and void rows.
        sSQL = "SELECT ReceiptItemID, DocumentID, TransactionType, AccountID, " & _
        "SUM(Amount) AS Total FROM Transactions " & _
        "WHERE ReceiptID = " & iReceiptID & " AND TransactionType <> 'Refund' AND Void = <FALSE /> " & _
        "GROUP BY ReceiptItemID, DocumentID, TransactionType, AccountID " & _
        "HAVING SUM(Amount) < 0"
        cmd.CommandText = SQLCompat(sSQL)
        rdr = cmd.ExecuteReader

        While rdr.Read
            drW = dtD.NewRow
            drW("ReceiptItemID") = rdr("ReceiptItemID")
            drW("DocumentID") = rdr("DocumentID")
            drW("TransactionType") = rdr("TransactionType")
            drW("Total") = rdr("Total")
            drW("AccountID") = rdr("AccountID")
            drW("EntryID") = GetEntryID(Val(drW("ReceiptItemID")))


            dtD.Rows.Add(drW)
        End While
        rdr.Close()

        ' Each debit is paid from the POA balances in the order the first query returned them.
        For Each rowD In dtD.Rows
            dAmount = Math.Abs(Val(rowD("Total") & ""))

            If dAmount > 0 Then
                sTransType = rowD("TransactionType")
                iAccountID = Val(rowD("AccountID"))

                ' These locals have no initializers, so VB keeps their values across passes of the
                ' For Each. The cursor and any remaining balance therefore carry from one debit to
                ' the next instead of restarting at the first POA.
                Dim iCurBalance As Integer
                Dim dCurBalance As Decimal
                Dim drP As DataRow
                Do
                    ' Moves to the next POA row on the first pass or once the current balance is
                    ' used up. When the rows run out, the rest of the debit stays unpaid.
                    If iCurBalance = 0 Or dCurBalance = 0 Then
                        iCurBalance += 1
                        If iCurBalance <= dtp.Rows.Count Then
                            drP = dtp.Rows(iCurBalance - 1)
                            dCurBalance = CDbl(drP("Balance"))
                        Else
                            'out of poa's with balances
                            Exit Do
                        End If
                    End If
                    ' With balances 100 and 80 and a debit of 150, the first pass writes 100 and
                    ' leaves 50 owing. The next pass moves to the 80 balance, writes 50 here, and
                    ' leaves 30 for the following debit.
                    If dCurBalance >= dAmount Then
                        sSQL = "INSERT INTO Transactions ([ReceiptID], [ReceiptItemID], [AccountID], [Amount], [DocumentID], [TransactionType], [PaymentType], [RefTransID], [POAReceiptID],[ReceiptVoid], CreatedDateStamp) VALUES (" & _
                        iReceiptID & ", " & _
                        "" & Val(rowD("ReceiptItemID") & "") & ", " & _
                        "" & iAccountID & ", " & _
                        "" & dAmount & ", " & _
                        "" & rowD("DocumentID") & ", " & _
                        "?, " & _
                        "'" & "On Account" & "', " & _
                        "" & "0, " & _
                        "" & "" & drP("POAReceiptID") & ", " & _
                        "" & "0, " & _
                        "?)"
                        cmd.CommandText = sSQL
                        ' OleDb binds "?" by position, so the parameters fill TransactionType and then CreatedDateStamp.
                        ' Clearing drops the previous row's values.
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@TransactionType", sTransType)
                        cmd.Parameters.Add("@CreatedDateStamp", OleDb.OleDbType.Date).Value = Now
                        cmd.ExecuteNonQuery()
                        dCurBalance -= dAmount
                        dAmount = 0
                        Exit Do
                    ElseIf dCurBalance > 0 Then
                        sSQL = "INSERT INTO Transactions ([ReceiptID], [ReceiptItemID], [AccountID], [Amount], [DocumentID], [TransactionType], [PaymentType], [RefTransID], [POAReceiptID], CreatedDateStamp) VALUES (" & _
                        iReceiptID & ", " & _
                        "" & Val(rowD("ReceiptItemID") & "") & ", " & _
                        "" & iAccountID & ", " & _
                        "" & dCurBalance & ", " & _
                        "" & rowD("DocumentID") & ", " & _
                        "?, " & _
                        "'" & "On Account" & "', " & _
                        "" & "0, " & _
                        "" & "" & drP("POAReceiptID") & ", " & _
                        "?)"
                        cmd.CommandText = sSQL
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@TransactionType", sTransType)
                        cmd.Parameters.Add("@CreatedDateStamp", OleDb.OleDbType.Date).Value = Now
                        cmd.ExecuteNonQuery()
                        dAmount -= dCurBalance
                        dCurBalance = 0
                    End If
                Loop
            End If
        Next
    End Sub

    ''' <summary>
    ''' ProcessReceipt decides whether the form closes. On a False result the form stays open.
    ''' </summary>
    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        If ProcessReceipt() Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Returns the Value of the first matching row in table order, or an empty string when none
    ''' matches.
    ''' </summary>
    Function GetInternalInputValue(sType As String, iEntryID As Integer) As String
        Dim drCheck As DataRow
        Dim sResult As String = ""
        For Each drCheck In dtInputs.Rows
            ' Deleted rows are skipped because reading their fields raises an exception.
            If drCheck.RowState <> DataRowState.Deleted Then
                Dim sInternalType As String = drCheck("InternalType") & ""
                If sInternalType = sType And drCheck("EntryID") = iEntryID Then
                    sResult = drCheck("Value") & ""
                    Exit For
                End If
            End If
        Next
        Return sResult
    End Function
    ''' <summary>
    ''' Like GetInternalInputValue, but collects every matching Value in table order and returns an
    ''' empty list when none match.
    ''' </summary>
    Function GetInternalInputValues(sType As String, iEntryID As Integer) As List(Of String)
        Dim drCheck As DataRow
        Dim result As New List(Of String)
        For Each drCheck In dtInputs.Rows
            If drCheck.RowState <> DataRowState.Deleted Then
                Dim sInternalType As String = drCheck("InternalType") & ""
                If sInternalType = sType And drCheck("EntryID") = iEntryID Then
                    result.Add(drCheck("Value") & "")
                End If
            End If
        Next
        Return result
    End Function
End Class
End Namespace
