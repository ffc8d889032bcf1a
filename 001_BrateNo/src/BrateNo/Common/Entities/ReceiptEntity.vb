' Carries one receipt's data as a settable property bag with no behaviour: cashier and customer
' ids, customer and return addresses, status flags and timestamps. Nullable members can hold
' Nothing, so callers must check them before use.
Namespace BrateNo.Common.Entities
Public Class ReceiptEntity
    Public Property ReceiptId As Integer
    Public Property CashDrawerId As Integer?
    Public Property UserId As Integer?
    Public Property ReceiptNumber As String
    Public Property Type As String
    Public Property ReceiptDateTime As Date?
    Public Property CustomerId As Integer?
    Public Property CustomerName As String
    Public Property CustomerAddressLine1 As String
    Public Property CustomerAddressLine2 As String
    Public Property CustomerCity As String
    Public Property CustomerState As String
    Public Property CustomerZip As String
    ''' <summary>
    ''' Memo and the Return fields start as empty strings, whereas the customer address strings
    ''' above start as Nothing.
    ''' </summary>
    Public Property Memo As String = String.Empty
    Public Property ReturnName As String = String.Empty
    Public Property ReturnAddressLine1 As String = String.Empty
    Public Property ReturnAddressLine2 As String = String.Empty
    Public Property ReturnCity As String = String.Empty
    Public Property ReturnState As String = String.Empty
    Public Property ReturnZip As String = String.Empty
    ''' <summary>
    ''' Void and Changed start False but are nullable, so they can still be set to Nothing; Printed
    ''' starts as Nothing.
    ''' </summary>
    Public Property [Void] As Boolean? = False
    Public Property Printed As Boolean?
    Public Property Changed As Boolean? = False
    Public Property CreateDateTime As Date?
    Public Property IsERecorded As Boolean? = False
    Public Property EVendorId As Integer? = 0
    Public Property EPackageId As Integer? = 0
    Public Property CustomerEmail As String = String.Empty
    Public Property CustomerPhone As String = String.Empty
    Public Property LastModDateTime As Date?
End Class
End Namespace
