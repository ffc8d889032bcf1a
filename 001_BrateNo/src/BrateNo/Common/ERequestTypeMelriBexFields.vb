' Pairs an ERequestTypeId with a MelriBexFieldId under its own identifier.
Namespace BrateNo.Common
Public Class ERequestTypeMelriBexFields

    Public Property ERequestTypeMelriBexFieldId As Integer
    Public Property ERequestTypeId As Integer

    Public Property MelriBexFieldId As Integer

End Class
End Namespace
