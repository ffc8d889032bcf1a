' Data holder for a named grid view owned by one user, with its type id and its view data kept as
' a single string.
Namespace BrateNo.Common.Entities
Public Class GridViewEntity
    Public Property GridViewId As Integer
    Public Property Name As String
    Public Property UserId As Integer
    Public Property GridViewTypeId As Integer
    Public Property ViewData As String
End Class
End Namespace
