' Pairs an iDoc document's number, department and id with its MelriBex document id.
Namespace BrateNo.Common.POCO.iDocCounty
    Public Class iDocUnmatchedDocument
        Public Property iDocDocumentNumber As String
        Public Property iDocDepartmentName As String
        Public Property iDocDocumentId As Integer
        Public Property MelriBexDocumentId As Integer
    End Class
End Namespace
