' Pairs a user's document alert setting with the list of its field settings.
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Entities.iDocMaster

Namespace BrateNo.Common.POCO.iDocMaster
Public Class DocumentAlert
    Public Property AlertSetting As UserDocumentAlertSettingEntity
    Public Property AlertSettingFields As List(Of UserDocumentAlertSettingFieldEntity)
End Class
End Namespace
