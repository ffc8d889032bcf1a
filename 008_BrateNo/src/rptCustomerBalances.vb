' Builds and prints a customer balance report on ActiveReports. Callers set bAllCustomers and
' CriteriaString, then call LoadData, which loads the charge or debit customers, stores the
' effective date in sEffDate and binds the table with a computed Balance column. As each detail
' row is formatted, the report looks up that customer's address, balance and last receipt date,
' and shades every second row. HasReceipts and the page header also read sEffDate, so LoadData
' must run before the report is printed.
Namespace BrateNo
Public Class rptCustomerBalances
    ''' <summary>
    ''' Shown unchanged in the page header.
    ''' </summary>
    Public CriteriaString As String
    ''' <summary>
    ''' Must be set before LoadData, which uses it to decide whether to filter by CustomerID; the
    ''' page header also reads it.
    ''' </summary>
    Public bAllCustomers As Boolean
    ''' <summary>
    ''' Set by LoadData and read later by Detail1_Format, HasReceipts and the page header.
    ''' </summary>
    Public sEffDate As Date
    ''' <summary>
    ''' Counts the detail rows formatted so far; its parity picks the row shading.
    ''' </summary>
    Dim mRow As Integer = 0

    Public Sub New()
        MyBase.New()

        'This call is required by the ActiveReports designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' The report's rows: every charge or debit customer when bAllCustomers is set, else the one
    ''' customer, each with its credit limit and its balance at the end of the effective date.
    ''' </summary>
    Public Sub LoadData(ByVal CustomerID As Integer, ByVal EffectiveDate As Date)
        Dim customers As New DataTable
        sEffDate = EffectiveDate
        ' OleDb parameters are positional, so the single ? takes the one value added below,
        ' whatever its name is. The parameter is added only when that placeholder is in the query.
        Using cn As New OleDb.OleDbConnection(DBConStr), da As New OleDb.OleDbDataAdapter("SELECT CustomerID, Name, Phone, [Limit] FROM Customers WHERE (Credit = 1 OR Debit = 1)" &
                                                                                          If(bAllCustomers, "", " AND CustomerID = ?") & " ORDER BY Name", cn)
            If Not bAllCustomers Then da.SelectCommand.Parameters.AddWithValue("@CustomerID", CustomerID)
            da.Fill(customers)
        End Using
        customers.Columns.Add("Balance", GetType(Decimal))
        For Each row As DataRow In customers.Rows
            ' Gives the last second of the effective day. For example, 3/5 10:30 becomes 3/5
            ' 00:00, then 3/6 00:00, then 3/5 23:59:59.
            row("Balance") = GetCustomerBalance(CInt(row("CustomerID")), EffectiveDate.Date.AddDays(1).AddSeconds(-1))
        Next
        Me.DataSource = customers
    End Sub

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        Dim Cnn As New OleDb.OleDbConnection()
        Dim Cmd As New OleDb.OleDbCommand()
        Dim CmdTemp As New OleDb.OleDbCommand()
        Dim da As New OleDb.OleDbDataAdapter()
        Dim dr As OleDb.OleDbDataReader = Nothing
        Dim ds As New DataSet()
        Dim dt As New DataTable()
        Dim csData As New EnumsAndStructs.CustomerInfo
        Dim drTemp As DataRow
        Dim sName As String
        Dim sDate As String
        Dim bRetVal As Boolean

        Cnn.ConnectionString = DBConStr
        Try
        Cnn.Open()
        Cmd.Connection = Cnn
        CmdTemp.Connection = Cnn

        'Customer Info

        sName = "SELECT * FROM Customers WHERE CustomerID = " & CStr(Val(txtCustomerId.Value & ""))
        Cmd.CommandText = sName
        dr = Cmd.ExecuteReader()

        'Collect customer info from database
        If dr.Read() Then
            ' Appending "" turns a DBNull field into an empty string.
            csData.Name = dr("Name") & ""
            csData.Address1 = dr("Address1") & ""
            csData.Address2 = dr("Address2") & ""
            csData.City = dr("City") & ""
            csData.State = dr("State") & ""
            csData.Zip = dr("Zip") & ""
            txtCustomer.Text = FormatAddress(csData)
        End If

        ' Passes sEffDate as stored, with its time of day, while LoadData passes the end of the
        ' day.
        TextBox3.Text = Format(GetCustomerBalance(CInt(txtCustomerId.Value), sEffDate), "Currency")
        ' GetLastTransaction is called only when HasReceipts finds a qualifying receipt.
        bRetVal = HasReceipts(CInt(txtCustomerId.Value))

        'Gets the transaction date and customer balance for the most current transaction
        If bRetVal = True Then
            TextBox2.Text = CStr(GetLastTransaction(CInt(txtCustomerId.Value), sEffDate))
        Else
            TextBox2.Text = ""
            txtBalance.Text = "$0.00"
        End If


        mRow = mRow + 1
        'Shadebox
        If mRow / 2 = Int(mRow / 2) Then
            Me.Detail1.BackColor = Color.FromArgb(220, 220, 220)
        Else
            Me.Detail1.BackColor = Color.White
        End If

        Finally
            ' Runs even when a query throws. The reader is closed before its connection.
            If dr IsNot Nothing Then dr.Close()
            da.Dispose()
            Cmd.Dispose()
            CmdTemp.Dispose()
            Cnn.Close()
            Cnn.Dispose()
        End Try

    End Sub

    Private Sub PageHeader1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.BeforePrint
        Me.lblDate.Text = Now.ToLongDateString & " " & Now.ToShortTimeString

        lblCounty.Text = AppOptions.GetOption("county_name") & " " & AppOptions.GetOption("Office_name")
        If bAllCustomers = True Then
            lblCustomer.Text = "All Customers"
        Else
            lblCustomer.Text = "Selected Customers Only"
        End If
        lblEffDate.Text = "Effective Date: " & sEffDate.ToShortDateString
        Me.lblCriteria.Text = CriteriaString

    End Sub

    Private Sub PageFooter1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.BeforePrint
        ' Joins the current page number and the page count into one text.
        Me.txtPageOf.Text = "Page " & Me.txtPage.Text & " of " & Me.txtPageCount.Text
    End Sub

    '
    'Function to return a date object from the date of the last transaction
    '
    Public Function GetLastTransaction(ByVal CustomerID As Integer, ByVal AsOf As Date) As Date
        Dim Cnn As New OleDb.OleDbConnection()
        Dim Cmd As New OleDb.OleDbCommand()
        Dim ReturnDate As Date
        Dim sDate As Date
        Dim sSQL As String

        Cnn.ConnectionString = DBConStr
        Cnn.Open()
        Cmd.Connection = Cnn

        'If the customer has a receipt, get the last transaction date
        If HasReceipts(CustomerID) = True Then
            'LL-3363 Widen the date range in reports
            sSQL = "SELECT MAX(Receipts.ReceiptDateTime) AS LastTransaction From Receipts INNER JOIN Transactions ON Receipts.ReceiptID = Transactions.ReceiptID WHERE Receipts.CustomerID = " & CustomerID & " AND Transactions.Void = <FALSE /> AND Transactions.PaymentType <> 'On Account' AND Receipts.ReceiptDateTime <= <DT>" & AsOf.Date.AddDays(1).AddSeconds(-1) & "</DT>"
            ' The query text contains markup placeholders, and SQLCompat is applied to it before
            ' it runs.
            Cmd.CommandText = SQLCompat(sSQL)
            ' Appending "" turns the scalar result into a string before CDate converts it.
            sDate = CDate(Cmd.ExecuteScalar() & "")
            ' Turning the date into a short date string and back removes its time of day.
            ReturnDate = CDate(sDate.ToShortDateString)
            'Otherwise Dont
        Else

        End If
        Cmd.Dispose()
        Cnn.Close()
        Return ReturnDate
    End Function

    '
    'Function to check if customer has any receipts
    '
    Public Function HasReceipts(ByVal CustomerID As Integer) As Boolean
        Dim Cnn As New OleDb.OleDbConnection()
        Dim Cmd As New OleDb.OleDbCommand()
        Dim dr As OleDb.OleDbDataReader
        Dim sSQL As String

        Cnn.ConnectionString = DBConStr
        Cnn.Open()
        Cmd.Connection = Cnn

        'LL-3363 Widen the date range in reports
        sSQL = "Select Receipts.ReceiptID from receipts INNER JOIN Transactions ON Receipts.ReceiptID = Transactions.ReceiptID WHERE Receipts.CustomerID = " & CustomerID & " AND Transactions.Void = <FALSE /> AND Transactions.PaymentType <> 'On Account' AND Receipts.ReceiptDateTime <= <DT>" & sEffDate.Date.AddDays(1).AddSeconds(-1) & "</DT>"
        Cmd.CommandText = SQLCompat(sSQL)
        dr = Cmd.ExecuteReader()

        'Reader
        If dr.Read() Then
            HasReceipts = True
        Else
            HasReceipts = False
        End If
        dr.Close()
        Cmd.Dispose()
        Cnn.Close()

    End Function

    ''' <summary>
    ''' Handles ReportStart but does nothing.
    ''' </summary>
    Private Sub rptAccountsReceivable_ReportStart(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.ReportStart

    End Sub
End Class
End Namespace
