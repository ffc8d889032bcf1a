' Builds printable receipts by loading one receipt's data from the database and binding it to a
' layout with a main area and two repeating subsections. Print and CreatePrintDocument both call
' LoadData first, then turn its DataSet into three LayoutDataTables through the Get…DataSource
' methods. They store those tables in fields before handing control to the base class, whose
' DataBinding event this class answers with the matching table for each section. LoadData also
' sets the POA flag that later steps read, so it must run before the data sources are built.
' OpenV1 converts a layout saved in an older receipt layout format into this one.
Option Explicit On
Imports BrateNo.Common.POCO

Namespace BrateNo.CustomLayouts


Public Class ReceiptLayout
    Inherits CustomLayoutBase

    ''' <summary>
    ''' Single-row table of receipt, office and total tokens, returned by the DataBinding handler
    ''' for the main (unnamed) section; set on every Print or CreatePrintDocument call.
    ''' </summary>
    Private _receiptTable As LayoutDataTable
    ''' <summary>
    ''' One LayoutDataRow per line item, bound to the "Details" subsection.
    ''' </summary>
    Private _itemsTable As LayoutDataTable
    ''' <summary>
    ''' One LayoutDataRow per grouped payment, bound to the "Payments" subsection.
    ''' </summary>
    Private _paymentsTable As LayoutDataTable
    ''' <summary>
    ''' Set as a side effect of LoadData and read again by GetItemsDataSource, so it describes
    ''' whichever receipt was loaded last.
    ''' </summary>
    Private _isPOA As Boolean

    Public Overrides ReadOnly Property CanPrintAndPreview() As Boolean
        Get
            Return True
        End Get
    End Property

    Public Overrides ReadOnly Property FileExtension() As String
        Get
            Return ".dpr"
        End Get
    End Property

    Public Overrides ReadOnly Property LayoutTypeName() As String
        Get
            Return "Receipt"
        End Get
    End Property

    Public Overrides ReadOnly Property ResourceDirectoryName() As String
        Get
            Return "Receipts"
        End Get
    End Property

    Public Sub New()
        'set up the two subsections
        Dim details As CustomLayoutSubSection
        ' Details is added first and Payments second, and OpenV1 depends on that order because it
        ' addresses them as SubSections(0) and SubSections(1).
        details = New CustomLayoutSubSection
        details.Name = "Details"
        details.Top = 50
        SubSections.Add(details)

        Dim payments As CustomLayoutSubSection
        payments = New CustomLayoutSubSection
        payments.Name = "Payments"
        payments.Top = 150
        SubSections.Add(payments)

        'set some default properties
        Me.Width = 300
        Me.Height = 1200
        Me.DisplayName = "New Receipt"
    End Sub

    ''' <summary>
    ''' The three fields are filled before MyBase.Print because the base class raises DataBinding
    ''' while printing, and the handler only hands back what is already stored.
    ''' </summary>
    Public Overloads Sub Print(ByVal receiptID As Integer, ByVal preview As Boolean)
        'load receipt data
        Dim data As DataSet
        Dim pd As New PrinterDefinition

        data = LoadData(receiptID)

        _receiptTable = GetReceiptDataSource(data)
        _itemsTable = GetItemsDataSource(data)
        _paymentsTable = GetPaymentsDataSource(data)

        ' The printer comes from a per-workstation option value that PrinterDefinition parses, so
        ' different stations can send receipts to different printers.
        pd.SetValue(AppOptions.GetOptionByWorkstation("receipt_printer"))

        MyBase.Print("MelriBex Receipt", preview, pd.PrinterName)
    End Sub

    ''' <summary>
    ''' Follows the same load-and-bind sequence as Print but returns the rendered document as a
    ''' stream instead of sending it to a printer.
    ''' </summary>
    Public Overloads Function CreatePrintDocument(ByVal receiptId As Integer) As IO.Stream

        'load receipt data
        Dim data As DataSet
        data = LoadData(receiptId)

        _receiptTable = GetReceiptDataSource(data)
        _itemsTable = GetItemsDataSource(data)
        _paymentsTable = GetPaymentsDataSource(data)

        Return MyBase.CreatePrintDocument("MelriBex Receipt")
    End Function

    ''' <summary>
    ''' An empty section name means the layout's main body, which receives the single receipt row.
    ''' Any other name leaves the ByRef argument as the caller passed it.
    ''' </summary>
    Private Sub ReceiptLayoutNew_DataBinding(ByVal sectionName As String, ByRef data As LayoutDataTable) Handles MyBase.DataBinding
        Select Case sectionName
            Case ""
                data = _receiptTable
            Case "Details"
                data = _itemsTable
            Case "Payments"
                data = _paymentsTable
        End Select
    End Sub

    ''' <summary>
    ''' Returns False if opening or copying throws; properties and items copied before the exception
    ''' stay on this layout.
    ''' </summary>
    Public Function OpenV1(ByVal filename As String) As Boolean

        Dim oldLayout As New BrateNo.ReceiptLayout

        'try to open the layout file
        Try
            oldLayout.Open(filename)

            'at this point, we've successfully opened the file, so convert it to V1

            ' copy over all properties
            Me.DisplayName = oldLayout.DisplayName
            ' Size and margins carry over one to one, so items keep their positions relative to
            ' the page.
            Me.Height = oldLayout.Height
            Me.Width = oldLayout.Width
            Me.LeftMargin = oldLayout.LeftMargin
            Me.TopMargin = oldLayout.TopMargin

            ' Copy over all section properties
            Me.SubSections(0).Top = oldLayout.DetailSection.Top
            Me.SubSections(1).Top = oldLayout.PaymentSection.Top

            ' Copy over all the section items
            Dim oldItem As ReceiptLayoutItem
            Dim newItem As CustomLayoutItem
            For Each oldItem In oldLayout.DetailSection.Items
                newItem = ConvertOldReceiptItem(oldItem)
                Me.SubSections(0).Items.Add(newItem)
            Next

            For Each oldItem In oldLayout.PaymentSection.Items
                newItem = ConvertOldReceiptItem(oldItem)
                Me.SubSections(1).Items.Add(newItem)
            Next

            'copy of all the layout items
            Dim oldLayoutItem As ReceiptLayoutItem
            Dim newLayoutItem As CustomLayoutItem
            ' Items outside both sections in the old layout become top-level layout items here.
            For Each oldLayoutItem In oldLayout.ReceiptItems
                newLayoutItem = ConvertOldReceiptItem(oldLayoutItem)
                Me.LayoutItems.Add(newLayoutItem)
            Next

            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Only font, alignment, ID, location, size, text and value carry over; every other property of
    ''' the new item keeps its default.
    ''' </summary>
    Public Function ConvertOldReceiptItem(ByVal item As ReceiptLayoutItem) As CustomLayoutItem
        Dim newItem As New CustomLayoutItem

        newItem.Font = item.Font
        newItem.HAlignment = item.HAlignment
        newItem.ID = item.ID
        newItem.Location = item.Location
        newItem.Size = item.Size
        newItem.Text = item.Text
        newItem.Value = item.Value
        Return newItem

    End Function

    ''' <summary>
    ''' Returns a DataSet with four tables named Receipt, Items, PaymentSummary and Payments, which
    ''' the Get…DataSource methods look up by name. It opens a single connection and reuses one
    ''' command for every query. The Finally block closes and disposes them even when a query fails,
    ''' and the exception still propagates.
    ''' </summary>
    Private Function LoadData(ByVal receiptID As Integer) As DataSet
        Dim cn As New OleDb.OleDbConnection
        Dim cm As New OleDb.OleDbCommand
        Dim da As New OleDb.OleDbDataAdapter
        Dim ds As New DataSet
        Dim sql As String

        Try
        cn.ConnectionString = DBConStr
        cn.Open()
        cm.Connection = cn

        'check if the receipt is a POA
        sql = "SELECT Type FROM Receipts WHERE ReceiptID = " & receiptID
        cm.CommandText = sql

        ' Concatenating with "" turns a null or missing scalar into an empty string, so a receipt
        ' ID that matches no row is treated as not POA.
        If cm.ExecuteScalar & "" = "POA" Then
            _isPOA = True
        Else
            _isPOA = False
        End If

        'load the basic receipt data
        sql = _
            "SELECT " & _
                "Receipts.ReceiptNumber, " & _
                "Receipts.CustomerID, " & _
                "Receipts.CustomerName, " & _
                "Receipts.CustomerAdd1, " & _
                "Receipts.CustomerAdd2, " & _
                "Receipts.CustomerCity, " & _
                "Receipts.CustomerState, " & _
                "Receipts.CustomerZip, " & _
                "Receipts.Printed, " & _
                "Receipts.ReceiptDateTime, " & _
                "Users.FullName AS FullName, " & _
                "Users.UserName, " & _
                "CashDrawers.Name AS CashDrawer, " & _
                "Receipts.Void, " & _
                "Receipts.ReturnName, " & _
                "Receipts.ReturnAdd1, " & _
                "Receipts.ReturnAdd2, " & _
                "Receipts.ReturnCity, " & _
                "Receipts.ReturnState, " & _
                "Receipts.ReturnZip, " & _
                "Receipts.Memo " & _
            "FROM (Receipts LEFT JOIN Users ON Receipts.UserID = Users.UserID) LEFT JOIN CashDrawers ON Receipts.CashDrawerID = CashDrawers.CashDrawerID " & _
            "WHERE ReceiptID = " & receiptID
        ' LEFT JOINs keep the receipt row even when its user or cash drawer row is missing; those
        ' columns are then null and become empty strings later.
        cm.CommandText = sql
        da.SelectCommand = cm

        Dim dt As New DataTable
        dt.TableName = "Receipt"
        da.Fill(dt)
        ds.Tables.Add(dt)

        'load the line items
        If _isPOA Then
            sql = _
                            "SELECT " & _
                                            "ReceiptItems.ReceiptItemID, " & _
                                            "ReceiptItems.DocID, " & _
                                            "ReceiptItems.Description, " & _
                                            "ReceiptItems.ChargeTotal, " & _
                                            "Documents.DocNumber, " & _
                                            "Instruments.Name AS Instrument, " & _
                                            "Instruments.Code AS InstCode, " & _
                                            "ReceiptInputs.Value AS Pages, " & _
                                            "Grantors.PartyName AS Grantor, " & _
                                            "Grantees.PartyName AS Grantee, " & _
                                            "AssessorNumbers.AssessorNumber, " & _
                                            "DocInstruments.Book, " & _
                                            "DocInstruments.Page, " & _
                                            "DocInstruments.VolCert, " & _
                                            "Receipts.ReceiptNumber " & _
                            "FROM (((((ReceiptItems LEFT JOIN Documents ON ReceiptItems.DocID = Documents.DocID) LEFT JOIN ReceiptInputs ON ReceiptItems.ReceiptItemID = ReceiptInputs.ReceiptItemID AND FeeInputID = 1) LEFT JOIN Receipts ON ReceiptItems.ReceiptID = Receipts.ReceiptID LEFT JOIN DocInstruments ON Documents.DocID = DocInstruments.DocID) LEFT JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID) LEFT JOIN Parties AS Grantors ON ReceiptItems.DocID = Grantors.DocID AND Grantors.PartyType = 1 AND Grantors.SortOrder = 1) LEFT JOIN Parties AS Grantees ON ReceiptItems.DocID = Grantees.DocID AND Grantees.PartyType = 2 AND Grantees.SortOrder = 1 LEFT JOIN AssessorNumbers ON ReceiptItems.DocID = AssessorNumbers.DocID AND AssessorNumbers.FromReceipt = 1 " & _
                            "WHERE ReceiptItems.ReceiptItemID IN (SELECT DISTINCT ReceiptItemID FROM Transactions WHERE ReceiptID = " & receiptID & " AND PaymentType = 'On Account')"
        Else
            sql = _
                            "SELECT " & _
                                            "ReceiptItems.ReceiptItemID, " & _
                                            "ReceiptItems.DocID, " & _
                                            "ReceiptItems.Description, " & _
                                            "ReceiptItems.ChargeTotal, " & _
                                            "Documents.DocNumber, " & _
                                            "Instruments.Name AS Instrument, " & _
                                            "Instruments.Code AS InstCode, " & _
                                            "ReceiptInputs.Value AS Pages, " & _
                                            "Grantors.PartyName AS Grantor, " & _
                                            "Grantees.PartyName AS Grantee, " & _
                                            "AssessorNumbers.AssessorNumber, " & _
                                            "DocInstruments.Book, " & _
                                            "DocInstruments.Page, " & _
                                            "DocInstruments.VolCert, " & _
                                            "Receipts.ReceiptNumber " & _
                            "FROM (((((ReceiptItems LEFT JOIN Documents ON ReceiptItems.DocID = Documents.DocID) LEFT JOIN ReceiptInputs ON ReceiptItems.ReceiptItemID = ReceiptInputs.ReceiptItemID AND FeeInputID = 1) LEFT JOIN Receipts ON ReceiptItems.ReceiptID = Receipts.ReceiptID LEFT JOIN DocInstruments ON Documents.DocID = DocInstruments.DocID) LEFT JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID) LEFT JOIN Parties AS Grantors ON ReceiptItems.DocID = Grantors.DocID AND Grantors.PartyType = 1 AND Grantors.SortOrder = 1) LEFT JOIN Parties AS Grantees ON ReceiptItems.DocID = Grantees.DocID AND Grantees.PartyType = 2 AND Grantees.SortOrder = 1 LEFT JOIN AssessorNumbers ON ReceiptItems.DocID = AssessorNumbers.DocID AND AssessorNumbers.FromReceipt = 1 " & _
                            "WHERE ReceiptItems.ReceiptID = " & receiptID
        End If
        cm.CommandText = sql
        da.SelectCommand = cm

        dt = New DataTable
        dt.TableName = "Items"
        da.Fill(dt)

        'add the Paid column that holds the amount paid on each item for a POA
        dt.Columns.Add("Paid")
        If _isPOA Then
            For Each dr As DataRow In dt.Rows
                sql = "SELECT SUM(Amount) AS Paid FROM Transactions WHERE ReceiptID = " & receiptID & " " & _
                   "AND ReceiptItemID = " & dr("ReceiptItemID")
                cm.CommandText = sql
                dr("Paid") = Val(cm.ExecuteScalar & "")
            Next
        End If

        ' Items with associated fees are split into several lines. The original row's ChargeTotal
        ' drops by the sum of its fees, and one row per fee follows it. For example, a 25.00 item
        ' with fees of 3.00 and 2.00 prints as 20.00, then 3.00, then 2.00.
        Dim rs As New Services.ReceiptService(SqlConnectionString)

        Dim feesToReceiptItemsList As List(Of FeeItemAsReceiptItem) = rs.GetFeeItemsToBeViewedAsReceiptLineItems(receiptID)

        If feesToReceiptItemsList.Any() Then
            ' Clone copies only the schema, so the new table is rebuilt row by row, keeping each
            ' item directly followed by its fee rows.
            Dim dtClone = dt.Clone()
            dtClone.TableName = "Items"

            For Each row As DataRow In dt.Rows
                Dim itemId As Integer = CInt(row("ReceiptItemID"))

                ' An item with no matching fees gets an empty list, so its total is reduced by
                ' zero and it is imported unchanged.
                Dim fees = feesToReceiptItemsList.Where(Function(item) item.ReceiptItemId = itemId).ToList()

                If Not fees Is Nothing Then
                    'Make the original row show the total lower fees
                    'these fees use to make up this total amount
                    row("ChargeTotal") = CDbl(row("ChargeTotal")) - Convert.ToDouble(fees.Sum(Function(item) item.Fees))

                    dtClone.ImportRow(row)

                    For Each feeItem As FeeItemAsReceiptItem In fees
                        ' Fee rows set only Description, ChargeTotal and Pages. Their
                        ' ReceiptItemID and DocID stay null, which GetItemsDataSource reads
                        ' through Val as 0, so they take the description branch.
                        Dim newRow = dtClone.NewRow()
                        newRow("Description") = feeItem.ItemName
                        newRow("ChargeTotal") = feeItem.Fees
                        ' An empty string rather than null keeps the Pages value consistent, and
                        ' Val turns it into 0 when the items data source is built.
                        newRow("Pages") = String.Empty

                        dtClone.Rows.Add(newRow)
                    Next
                Else
                    dtClone.ImportRow(row)
                End If
            Next


            ds.Tables.Add(dtClone)
        Else
            ds.Tables.Add(dt)
        End If

        'load the totals
        If _isPOA Then
            sql = _
                "SELECT " & _
                    "SUM(CASE WHEN TransactionType <> 'POA' THEN Amount END) AS Fees, " & _
                    "SUM(CASE WHEN TransactionType = 'POA' THEN Amount END) AS Received, " & _
                    "'0' AS Change " & _
                "FROM Transactions " & _
                "WHERE ReceiptID = " & receiptID & " AND Void = 0"
        Else
            ' Charge amounts are negated to give positive fees, and received excludes charges and
            ' refunds. Voided transactions are left out of every total.
            sql = _
                "SELECT " & _
                    "SUM(CASE WHEN PaymentType = 'Charge' THEN -Amount END) AS Fees, " & _
                    "SUM(CASE WHEN PaymentType <> 'Charge' AND TransactionType <> 'Refund' THEN Amount END) AS Received, " & _
                    "SUM(CASE WHEN TransactionType = 'Change' THEN Amount END) AS Change " & _
                "FROM Transactions " & _
                "WHERE ReceiptID = " & receiptID & " AND Void = 0"
        End If
        cm.CommandText = sql
        da.SelectCommand = cm

        dt = New DataTable
        dt.TableName = "PaymentSummary"
        da.Fill(dt)
        ds.Tables.Add(dt)

        'load the payments information
        If _isPOA Then
            sql = _
                "SELECT PaymentType, PaymentReference, SUM(Amount) AS Amount " & _
                "FROM Transactions " & _
                "WHERE ReceiptID = " & receiptID & " " & _
                "AND TransactionType = 'POA' " & _
                "AND Void = 0 " & _
                "GROUP BY PaymentType, PaymentReference"
        Else
            ' Refund rows are prefixed with "Refund: " before grouping, so refunds and ordinary
            ' payments of the same type stay separate. The outer ORDER BY gives them 99 and
            ' everything else 1, which puts refunds last.
            sql = _
                "SELECT PaymentType, PaymentReference, SUM(Amount) AS Amount FROM (" & _
                "SELECT " & _
                    "CASE WHEN TransactionType = 'Refund' " & _
                        "THEN 'Refund: ' ELSE '' END + PaymentType AS PaymentType, PaymentReference, Amount " & _
                "FROM Transactions " & _
                "WHERE receiptID = " & receiptID & " " & _
                "AND PaymentType <> 'Charge' " & _
                "AND Void = 0" & _
                ") AS Payments " & _
                "GROUP BY PaymentType, PaymentReference " & _
                "ORDER BY CASE WHEN PaymentType LIKE 'Refund: %' THEN 99 ELSE 1 END "
        End If
        cm.CommandText = sql
        da.SelectCommand = cm

        dt = New DataTable
        dt.TableName = "Payments"
        da.Fill(dt)
        ds.Tables.Add(dt)

        Finally
        da.Dispose()
        cm.Dispose()
        cn.Close()
        cn.Dispose()
        End Try

        Return ds
    End Function

    ''' <summary>
    ''' Builds one row of bracketed tokens. Receipt-specific tokens are added only when exactly one
    ''' Receipt row exists, while office details and totals are always added, so a missing receipt
    ''' still yields a row with those.
    ''' </summary>
    Public Function GetReceiptDataSource(ByVal ds As DataSet) As LayoutDataTable
        Dim balance As Decimal

        Dim dt As LayoutDataTable
        Dim dr As LayoutDataRow

        Dim dataRow As DataRow
        Dim date_order As String
        Dim custID As Integer

        dt = New LayoutDataTable
        dr = New LayoutDataRow

        If ds.Tables("Receipt").Rows.Count = 1 Then
            'get the details about the receipt
            dataRow = ds.Tables("Receipt").Rows(0)

            ' The date stays a string so IsDate can check it before parsing. The balance falls
            ' back to 0 when there is no customer ID or no parseable date.
            date_order = dataRow("ReceiptDateTime") & ""
            custID = Val(dataRow("CustomerID") & "")

            'get the customer balance as of today
            If custID <> 0 And IsDate(date_order) Then
                balance = GetCustomerBalance(custID, Date.Parse(date_order))
            Else
                balance = 0
            End If

            'add dataRow to the returned dataTable
            dr.Add("[recnum]", dataRow("ReceiptNumber"))
            dr.Add("[recdate]", date_order)
            dr.Add("[customer]", dataRow("CustomerName") & "")
            dr.Add("[cust_add1]", dataRow("CustomerAdd1") & "")
            dr.Add("[cust_add2]", dataRow("CustomerAdd2") & "")
            dr.Add("[cust_city]", dataRow("CustomerCity") & "")
            dr.Add("[cust_state]", dataRow("CustomerState") & "")
            dr.Add("[cust_zip]", dataRow("CustomerZip") & "")
            dr.Add("[user]", dataRow("UserName") & "")
            dr.Add("[user_full]", dataRow("FullName") & "")
            dr.Add("[user_initials]", GetInitials(dataRow("FullName") & ""))
            dr.Add("[drawer]", dataRow("CashDrawer") & "")
            dr.Add("[return_name]", dataRow("ReturnName") & "")
            dr.Add("[return_add1]", dataRow("ReturnAdd1") & "")
            dr.Add("[return_add2]", dataRow("ReturnAdd2") & "")
            dr.Add("[return_city]", dataRow("ReturnCity") & "")
            dr.Add("[return_state]", dataRow("ReturnState") & "")
            dr.Add("[return_zip]", dataRow("ReturnZip") & "")
            dr.Add("[memo]", dataRow("Memo") & "")

            ' Convert.ToBoolean throws if Void is null, so this step expects a value in that
            ' column.
            If Convert.ToBoolean(dataRow("Void")) Then
                dr.Add("[void]", "Voided")
            Else
                dr.Add("[void]", "")
            End If

            ' Both [now] and the reprint stamp use the current clock at print time, not the
            ' receipt's own time.
            dr.Add("[now]", Now.ToShortDateString & " " & Now.ToShortTimeString)

            ' The Boolean column concatenates to the text "True" when set, so a receipt already
            ' flagged as printed gets a reprint line.
            If (dataRow("Printed") & "") = "True" Then
                dr.Add("[reprint]", "Reprint: " & Now.ToShortDateString & " " & Now.ToShortTimeString)
            Else
                dr.Add("[reprint]", "")
            End If
        End If

        'add the office information
        dr.Add("[county]", AppOptions.GetOption("county_name"))
        dr.Add("[county_seat]", AppOptions.GetOption("county_seat"))
        dr.Add("[clerk]", AppOptions.GetOption("clerk_name"))
        dr.Add("[office]", AppOptions.GetOption("office_name"))
        dr.Add("[office_add1]", AppOptions.GetOption("office_add1"))
        dr.Add("[office_add2]", AppOptions.GetOption("office_add2"))
        dr.Add("[office_city]", AppOptions.GetOption("office_city"))
        dr.Add("[office_state]", AppOptions.GetOption("office_state"))
        dr.Add("[office_zip]", AppOptions.GetOption("office_zip"))

        'add in the totals
        dataRow = ds.Tables("PaymentSummary").Rows(0)
        dr.Add("[fees]", Format(Val(dataRow("Fees") & ""), "Currency"))
        dr.Add("[received]", Format(Val(dataRow("Received") & ""), "Currency"))
        dr.Add("[charged]", Format(Val(dataRow("Fees") & "") - Val(dataRow("Received") & ""), "Currency"))
        dr.Add("[change]", Format(Val(dataRow("Change") & ""), "Currency"))
        dr.Add("[balance]", Format(balance, "Currency"))

        dt.Add(dr)
        Return dt
    End Function

    ''' <summary>
    ''' Builds one row per Items row. The item's fee input tokens come first, then the fixed tokens.
    ''' </summary>
    Public Function GetItemsDataSource(ByVal ds As DataSet) As LayoutDataTable
        Dim dt As New LayoutDataTable

        For Each dataRow As DataRow In ds.Tables("Items").Rows
            Dim dr As New LayoutDataRow

            ' Opens a separate database connection for every item, including fee rows, whose ID
            ' reads as 0.
            Dim feeInputs As Collection = GetFeeInputs(Val(dataRow("ReceiptItemID") & ""))

            For Each nvp As NameValuePair In feeInputs
                dr.Add(nvp.Name, nvp.Value)
            Next

            ' Rows tied to a document show the instrument name and a "Doc #" number. Rows without
            ' one fall back to their description in both [desc] and [docnum_alternate].
            If Val(dataRow("DocID") & "") > 0 Then
                dr.Add("[desc]", dataRow("Instrument") & "")
                dr.Add("[docnum_prefixed]", "Doc #" & dataRow("DocNumber") & "")
                dr.Add("[docnum_alternate]", "Doc #" & dataRow("DocNumber") & "")
            Else
                dr.Add("[desc]", dataRow("Description") & "")
                dr.Add("[docnum_prefixed]", "")
                dr.Add("[docnum_alternate]", dataRow("Description") & "")
            End If

            dr.Add("[instcode]", dataRow("InstCode") & "")
            ' Convert.ToDecimal needs a non-null ChargeTotal; fee rows and item rows both set it.
            dr.Add("[amount]", Format(Convert.ToDecimal(dataRow("ChargeTotal")), "Currency"))
            dr.Add("[docnum]", dataRow("DocNumber") & "")
            ' Val gives a number, so an empty or null page count shows as 0.
            dr.Add("[pages]", Val(dataRow("Pages") & ""))
            dr.Add("[grantor]", dataRow("Grantor") & "")
            dr.Add("[grantee]", dataRow("Grantee") & "")
            dr.Add("[assessor]", dataRow("AssessorNumber") & "")
            dr.Add("[book]", dataRow("Book") & "")
            dr.Add("[page]", dataRow("Page") & "")
            dr.Add("[VolCert]", dataRow("volcert") & "")
            dr.Add("[receiptnum_detail]", dataRow("ReceiptNumber") & "")

            ' [paid] exists only on POA receipts, so a layout using it shows nothing for ordinary
            ' receipts.
            If _isPOA Then
                dr.Add("[paid]", Format(Val(dataRow("Paid") & ""), "Currency"))
            End If

            dt.Add(dr)
        Next

        Return dt
    End Function

    ''' <summary>
    ''' One row per grouped payment; the refund-last order from LoadData is kept because rows are
    ''' copied in sequence.
    ''' </summary>
    Public Function GetPaymentsDataSource(ByVal ds As DataSet) As LayoutDataTable
        Dim dt As New LayoutDataTable

        For Each dataRow As DataRow In ds.Tables("Payments").Rows
            Dim dr As New LayoutDataRow
            dr.Add("[paytype]", dataRow("PaymentType") & "")
            dr.Add("[payref]", dataRow("PaymentReference") & "")
            dr.Add("[amount]", Format(Convert.ToDecimal(dataRow("Amount")), "Currency"))
            dt.Add(dr)
        Next

        Return dt
    End Function

    ''' <summary>
    ''' The LEFT JOIN starts from FeeInputs, so every defined fee input is returned in SortOrder,
    ''' whether or not this item has a value for it. Missing values become empty strings.
    ''' </summary>
    Friend Function GetFeeInputs(ByVal receiptItemID As Integer) As Collection
        Dim cn As New OleDb.OleDbConnection
        Dim cm As New OleDb.OleDbCommand
        Dim rd As OleDb.OleDbDataReader
        Dim sql As String
        Dim coll As New Collection
        Dim nvp As NameValuePair
        Dim code As String
        Dim value As String
        Dim [type] As String

        Try
        cn.ConnectionString = DBConStr
        cn.Open()
        cm.Connection = cn

        sql = _
            "SELECT FeeInputs.Name, FeeInputs.Code, FeeInputs.Type, ReceiptInputs.Value " & _
            "FROM FeeInputs LEFT JOIN ReceiptInputs ON FeeInputs.FeeInputID = ReceiptInputs.FeeInputID AND ReceiptInputs.ReceiptItemID = " & receiptItemID & " " & _
            "ORDER BY FeeInputs.SortOrder"
        cm.CommandText = sql

        rd = cm.ExecuteReader
        While rd.Read
            code = rd("Code") & ""
            value = rd("Value") & ""
            [type] = rd("Type") & ""

            'replace the open bracket on a layout with in: as the first parameter will add irl:
            code = code.Replace("[", "[in:")

            'check for special processing
            Select Case [type]
                Case "b"

            End Select

            ' The collection keeps the SortOrder sequence, which is the order GetItemsDataSource
            ' adds the tokens.
            nvp = New NameValuePair(code, value)
            coll.Add(nvp)
        End While

        Finally
        If rd IsNot Nothing Then rd.Close()
        cm.Dispose()
        cn.Close()
        cn.Dispose()
        End Try

        Return coll
    End Function

End Class
End Namespace
