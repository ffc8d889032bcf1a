' Carries one adjustment receipt as plain settable properties with no logic; ReceiptDate,
' ReceiptId and UserId are nullable, so an unset value stays Nothing.
Namespace BrateNo.Common.POCO
    Public Class AdjustmentReceipt

        ''' <summary>
        ''' The constructor is empty, so non-nullable properties start at 0 or False.
        ''' </summary>
        Public Sub New()

        End Sub
        Public Property AdjustmentTypeId As Integer

        Public Property Amount As Decimal
        Public Property CashDrawerId As Integer
        Public Property IsVoided As Boolean
        Public Property PaymentTypeId As Integer
        Public Property ReceiptDate As Date?
        Public Property ReceiptId As Integer?
        Public Property ReceiptMemo As String
        Public Property ReceiptNumber As String
        Public Property ReferenceNumber As String
        Public Property UserId As Integer?
    End Class
End Namespace
