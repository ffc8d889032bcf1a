' Property container holding one field number and its value for an alert setting.
Imports System.ComponentModel.DataAnnotations

Namespace BrateNo.Common.Entities.iDocMaster
Public Class UserDocumentAlertSettingFieldEntity
    <Key()>
    Public Property UserDocumentAlertSettingFieldId As Long
    ''' <summary>
    ''' Same type as the key of UserDocumentAlertSettingEntity.
    ''' </summary>
    Public Property UserDocumentAlertSettingId As Long
    Public Property DocumentAlertFieldId As Integer
    Public Property DocumentAlertFieldValue As String
End Class
End Namespace
