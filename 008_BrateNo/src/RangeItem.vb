' Carries one parsed part of a bound, a number or letters.
Namespace BrateNo
Public Class RangeItem(Of T)

    Public Property Value As T

End Class
End Namespace
