' Describes one kind of receipt adjustment as a plain data record. Each nullable flag has a
' matching text property, and nothing here keeps the two in step, so whoever fills the object must
' set both.
Namespace BrateNo.Common.POCO
    Public Class ReceiptAdjustmentType
        Public Property ReceiptAdjustmentTypeID As Integer
        Public Property Name As String
        Public Property Description As String
        Public Property IsNegative As Boolean?
        Public Property IsNegativeText As String
        Public Property AffectsCash As Boolean?
        Public Property AffectsCashText As String
        Public Property RevenueAccountID As Integer
        Public Property RevenueAccountName As String
        Public Property PaymentTypeID As Integer?
        Public Property PaymentTypeName As String
    End Class

End Namespace
