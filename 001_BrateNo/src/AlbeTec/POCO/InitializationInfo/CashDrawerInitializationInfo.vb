' Bundles a cash drawer with a flag marking whether it is new.
Namespace BrateNo.Common.POCO.InitializationInfo
  Public Class CashDrawerInitializationInfo

#Region "Properties"

    Public Property IsNew As Boolean

    Public Property CashDrawer As CashDrawer
#End Region

  End Class
End Namespace
