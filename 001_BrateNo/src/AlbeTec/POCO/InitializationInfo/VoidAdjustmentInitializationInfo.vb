' Holds one VoidReceipt field, created up front instead of starting as Nothing.
Namespace BrateNo.Common.POCO.InitializationInfo
Public Class VoidAdjustmentInitializationInfo
    Public VoidReceipt As New VoidReceipt
End Class

End Namespace
