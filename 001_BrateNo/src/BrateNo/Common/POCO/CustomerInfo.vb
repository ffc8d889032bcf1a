' Groups a customer's ID, name, postal address, phone and email details in one structure; as a
' value type, each assignment or pass copies all the fields.
Namespace BrateNo.Common.POCO
Public Structure CustomerInfo
    Public Property CustomerID As String
    Public Property CustomerName As String
    Public Property Address1 As String
    Public Property Address2 As String
    Public Property City As String
    Public Property State As String
    Public Property Zip As String
    Public Property Email As String
    Public Property DefaultEmail As Boolean
    Public Property SelectionName As String
    Public Property Phone As String
End Structure
End Namespace
