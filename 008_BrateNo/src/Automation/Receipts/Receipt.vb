Namespace BrateNo.Automation.Receipts
''' <summary>
''' A receipt built in code (documents receipted from the document form, packages): its customer
''' and return-to, items with their fees, payments and refunds, saved in one go by Save.
''' </summary>
Public Class Receipt
    Private ReadOnly _Items As New List(Of ReceiptItem)
    Private ReadOnly _Payments As New List(Of Payment)
    Private ReadOnly _Refunds As New List(Of Refund)
    Private ReadOnly _Customer As New Customer
    Private ReadOnly _ReturnTo As New Customer

    Public Property ReceiptID As Integer
    Public Property ReceiptNumber As String
    Public Property CreationSource As String
    Public Property DepartmentID As Integer
    Public Property CashDrawerID As Integer
    Public Property ReceiptDateTime As Date
    Public Property Memo As String
    Public Property AllowLabelPrinting As Boolean
    ''' <summary>
    ''' The payment dialog leaves "same as customer" unticked when set, even where the names match.
    ''' </summary>
    Public Property OverrideSameAsCustomer As Boolean

    Public ReadOnly Property Customer As Customer
        Get
            Return _Customer
        End Get
    End Property

    Public ReadOnly Property ReturnTo As Customer
        Get
            Return _ReturnTo
        End Get
    End Property

    Public ReadOnly Property Items As List(Of ReceiptItem)
        Get
            Return _Items
        End Get
    End Property

    Public ReadOnly Property Payments As List(Of Payment)
        Get
            Return _Payments
        End Get
    End Property

    Public ReadOnly Property Refunds As List(Of Refund)
        Get
            Return _Refunds
        End Get
    End Property

    ''' <summary>
    ''' Adds an item for a document of the instrument. A documentID of -1 makes a new document when
    ''' the receipt is saved; a sortOrder of -1 places the item after the others.
    ''' </summary>
    Public Function NewItem(ByVal departmentID As Integer, ByVal instrumentID As Integer, ByVal pages As Integer, ByVal documentID As Integer, ByVal sortOrder As Integer) As ReceiptItem
        Dim item As New ReceiptItem(departmentID, instrumentID, pages, documentID, If(sortOrder < 0, _Items.Count + 1, sortOrder), CreationSource)
        _Items.Add(item)
        Return item
    End Function

    ''' <summary>
    ''' Saves the receipt under the next receipt number: the header, each item's new document, the
    ''' item with its fees as charges (stored negative, PaymentType 'Charge'), the payments and the
    ''' refunds. A receipt from eRecording is marked eRecorded. Nothing is kept when a step fails.
    ''' </summary>
    Public Function Save(ByVal source As ReceiptSources) As ReceiptStatus.ReceiptCreatedStatusEnum
        Dim number As Integer = Val(AppOptions.GetOption("next_receipt_number") & "")
        If number = 0 Then number = 1

        Using db As New ServerDataDC
            db.Connection.Open()
            db.Transaction = db.Connection.BeginTransaction()
            Try
                Dim header As New BrateNo.Receipt With {
                    .CashDrawerID = CashDrawerID, .UserID = CurrentUser.UserID, .ReceiptNumber = number.ToString, .Type = "Receipt",
                    .ReceiptDateTime = ReceiptDateTime, .CustomerID = _Customer.ID, .CustomerName = _Customer.Name, .CustomerAdd1 = _Customer.Address1,
                    .CustomerAdd2 = _Customer.Address2, .CustomerCity = _Customer.City, .CustomerState = _Customer.State, .CustomerZip = _Customer.Zip,
                    .CustomerEmail = _Customer.Email, .Memo = Memo, .ReturnName = _ReturnTo.Name, .ReturnAdd1 = _ReturnTo.Address1,
                    .ReturnAdd2 = _ReturnTo.Address2, .ReturnCity = _ReturnTo.City, .ReturnState = _ReturnTo.State, .ReturnZip = _ReturnTo.Zip,
                    .Void = False, .Printed = False, .eRecorded = (source = ReceiptSources.eRecording), .CreateDateTime = Now}
                db.Receipts.InsertOnSubmit(header)
                db.SubmitChanges()

                For Each item In _Items
                    Dim doc = item.Document
                    If doc.DocID <= 0 Then
                        doc.ReceiptID = header.ReceiptID
                        doc.CustomerID = _Customer.ID
                        doc.ReceivedFrom = _Customer.Name
                        doc.ReturnTo = New BrateNo.Automation.Documents.Document.NameAndAddress With {
                            .Name = _ReturnTo.Name, .Address1 = _ReturnTo.Address1, .Address2 = _ReturnTo.Address2,
                            .City = _ReturnTo.City, .State = _ReturnTo.State, .Zip = _ReturnTo.Zip}
                        doc.Save(db)
                    End If

                    Dim row As New BrateNo.ReceiptItem With {.ReceiptID = header.ReceiptID, .DocID = doc.DocID, .InstrumentID = item.InstrumentID,
                        .Description = item.Description, .ChargeTotal = item.Amount, .SortOrder = item.SortOrder, .DepartmentID = item.DepartmentID}
                    db.ReceiptItems.InsertOnSubmit(row)
                    db.SubmitChanges()
                    item.ReceiptItemID = row.ReceiptItemID

                    For Each fee In item.FeeStructure.Items
                        db.Transactions.InsertOnSubmit(New Transaction With {.ReceiptID = header.ReceiptID, .ReceiptItemID = row.ReceiptItemID,
                            .AccountID = fee.AccountID, .FeeItemID = fee.FeeItemID, .Amount = -fee.Total, .DocumentID = doc.DocID,
                            .TransactionType = "Document", .PaymentType = "Charge", .Void = False, .ReceiptVoid = False, .CreatedDateStamp = Now})
                    Next
                Next

                For Each pay In _Payments
                    db.Transactions.InsertOnSubmit(New Transaction With {.ReceiptID = header.ReceiptID, .Amount = pay.Amount, .TransactionType = "Payment",
                        .PaymentType = pay.PaymentType, .PaymentReference = pay.Reference, .Void = False, .ReceiptVoid = False, .CreatedDateStamp = Now})
                Next
                For Each ref In _Refunds
                    db.Transactions.InsertOnSubmit(New Transaction With {.ReceiptID = header.ReceiptID, .Amount = ref.Amount, .TransactionType = "Refund",
                        .PaymentType = ref.RefundType, .PaymentReference = ref.Reference, .Void = False, .ReceiptVoid = False, .CreatedDateStamp = Now})
                Next
                db.SubmitChanges()
                db.Transaction.Commit()

                ReceiptID = header.ReceiptID
                ReceiptNumber = header.ReceiptNumber
            Catch ex As Exception
                db.Transaction.Rollback()
                Return ReceiptStatus.ReceiptCreatedStatusEnum.Failed
            End Try
        End Using

        AppOptions.SetOption("next_receipt_number", (number + 1).ToString, Nothing, Nothing)
        Return ReceiptStatus.ReceiptCreatedStatusEnum.Created
    End Function
End Class
End Namespace
