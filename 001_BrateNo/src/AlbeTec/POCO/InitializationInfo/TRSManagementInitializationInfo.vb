' Holds TRS grid rows, combo box choices for townships and ranges, and a flag selecting section,
' township, range ordering; the lists start as Nothing.
Imports BrateNo.Common.POCO.Lookups

Namespace BrateNo.Common.POCO.InitializationInfo
  Public Class TRSManagementInitializationInfo

#Region "Properties"

    Public Property GridItems As List(Of TRSGridItem)
    Public Property TownshipsList As List(Of StandardComboBoxItem)
    Public Property RangeList As List(Of StandardComboBoxItem)
    Public Property UseSectionTownshipRangeOrder As Boolean

#End Region

  End Class
End Namespace
