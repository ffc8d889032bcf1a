' Records a user agreeing to site terms, with time and IP; every field except Id can be null.
Namespace BrateNo.Common.Entities.iDocMaster
Public Class UserTermsAgreementEntity
    Public Property Id As Integer
    Public Property UserId As System.Nullable(Of Integer)
    Public Property SiteTermsId As System.Nullable(Of Integer)
    Public Property AgreedOn As System.Nullable(Of Date)
    Public Property IpAddress As String
End Class
End Namespace
