Namespace BrateNo.Common.POCO
''' <summary>
''' A party to be saved with its document, with its address and PT-55 name when it has them.
''' </summary>
Public Class PartyWithAddressAndPt55Party
    Public Property Party As Entities.PartyEntity
    Public Property PartyAddress As Entities.PartyAddressEntity
    Public Property PT55PartyNameEntity As Entities.Pt55PartyNameEntity
End Class
End Namespace
