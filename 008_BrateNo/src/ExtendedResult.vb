' Holds one extra field as Id, Name, Value and Type strings; the DocumentResult indexer matches on
' Id.
Namespace BrateNo
Public Class ExtendedResult
    Public Property Id As Integer
    Public Property Name As String
    Public Property Value As String
    Public Property Type As String
End Class
End Namespace
