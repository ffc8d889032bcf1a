Imports BrateNo.Common.Enums

Namespace BrateNo.Common.Core.Attributes
''' <summary>
''' The attribute as the callers also write it: with no reason, or with the reason named
''' (Reason:=...).
''' </summary>
Partial Public Class ExcludeFromCodeCoverageAttribute

    Sub New()
    End Sub

    Public Property Reason As ExcludeFromCodeCoverageReasons

End Class
End Namespace
