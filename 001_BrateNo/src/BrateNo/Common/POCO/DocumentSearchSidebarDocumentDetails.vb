Namespace BrateNo.Common.POCO
    ''' <summary>
    ''' The document a search result row points at, as the search side bar shows it.
    ''' </summary>
    Public Class DocumentSearchSidebarDocumentDetails
        Public Property DocumentId As Integer
        Public Property DocumentNumber As String
        Public Property DepartmentId As Integer?
        Public Property InstrumentName As String
        Public Property RecordDate As Date?
        Public Property Book As String
        Public Property Page As String
        Public Property Notes As String
    End Class
End Namespace
