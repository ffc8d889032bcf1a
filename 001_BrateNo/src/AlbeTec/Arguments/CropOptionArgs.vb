' Carries a crop option together with a landscape orientation flag.
Imports AlbeTec.Enums

Namespace AlbeTec.Arguments
Public Class CropOptionArgs
    Public Property CropOption As CropOptions
    Public Property Landscape As Boolean
End Class
End Namespace
