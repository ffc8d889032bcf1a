' Holds the return-to name and mailing address of one receipt item, plus source and method text.
Namespace BrateNo.Common.Entities
Public Class ReceiptItemReturnToEntity

#Region "Properties"
    Public Property ReceiptItemReturnToID As Integer
    ''' <summary>
    ''' This is not nullable, so an unset item id reads 0.
    ''' </summary>
    Public Property ReceiptItemID As Integer
    Public Property Name As String
    Public Property Address1 As String
    Public Property Address2 As String
    Public Property City As String
    Public Property State As String
    Public Property Zip As String
    Public Property Source As String
    Public Property ReturnMethod As String

#End Region

End Class
End Namespace
