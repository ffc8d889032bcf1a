' Data holder linking an auto-index field entry to control and field names; Prompts starts already
' created.
Namespace BrateNo
Public Class AutoIndexObject

    Public Property AutoIndexFieldEntry As AutoIndexFieldEntry
    Public Property ControlName As String
    Public Property ParentControl As String
    Public Property IsContainer As Boolean?
    Public Property FieldName As String
    Public Property Prompts As New AutoIndexPrompt


End Class
End Namespace
