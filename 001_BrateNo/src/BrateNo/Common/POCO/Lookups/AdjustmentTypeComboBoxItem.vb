' Plain data holder for an adjustment-type combo-box entry: an integer value and display text,
' plus the adjustment's optional payment type and revenue account, its sign flag, its cash flag, a
' description and an account number.
Namespace BrateNo.Common.POCO.Lookups
Public Class AdjustmentTypeComboBoxItem
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Value takes a plain Integer here but is stored in the nullable Value property, so this
    ''' constructor always sets it and the parameterless one leaves it Nothing; the payment-type and
    ''' revenue-account IDs stay nullable either way.
    ''' </summary>
    Public Sub New(value As Integer, displayText As String, paymentTypeId As Integer?, revenueAccountId As Integer?, revenueAccountName As String, isNegative As Boolean, affectsCash As Boolean, adjustmentTypeDescription As String, accountNumber As String)
        Me.DisplayText = displayText
        Me.Value = value
        Me.PaymentTypeId = paymentTypeId
        Me.RevenueAccountId = revenueAccountId
        Me.RevenueAccountName = revenueAccountName
        Me.IsNegative = isNegative
        Me.AffectsCash = affectsCash
        Me.AdjustmentTypeDescription = adjustmentTypeDescription
        Me.AccountNumber = accountNumber
    End Sub

    Public Property AccountNumber As String
    Public Property AdjustmentTypeDescription As String
    Public Property AffectsCash As Boolean
    Public Property DisplayText As String
    Public Property IsNegative As Boolean
    Public Property PaymentTypeId As Integer?
    Public Property RevenueAccountId As Integer?
    Public Property RevenueAccountName As String
    Public Property Value As Integer?

End Class
End Namespace
