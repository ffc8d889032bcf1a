' Holds one payment's amount, type and reference, plus a separate available figure that callers
' set from Amount and then reduce.
Namespace BrateNo.Automation.Receipts
Public Class Payment
    ''' <summary>
    ''' Starts at 0 and does not follow Amount, so ResetAvailable must run after Amount is set.
    ''' </summary>
    Private _Available As Decimal
    Private _Amount As Decimal
    Private _PaymentType As String
    Private _PaymentTypeID As Integer
    Private _Reference As String

    Public Property Amount() As Decimal
        Get
            Return _Amount
        End Get
        Set(ByVal value As Decimal)
            _Amount = value
        End Set
    End Property

    Public Property PaymentType() As String
        Get
            Return _PaymentType
        End Get
        Set(ByVal value As String)
            _PaymentType = value
        End Set
    End Property

    Public Property PaymentTypeID() As Integer
        Get
            Return _PaymentTypeID
        End Get
        Set(ByVal value As Integer)
            _PaymentTypeID = value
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

    Public Sub ResetAvailable()
        Me._Available = _Amount
    End Sub

    Public Function GetAvailable() As Decimal
        Return Me._Available
    End Function

    Public Sub SubtractFromAvailable(ByVal amount As Decimal)
        ' Nothing stops the value from going negative: with Amount 100, ResetAvailable, then
        ' subtracting 130, the result is -30.
        Me._Available = Decimal.Subtract(Me._Available, amount)
    End Sub
End Class
End Namespace
