' Carries city and subdivision IDs, which stay Nothing when unset, plus subdivision text that
' starts empty, and Block, Lot and LotTo strings.
Namespace BrateNo
Public Class CityLegalFilter

    Public Property CityID As Integer?
    Public Property SubdivisionID As Integer?
    Public Property SubdivisonText As String = ""
    Public Property Block As String
    Public Property Lot As String
    Public Property LotTo As String
End Class
End Namespace
