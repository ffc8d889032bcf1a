' Plain property-bag classes with no behavior: one holds the fields of a recorded document, one
' holds a single fee line, and one holds a whole receipt with nested lists of items and payments.
' Nothing here computes or validates anything. Every value arrives already set by whatever fills
' the object, so these types only fix the names and types that a designer binds to.
Namespace BrateNo.Common.Reports.DesignerObjects
''' <summary>
''' Every date field is nullable, so an unset date stays Nothing rather than defaulting to
''' DateTime.MinValue. The amount fields are text and are kept exactly as supplied.
''' </summary>
Public Class CustomDocumentFormDesignerDataItem
    Public Property DocumentNumber As String
    Public Property Department As String
    Public Property Instrument As String
    Public Property DocumentDate As DateTime?
    Public Property RecordDate As DateTime?
    Public Property Pages As String
    Public Property Volcert As String
    Public Property Book As String
    Public Property Page As String
    Public Property FileNumber As String
    Public Property Consideration As String
    Public Property MortgageAmount As String
    Public Property ReleasedBy As String
    Public Property DateReturned As DateTime?
    Public Property ValidatedDate As DateTime?
    Public Property FirstGrantor As String
    Public Property FirstGrantee As String
    Public Property RecordedBy As String
    Public Property RecordedByTitle As String
    Public Property OfficeName As String
    Public Property IssuingClerk As String
End Class
''' <summary>
''' Unlike the receipt totals, Amount is a Decimal, so it defaults to 0 and can be summed without
''' parsing.
''' </summary>
Public Class ReceiptDesignerFeeItem
    Public Property Amount As Decimal
    Public Property FeeItemName As String
    Public Property ReceiptItemId As Integer
End Class

''' <summary>
''' The money totals and ReceiptDate are strings, so any formatting happens before assignment, and
''' nothing here checks that TotalFees agrees with the items.
''' </summary>
Public Class ReceiptDesignerDataItem
    Public Property ReceiptNumber As String
    Public Property ReceiptDate As String
    Public Property CustomerName As String
    Public Property CustomerAddress As String
    Public Property CustomerAddressLine2 As String
    Public Property CustomerCity As String
    Public Property CustomerState As String
    Public Property CustomerZip As String
    Public Property CustomerEmail As String
    Public Property CustomerPhone As String
    Public Property ReturnName As String
    Public Property ReturnAddress As String
    Public Property ReturnAddressLine2 As String
    Public Property ReturnCity As String
    Public Property ReturnState As String
    Public Property ReturnZip As String
    Public Property Username As String
    Public Property UserFullName As String
    Public Property UserInitials As String
    Public Property CashDrawer As String
    Public Property ReceiptMemo As String
    Public Property ReprintDate As String
    Public Property CountyName As String
    Public Property CountySeat As String
    Public Property ClerkName As String
    Public Property OfficeName As String
    Public Property OfficeAddress As String
    Public Property OfficeAddressLine2 As String
    Public Property OfficeCity As String
    Public Property OfficeState As String
    Public Property OfficeZip As String
    Public Property TotalFees As String
    Public Property TotalAmountReceived As String
    Public Property TotalAmountCharged As String
    Public Property ChangeDue As String
    Public Property CustomerBalance As String
    ''' <summary>
    ''' Auto-properties start as Nothing, so each list must be assigned before anything is added to
    ''' it.
    ''' </summary>
    Public Property ReceiptItems As List(Of ReceiptDesignerReceiptItem)
    Public Property Payments As List(Of ReceiptDesignerReceiptPayment)
    ''' <summary>
    ''' Void defaults to False unless it is set.
    ''' </summary>
    Public Property Void As Boolean
End Class
End Namespace
