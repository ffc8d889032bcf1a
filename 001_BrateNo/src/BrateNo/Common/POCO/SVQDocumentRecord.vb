' Holds a document number paired with an integer parent document ID.
Namespace BrateNo.Common.POCO
Public Class SVQDocumentRecord
    Property SVQDocumentNumber As String
    Property ParentDocumentID As Integer
End Class
End Namespace
