' Holds one lot record under a TownshipRangeSectionID; LegalCompare is a nullable Long, so it may
' be Nothing.
Namespace BrateNo.Common.Entities
    Public Class GovernmentLotEntity
        Public Property GovernmentLotID As Integer

        Public Property TownshipRangeSectionID As Integer

        Public Property Lot As String

        Public Property LegalCompare As Long?
    End Class
End Namespace
