' Holds one stored image's location and optional links as a plain property bag with no behavior.
Namespace BrateNo.Common.Entities
Public Class BookVaultImageEntity
    Public Property BookVaultImagesID As Integer
    Public Property RelativePath As String
    Public Property FileName As String
    Public Property PageNumber As Integer?
    Public Property CreatedDocumentID As Integer?
    Public Property BookVaultID As Integer?
End Class
End Namespace
