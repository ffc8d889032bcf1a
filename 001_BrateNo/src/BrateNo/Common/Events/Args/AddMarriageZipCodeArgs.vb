' Plain settable holder pairing a zip code string with a PartyTypes value.
Namespace BrateNo.Common.Events.Args
    Public Class AddMarriageZipCodeArgs

        Public Sub New()
        End Sub

        Property ZipCode As String
        Property PartyType As Enums.PartyTypes

    End Class
End Namespace
