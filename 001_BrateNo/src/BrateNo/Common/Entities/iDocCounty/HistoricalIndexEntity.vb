' Plain data holder for an index entry; ParentId and Restricted are nullable, while Removed is
' not.
Namespace BrateNo.Common.Entities.iDocCounty
Public Class HistoricalIndexEntity

    Public Property HistoricalIndexId As Integer

    Public Property Name As String

    Public Property ParentId As Integer?

    Public Property Restricted As Boolean?

    Public Property Removed As Boolean

End Class
End Namespace
