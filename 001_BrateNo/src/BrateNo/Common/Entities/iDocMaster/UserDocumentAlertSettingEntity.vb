' Property container for a user's alert subscription in one county.
Imports System.ComponentModel.DataAnnotations
Namespace BrateNo.Common.Entities.iDocMaster
Public Class UserDocumentAlertSettingEntity
    <Key()>
    Public Property UserDocumentAlertSettingId As Long
    Public Property UserId As Integer
    Public Property CountyId As Integer
    Public Property DateAdded As DateTime
    ''' <summary>
    ''' Nullable, so a setting can be stored with no removal date.
    ''' </summary>
    Public Property DateRemoved As System.Nullable(Of DateTime)
End Class
End Namespace
