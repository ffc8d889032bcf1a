' Property container for one county password change entry: user name, encrypted password, change
' time, and target server and database.
Namespace BrateNo.Common.Entities.iDocMaster
Public Class CountyPasswordChangeLogEntity
    Public Property CountyPasswordChangeLogId As Integer
    Public Property CountyId As Integer
    Public Property Username As String
    Public Property EncryptedPassword As String
    Public Property UpdatedOn As DateTime
    Public Property Server As String
    Public Property Database As String
End Class
End Namespace
