' Data holder for a file number group: its label, an auto-file switch, the next number and a
' condition kept as text.
Namespace BrateNo.Common.Entities
Public Class FileNumberGroupEntity
    Public Property Id As Integer
    Public Property Name As String
    Public Property FieldLabel As String
    Public Property AutoFileEnabled As Boolean
    ''' <summary>
    ''' Nothing means no next number is recorded.
    ''' </summary>
    Public Property NextAvailFileNumber As Nullable(Of Integer)
    Public Property ConditionalStatement As String
End Class
End Namespace
