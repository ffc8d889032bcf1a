' Carries one adjustment type for a list control: its display text and integer value, plus payment
' type, revenue account, sign, cash effect, description and account number.
Namespace AlbeTec.POCO.Lookups
    Public Class AdjustmentTypeComboBoxItem
        Public Property AccountNumber As String
        Public Property AdjustmentTypeDescription As String
        Public Property AffectsCash As Boolean
        Public Property DisplayText As String
        Public Property IsNegative As Boolean
        Public Property PaymentTypeId As Integer?
        Public Property RevenueAccountId As Integer?
        Public Property RevenueAccountName As String
        ''' <summary>
        ''' Nullable, so an item built with the parameterless constructor has no value until one is
        ''' assigned.
        ''' </summary>
        Public Property Value As System.Nullable(Of Integer)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Copies each argument into the matching property; value is a plain Integer that widens to
        ''' the Nullable property, so items built here always have a Value.
        ''' </summary>
        Public Sub New(ByVal value As Integer, ByVal displayText As String, paymentTypeId As Integer?, revenueAccountId As Integer?, revenueAccountName As String, isNegative As Boolean, affectsCash As Boolean, adjustmentTypeDescription As String, accountNumber As String)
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

    End Class
End Namespace
