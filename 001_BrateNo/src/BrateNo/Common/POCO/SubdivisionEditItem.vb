' Editable subdivision record holding name, code, location fields, jurisdiction, notes and unit
' and alias counts, with OriginalName stored separately from Name.
Namespace BrateNo.Common.POCO
Public Class SubdivisionEditItem
    Public Property CityId As Integer?
    Public Property OriginalName As String

    Public Property Name As String
    Public Property Code As String
    Public Property Section As String
    Public Property Township As String
    Public Property Range As String
    Public Property JurisdictionId As Integer?
    Public Property JurisdictionCode As String
    Public Property Condo As Boolean
    Public Property Notes As String
    Public Property NotesTruncated As String
    Public Property SubdivisionID As Integer
    Public Property UnitsCount As Integer
    Public Property AliasCount As Integer

    ''' <summary>
    ''' All nine string properties start as String.Empty rather than Nothing, so they can be read
    ''' without a null check; CityId and JurisdictionId stay Nothing, Condo stays False, and the
    ''' explicit zeros match the Integer defaults.
    ''' </summary>
    Public Sub New()
        OriginalName = String.Empty
        Name = String.Empty
        Code = String.Empty
        Section = String.Empty
        Township = String.Empty
        Range = String.Empty
        JurisdictionCode = String.Empty
        Notes = String.Empty
        NotesTruncated = String.Empty
        SubdivisionID = 0
        UnitsCount = 0
        AliasCount = 0
    End Sub
End Class
End Namespace
