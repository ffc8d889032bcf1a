' Plain data holder for a lot identified by township, range and section text.
Namespace BrateNo.Common.Entities.iDocCounty
Public Class GovernmentLotEntity

    Public Property Id As Integer
    Public Property Township As String
    Public Property Range As String
    Public Property Section As String
    Public Property Lot As String
    Public Property LegalCompare As Nullable(Of Long)

End Class
End Namespace
