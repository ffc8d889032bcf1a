' Plain data holder linking an auto-index field entry and its prompts to a control, its parent and
' a field name.
Imports BrateNo.Common

Namespace BrateNo.Common.POCO
Public Class AutoIndexObject
    Public Property AutoIndexFieldEntry As Entities.AutoIndexFieldEntryEntity
    Public Property ControlName As String
    Public Property ParentControl As String
    Public Property IsContainer As Boolean?
    Public Property FieldName As String
    ''' <summary>
    ''' Prompts starts as a new entity, so it is not Nothing unless reassigned.
    ''' </summary>
    Public Property Prompts As New Entities.AutoIndexPromptEntity
End Class
End Namespace
