' Declares two Prism events that publish a newly added zip code, one for each source, and both use
' one argument class that carries the place details, the party type and the control name.
Namespace BrateNo.Common.Events
Public Class ZipCodeAddedFromTorrens
    Inherits Microsoft.Practices.Prism.Events.CompositePresentationEvent(Of Args.ZipCodeAddedEventArgs)
End Class
Public Class ZipCodeAddedFromMarriageParty
    Inherits Microsoft.Practices.Prism.Events.CompositePresentationEvent(Of Args.ZipCodeAddedEventArgs)
End Class
End Namespace
Namespace BrateNo.Common.Events.Args
Public Class ZipCodeAddedEventArgs

    Public Property ZipCode As String
    Public Property City As String
    Public Property StateAbbreviation As String
    Public Property County As String
    Public Property StateName As String
    Public Property PartyType As Enums.PartyTypes
    ''' <summary>
    ''' Name of the control the zip code was added from.
    ''' </summary>
    Public Property ControlName As String

End Class
End Namespace
