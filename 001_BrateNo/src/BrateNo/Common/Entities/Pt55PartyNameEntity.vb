Namespace BrateNo.Common.Entities
''' <summary>
''' An Entity for physical type 55 records used for Party Name Data
''' </summary>
Public Class Pt55PartyNameEntity
    ''' <summary>
    ''' Carries only the party id and one last and first name pair.
    ''' </summary>
    Public Property PartyId As Integer
    Public Property LastName As String
    Public Property FirstName As String

End Class


End Namespace
