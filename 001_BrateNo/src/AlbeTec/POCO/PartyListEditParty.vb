' Extends Party with a first name, a last name and a ReKeyValid flag, and is marked Serializable.
Namespace BrateNo.Common.POCO
<Serializable>
Public Class PartyListEditParty
    Inherits BrateNo.Common.POCO.Party

    Public Sub New()

    End Sub

    Property FirstName As String
    Property LastName As String
    Property ReKeyValid As Boolean
End Class
End Namespace
