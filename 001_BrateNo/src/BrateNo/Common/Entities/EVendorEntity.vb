' Carries one vendor record as plain auto-properties with no behavior; until assigned, the Boolean
' flags default to False and the strings to Nothing.
Namespace BrateNo.Common.Entities
    Public Class EVendorEntity
        Public Property EVendorID As Integer
        Public Property VendorName As String
        Public Property VendorCode As String
        Public Property CustomerID As Integer
        Public Property PaymentType As String
        Public Property Username As String
        Public Property Password As String
        Public Property IsG2GVendor As Boolean
        Public Property IsWebRecordingVendor As Boolean

    End Class
End Namespace
