' Holds one township, range and section row for a grid, with each part's fraction and direction as
' text, a government lot count and a section template ID.
Namespace AlbeTec.POCO
    Public Class TRSGridItem
        Public Property TRSId As Integer
        Public Property Township As String
        Public Property TownshipFraction As String
        Public Property TownshipDirection As String
        Public Property Range As String
        Public Property RangeFraction As String
        Public Property RangeDirection As String
        Public Property Section As String
        Public Property GovernmentLotCount As Integer
        Public Property SectionTemplateId As String
        ''' <summary>
        ''' Sort keys are kept apart from the displayed township, range and section text, all of
        ''' which are held as strings.
        ''' </summary>
        Public Property TownshipSort As String
        Public Property RangeSort As String
        Public Property SectionSort As String
    End Class
End Namespace
