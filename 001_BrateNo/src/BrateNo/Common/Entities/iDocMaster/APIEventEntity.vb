' Property container describing a single API call, its caller and the query it sent.
Namespace BrateNo.Common.Entities.iDocMaster
Public Class APIEventEntity
    Public Property Id As Integer
    Public Property EventTime As DateTime
    Public Property AccessKey As String
    Public Property IpAddress As String
    Public Property QueryString As String
    ''' <summary>
    ''' Nullable, like ApiUserId below, so either can be left unset.
    ''' </summary>
    Public Property UpdateTime As System.Nullable(Of DateTime)
    Public Property ApiUserId As Nullable(Of Integer)
    Public Property CountyKey As String
End Class
End Namespace
