' Flat data holder for one receipt header. It carries receipt identity, customer contact details,
' a separate return address, the user and cash drawer that took it, and status flags. There is no
' behaviour, so callers fill and read the properties directly.
Imports System.Data.SqlClient
Imports System.Nullable

Namespace BrateNo.Common.POCO
Public Class ReceiptDataItem

    Public Property ReceiptNumber As String

    ''' <summary>
    ''' Nullable, so a missing date is held as Nothing instead of the default Date value.
    ''' </summary>
    Public Property ReceiptDate As Date?

    Public Property CustomerName As String

    Public Property CustomerAddress As String

    Public Property CustomerAddressLine2 As String

    Public Property CustomerCity As String

    Public Property CustomerState As String

    Public Property CustomerZip As String

    Public Property CustomerEmail As String

    ''' <summary>
    ''' The Return group is a second address block, kept apart from the customer's own address.
    ''' </summary>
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

    ''' <summary>
    ''' Status flags default to False until set.
    ''' </summary>
    Public Property IsPOA As Boolean

    Public Property [Void] As Boolean

    Public Property Printed As Boolean

    Public Property CustomerID As Integer

    Public Property ReceiptID As Integer

    Public Property CustomerPhone As String

End Class
End Namespace
