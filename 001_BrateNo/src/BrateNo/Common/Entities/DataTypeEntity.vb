' Pairs a data type id with its description and a key string.
Namespace BrateNo.Common.Entities
Public Class DataTypeEntity
    Public Property DataTypeId As Integer
    Public Property DataTypeDescription As String
    Public Property VitalsKey As String
End Class
End Namespace
