' Data holder pairing the text shown for a gender option with a separate export value.
Namespace BrateNo.Common.Entities
Public Class MarriageGenderEntity
    Public Property MarriageGenderId As Integer
    Public Property DisplayText As String
    Public Property ExportValue As String
End Class
End Namespace
