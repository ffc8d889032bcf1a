' Grid row for one township, range and section entry, with township and range each split into
' number, fraction and direction strings, plus a government lot count.
Namespace BrateNo.Common.POCO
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
    ''' The sort keys are separate string properties beside the displayed values; nothing in this
    ''' class derives them.
    ''' </summary>
    Public Property TownshipSort As String
    Public Property RangeSort As String
    Public Property SectionSort As String
End Class
End Namespace
