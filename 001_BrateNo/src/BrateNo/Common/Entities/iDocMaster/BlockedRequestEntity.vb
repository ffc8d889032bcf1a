' Property container recording a blocked request, with the user, county and document it involved,
' names and a timestamp.
Namespace BrateNo.Common.Entities.iDocMaster
Public Class BlockedRequestEntity
    Public Property Id As Integer
    Public Property UserId As Integer
    Public Property CountyId As Integer
    Public Property DocId As Integer
    Public Property FileName As String
    Public Property UserName As String
    Public Property DateStamp As Date
End Class
End Namespace
