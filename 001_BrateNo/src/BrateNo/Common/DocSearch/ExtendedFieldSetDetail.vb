' Identifies an extended field set by its numeric ID and name.
Namespace BrateNo.Common.DocSearch
Public Class ExtendedFieldSetDetail
    Public Property FieldSetID As Integer
    Public Property FieldSetName As String
End Class
End Namespace
