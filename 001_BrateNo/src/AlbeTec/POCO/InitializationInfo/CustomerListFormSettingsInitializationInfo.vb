' Holds a window position and size as four nullable integers, so any one of them can stay Nothing
' independently of the others.
Namespace BrateNo.Common.POCO.InitializationInfo
  Public Class CustomerListFormSettingsInitializationInfo


#Region "Properties"

    Public Property FormLocationXCoordinate As System.Nullable(Of Int32)
    Public Property FormLocationYCoordinate As System.Nullable(Of Int32)
    Public Property FormSizeHeight As System.Nullable(Of Int32)
    Public Property FormSizeWidth As System.Nullable(Of Int32)

#End Region

  End Class
End Namespace
