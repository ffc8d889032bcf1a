' Plain data holder for one township, range and section location, with each part kept as text.
Namespace BrateNo.Common.Entities
Public Class TownshipRangeSectionEntity
    Public Property TownshipRangeSectionID As Integer
    ''' <summary>
    ''' Text parts default to empty strings, not Nothing, until a caller assigns otherwise.
    ''' </summary>
    Public Property Township As String = String.Empty
    Public Property TownshipDirection As String = String.Empty
    Public Property TownshipFraction As String = String.Empty
    Public Property Range As String = String.Empty
    Public Property RangeDirection As String = String.Empty
    Public Property RangeFraction As String = String.Empty
    Public Property Section As String = String.Empty
    Public Property SectionTemplateID As Integer?
End Class
End Namespace
