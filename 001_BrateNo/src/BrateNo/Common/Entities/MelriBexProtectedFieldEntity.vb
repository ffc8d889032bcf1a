' Links a protected field record to a field, by key and by object.
Namespace BrateNo.Common.Entities
    Public Class MelriBexProtectedFieldEntity
        Public Property MelriBexProtectedFieldId As Integer
        Public Property MelriBexFieldId As Integer
        Public Property MelriBexFieldEntity As MelriBexFieldEntity
    End Class
End Namespace
