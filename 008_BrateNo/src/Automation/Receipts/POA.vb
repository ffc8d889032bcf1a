' Plain data holder pairing a receipt ID with a decimal balance, with no behavior of its own.
Namespace BrateNo.Automation.Receipts
Public Class POA
    Private _POAReceiptID As Integer
    Private _Balance As Decimal

    Public Property POAReceiptID() As Integer
        Get
            Return _POAReceiptID
        End Get
        Set(ByVal value As Integer)
            _POAReceiptID = value
        End Set
    End Property

    ''' <summary>
    ''' Balance defaults to 0 until set, and nothing here checks its sign or links it to the
    ''' receipt.
    ''' </summary>
    Public Property Balance() As Decimal
        Get
            Return _Balance
        End Get
        Set(ByVal value As Decimal)
            _Balance = value
        End Set
    End Property

End Class
End Namespace
