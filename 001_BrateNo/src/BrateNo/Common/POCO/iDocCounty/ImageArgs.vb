' Bundles an image entity, its document number, department name and Base64 text with the inherited
' sync credentials and connections.
Imports BrateNo.Common.Entities

Namespace BrateNo.Common.POCO.iDocCounty
    Public Class ImageArgs
        Inherits SyncServiceArgs
        Public Property Image As ImageEntity
        Public Property DocumentNumber As String = String.Empty
        Public Property DepartmentName As String = String.Empty
        Public Property ImageAsBase64String As String = String.Empty
    End Class
End Namespace
