' Plain data record holding a county key, caller address, two document identifier strings and a
' time for one request.
Namespace BrateNo.Common.Entities.iDocMaster
Public Class GISAPIRequestEntity
    Public Property Id As Integer

    Public Property CountyKey As String

    Public Property IpAddress As String

    Public Property EncryptedDocumentId As String

    Public Property DocumentId As String
    ''' <summary>
    ''' Not nullable, so an unset value stays at the DateTime default.
    ''' </summary>
    Public Property TimeStamp As DateTime
End Class
End Namespace
