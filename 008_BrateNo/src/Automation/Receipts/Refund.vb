Namespace BrateNo.Automation.Receipts
''' <summary>
''' Money handed back on a receipt. Amount is stored as given; the payment dialog hands it in
''' negative, as change is kept on a receipt.
''' </summary>
Public Class Refund
    Private _Amount As Decimal
    Private _RefundType As String
    Private _Reference As String

    Public Property Amount() As Decimal
        Get
            Return _Amount
        End Get
        Set(ByVal value As Decimal)
            _Amount = value
        End Set
    End Property

    ''' <summary>
    ''' The payment type name the refund is made in.
    ''' </summary>
    Public Property RefundType() As String
        Get
            Return _RefundType
        End Get
        Set(ByVal value As String)
            _RefundType = value
        End Set
    End Property

    Public Property Reference() As String
        Get
            Return _Reference
        End Get
        Set(ByVal value As String)
            _Reference = value
        End Set
    End Property
End Class
End Namespace
