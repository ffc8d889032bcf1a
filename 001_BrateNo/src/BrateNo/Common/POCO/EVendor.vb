' Carries a vendor's identity, owning customer, payment type, login details and flags for G2G and
' web recording.
Namespace BrateNo.Common.POCO
Public Class EVendor
    Public Property EVendorID As Integer
    Public Property VendorName As String
    Public Property VendorCode As String
    Public Property CustomerID As Integer
    Public Property PaymentType As String
    Public Property Username As String
    Public Property Password As String
    ''' <summary>
    ''' A second entry of the password, held beside Password for comparison.
    ''' </summary>
    Public Property RetypePassword As String
    Public Property CustomerName As String
    Public Property IsG2GVendor As Boolean
    Public Property IsWebRecordingVendor As Boolean
End Class
End Namespace
