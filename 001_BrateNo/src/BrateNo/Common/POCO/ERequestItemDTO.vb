' Plain data object for one request item, holding its form name, PDF path, document data, status
' text and id, and file name.
Namespace BrateNo.Common.POCO
Public Class ERequestItemDTO
   Public Property ERequestItemId As Integer
   Public Property DocumentData As String
   Public Property ERequestFormName As String
   Public Property FormPDFPath As String
   Public Property Status As String
   Public Property StatusId As Integer
   Public Property NameOnFile As String
   ''' <summary>
   ''' Nullable, so an item can be held before any document id is set.
   ''' </summary>
   Public Property DocumentId As System.Nullable(Of Integer)
   Public Property DocumentNumber As String
End Class
End Namespace
