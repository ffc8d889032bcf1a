' Plain data holders for a receipt support view, with no logic of their own. SupportReceiptDetails
' bundles three lists: receipt header rows, receipt item rows and transaction rows. No row type
' references another. Item rows and transaction rows both carry a ReceiptItemID, which is nullable
' on transactions. Each list property starts as Nothing until a caller assigns it.
Namespace BrateNo.Common.POCO

    Public Class SupportReceiptDetailsGridItem
        Public Property ReceiptID As Integer
        Public Property CashDrawerName As String
        Public Property Username As String
        Public Property ReceiptNumber As String
        Public Property Type As String
        ''' <summary>
        ''' Nullable so that a missing timestamp stays Nothing instead of becoming
        ''' DateTime.MinValue.
        ''' </summary>
        Public Property ReceiptDateTime As Nullable(Of DateTime)
        Public Property CustomerIDName As String
        Public Property CustomerName As String
        Public Property [Void] As Boolean
        Public Property Printed As Boolean
        Public Property Changed As Boolean
        Public Property CreateDateTime As Nullable(Of DateTime)
        Public Property eRecorded As Boolean
        Public Property eVendor As String
        Public Property ePackageNumber As String
        Public Property LastModDateTime As Nullable(Of DateTime)
    End Class

    Public Class SupportReceiptItemGridItem
        Public Property Row As Integer
        Public Property ReceiptItemID As Integer
        Public Property DocumentNumber As String
        Public Property InstrumentName As String
        Public Property Description As String
        Public Property ChargeTotal As Nullable(Of Decimal)
        Public Property SortOrder As Nullable(Of Integer)
        Public Property DepartmentName As String
    End Class

    Public Class SupportReceiptDetails
        ''' <summary>
        ''' All three lists default to Nothing, so assign a list before adding rows.
        ''' </summary>
        Public Property ReceiptDetails As List(Of SupportReceiptDetailsGridItem)
        Public Property ReceiptDetailItems As List(Of SupportReceiptItemGridItem)
        Public Property Transactions As List(Of SupportTransactionGridItem)
    End Class

    Public Class SupportTransactionGridItem
        Public Property Row As Integer
        Public Property TransactionID As Integer
        Public Property [ReceiptItemID] As Nullable(Of Integer)
        Public Property [AccountName] As String
        Public Property [DocumentNumber] As String
        Public Property [FeeItemName] As String
        Public Property [POAReceiptNumber] As String
        Public Property [Amount] As Nullable(Of Decimal)
        Public Property [PaymentReference] As String
        Public Property [PaymentType] As String
        Public Property [TransactionType] As String
        ''' <summary>
        ''' Nullable, so Nothing is distinct from False, unlike the plain Boolean flags on the
        ''' header row.
        ''' </summary>
        Public Property [Void] As Nullable(Of Boolean)
        Public Property [ReceiptVoid] As Nullable(Of Boolean)
        Public Property [CreatedDateStamp] As Nullable(Of DateTime)
        Public Property [AffectsCash] As Boolean
        ''' <summary>
        ''' Brackets are required because Private is a Visual Basic keyword; the other bracketed
        ''' names here would compile without them.
        ''' </summary>
        Public Property [Private] As Boolean
    End Class

End Namespace
