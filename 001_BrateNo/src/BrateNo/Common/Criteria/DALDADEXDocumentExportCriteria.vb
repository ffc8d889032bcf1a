' Adds a list of related document ids to the document export criteria; the list starts empty.
Namespace BrateNo.Common.Criteria
Public Class DALDADEXDocumentExportCriteria
    Inherits DocumentExportCriteria
    Public Property RelatedDocumentIds As List(Of Integer) = New List(Of Integer)
End Class
End Namespace
