' Pairs a field key with the minimum auto-index confidence set for it.
Namespace BrateNo.Common.Reports.POCO
Public Class AutoIndexConfidence
    Public Property FieldKey As String
    Public Property MinAutoIndexConfidence As Integer
End Class
End Namespace
