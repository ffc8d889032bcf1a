' Bundles a historical index image, its Base64 text and listing identifiers with the inherited
' county key, password and connection strings.
Imports BrateNo.Common.Entities

Namespace BrateNo.Common.POCO.iDocCounty
    Public Class HistoricalIndexImageArgs
        Inherits SyncServiceArgs
        Public Property Image As HistoricalIndexImageEntity
        Public Property ImageAsBase64String As String = String.Empty
        Public Property ListingName As String
        Public Property ListingParentId As Integer
        Public Property MelriBexListingId As Integer
    End Class
End Namespace
