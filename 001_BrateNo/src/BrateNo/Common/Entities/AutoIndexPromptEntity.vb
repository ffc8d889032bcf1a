' Carries one prompt tied to a document, with its prompt type, field key, value found and optional
' field entry.
Namespace BrateNo.Common.Entities
Public Class AutoIndexPromptEntity
    Public Property PromptID As Integer
    Public Property PromptTypeID As Integer
    Public Property FieldKey As String
    Public Property ValueFound As String
    Public Property FieldEntryID As Integer?
    Public Property DocumentID As Integer
    ''' <summary>
    ''' Nullable, so it may be Nothing as well as True or False.
    ''' </summary>
    Public Property Handled As Boolean?
    Public Property AutoIndexPromptTypeEntity As AutoIndexPromptTypeEntity
    Public Property AutoIndexFieldEntryEntity As AutoIndexFieldEntryEntity

End Class
End Namespace
