Namespace BrateNo.Common.POCO
''' <summary>
''' A document by id and number.
''' </summary>
Public Class DocumentIDWithNumber
    Public Property DocumentID As Integer
    Public Property DocumentNumber As String
End Class
End Namespace
