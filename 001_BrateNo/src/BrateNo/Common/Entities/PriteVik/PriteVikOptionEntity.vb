' Holds one option as a string key and value pair.
Namespace BrateNo.Common.Entities.PriteVik
Public Class PriteVikOptionEntity
    Public Property OptionKey() As String
    Public Property OptionValue() As String
End Class
End Namespace
