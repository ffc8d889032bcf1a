' Holds user, county, document and alert-setting ids together as one composite value.
Namespace BrateNo.Common.POCO.iDocMaster
    Public Class DocumentAlertHistoryKey
        Public Property UserId As Integer
        Public Property CountyId As Integer
        Public Property DocumentId As Integer
        Public Property UserDocumentAlertSettingId As Integer
    End Class
End Namespace
