' Property container for one sent document alert: who received it, which document and condition
' triggered it, and whether the email went out.
Imports System.ComponentModel.DataAnnotations

Namespace BrateNo.Common.Entities.iDocMaster
Public Class DocumentAlertHistoryEntity
    <Key()>
    Public Property DocumentAlertHistoryId As Integer
    Public Property UserId As Integer
    Public Property CountyId As Integer
    Public Property TriggerCondition As String
    Public Property AlertDate As DateTime
    Public Property DocNumber As String
    Public Property Department As String
    Public Property Email As String
    Public Property EmailSuccess As Boolean
    Public Property Message As String
    Public Property DocumentId As Integer
    Public Property UserDocumentAlertSettingId As Long
End Class
End Namespace
