' Stores one named application value as key text and a string value with an integer ID.
Namespace BrateNo.Common.Entities.PriteVik
Public Class GlobalApplicationValueEntity
    Public Property GlobalApplicationValueId As Integer
    Public Property KeyName As String
    Public Property Value As String
End Class
End Namespace
