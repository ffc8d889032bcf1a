' Contract for paging through a multi-page image set. The navigation methods report success as a
' Boolean, CurrentPage and PageCount track position, and GetImage or GetCurrentImage return
' System.Drawing images.
Namespace BrateNo.DocImaging
Public Interface IImageList
  ReadOnly Property CurrentPage As Integer
  ReadOnly Property PageCount As Integer
  ReadOnly Property HasNextPage As Boolean
  ReadOnly Property HasPreviousPage As Boolean
  Property AllowPageWrapping As Boolean
  Property Name As String
  Function NextPage() As Boolean
  Function PreviousPage() As Boolean
  Function GoToPage(ByVal page As Integer) As Boolean
  Function GetImage(ByVal page As Integer) As System.Drawing.Image
  Function GetCurrentImage() As System.Drawing.Image
End Interface
End Namespace
