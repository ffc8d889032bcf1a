Namespace BrateNo.Common.Entities
''' <summary>
''' Entity to represent a record of recorder's term history
''' </summary>
Public Class RecorderTermHistoryEntity
    Public Property RecorderTermHistoryId As Integer
    Public Property Name As String
    Public Property TermStart As DateTime
    ''' <summary>
    ''' Nothing when no end is recorded, while TermStart always holds a value.
    ''' </summary>
    Public Property TermEnd As Nullable(Of DateTime)
End Class
End Namespace
