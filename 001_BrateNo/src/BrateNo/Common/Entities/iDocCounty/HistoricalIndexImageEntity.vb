' Plain data holder for one image page; unlike ImageEntity, its ids and page number are not
' nullable.
Namespace BrateNo.Common.Entities.iDocCounty
Public Class HistoricalIndexImageEntity

    Public Property HistoricalIndexImageId As Integer
    Public Property HistoricalIndexId As Integer
    Public Property RelativePath As String
    Public Property Filename As String
    Public Property PageNumber As Integer
    Public Property MelriBexImageId As Integer

End Class
End Namespace
