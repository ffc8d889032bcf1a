' Plain data class that holds a state's ID, abbreviation, name and active flag.
Namespace BrateNo.Common.Entities.iDocMaster
Public Class StateEntity
    Public Property StateId As Integer
    Public Property Abbreviation As String
    Public Property Name As String
    Public Property Active As Boolean
End Class
End Namespace
