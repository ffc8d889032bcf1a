Namespace BrateNo
''' <summary>
''' Holds one receipt's customer and money totals as a mutable record, each property backed by its
''' own private field. Values pass through unchecked, but two amounts, posted and current balance,
''' read back with the opposite sign to what was stored, so callers must not feed a read value back
''' into a setter or constructor.
''' </summary>
Public Class ReceiptSummary

    Private _receiptdatetime As DateTime
    Public Property ReceiptDateTime() As DateTime
        Get
            Return _receiptdatetime
        End Get
        Set(ByVal value As DateTime)
            _receiptdatetime = value
        End Set
    End Property
    ''' <summary>
    ''' No range check: zero, negative or duplicate IDs are kept as given.
    ''' </summary>
    Private _customerid As Integer
    Public Property CustomerID() As Integer
        Get
            Return _customerid
        End Get
        Set(ByVal value As Integer)
            _customerid = value
        End Set
    End Property

    ''' <summary>
    ''' Kept as given, Nothing included; no empty or null check.
    ''' </summary>
    Private _customername As String
    Public Property CustomerName() As String
        Get
            Return _customername
        End Get
        Set(ByVal value As String)
            _customername = value
        End Set
    End Property
    ''' <summary>
    ''' TotalDebited and Charged read back exactly as stored, unlike TotalPosted.
    ''' </summary>
    Private _totalDebited As Decimal
    Public Property TotalDebited() As Decimal
        Get
            Return _totalDebited
        End Get
        Set(ByVal value As Decimal)
            _totalDebited = value
        End Set
    End Property

    Private _totalPosted As Decimal
    Public Property TotalPosted() As Decimal
        Get
            ' Reads back the stored value negated, while the setter stores it as given: set 12.50,
            ' read -12.50. Copying this property into another instance flips the sign each time.
            Return _totalPosted * -1
        End Get
        Set(ByVal value As Decimal)
            _totalPosted = value
        End Set
    End Property
    Private _charged As Decimal
    Public Property Charged() As Decimal
        Get
            Return _charged
        End Get
        Set(ByVal value As Decimal)
            _charged = value
        End Set
    End Property
    Private _currentBalance As Decimal
    Public Property CurrentBalance() As Decimal
        Get
            ' Reversed like TotalPosted: a stored 30 reads as -30.
            Return _currentBalance * -1
        End Get
        Set(ByVal value As Decimal)
            _currentBalance = value
        End Set
    End Property


    ''' <summary>
    ''' CurrentBalance is not set here, so it stays 0 until assigned.
    ''' </summary>
    Public Sub New(ByVal customerid As Integer, ByVal customername As String, ByVal totaldebited As Decimal, ByVal totalposted As Decimal, ByVal charged As Decimal, ByVal ReceiptDateTime As DateTime)
        _customerid = customerid
        _customername = customername
        _totalDebited = totaldebited
        ' Stored raw, so a constructor argument of 12.50 reads back from TotalPosted as -12.50.
        _totalPosted = totalposted
        _charged = charged
        ' VB names ignore case, so ReceiptDateTime here is the parameter, which hides the property
        ' inside this constructor.
        _receiptdatetime = ReceiptDateTime

    End Sub

End Class
End Namespace
